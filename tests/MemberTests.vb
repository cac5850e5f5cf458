Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

<Collection("site")>
Public Class MemberTests
    Private ReadOnly site As Site
    Private ReadOnly browser As New Browser()

    ''' <summary>
    ''' xUnit passes in the one Site fixture shared by the "site" collection, and its Root lets a
    ''' test read a saved picture straight from the served copy on disk.
    ''' </summary>
    Public Sub New(site As Site)
        Me.site = site
    End Sub

    ''' <summary>
    ''' The edit button is found by its name attribute, so the check holds whatever text the button
    ''' shows.
    ''' </summary>
    <Fact>
    Public Sub OnlyTheOwnProfileShowsEdit()
        browser.SignIn("bob", "Bob#2026")
        browser.Open("Profile.aspx?Username=bob")
        Assert.Contains("name=""btn_EditProfile""", browser.Page)
        browser.Open("Profile.aspx?Username=alice")
        Assert.DoesNotContain("name=""btn_EditProfile""", browser.Page)
        ' Clicked while another member's profile is open, btn_profile still has to lead back to
        ' the signed-in member's own profile.
        browser.Click("btn_profile")
        Assert.Equal("/Profile.aspx?Username=bob", browser.Location.PathAndQuery)
    End Sub

    <Fact>
    Public Sub EditOpensTheFormFilledFromTheRow()
        browser.SignIn("bob", "Bob#2026")
        browser.Open("Profile.aspx?Username=bob")
        browser.Click("btn_EditProfile")
        Assert.Equal("/ProfileEdit.aspx", browser.Location.AbsolutePath)
        ' Fields reads the values as rendered: a dropdown by its selected option and the date box
        ' by its value, so this shows the form was filled from the stored row.
        Dim fields = browser.Fields()
        Assert.Equal({"Mr", "Bob", "Baker", "bob@example.com", "Male", "1985-11-30", "Collects brochures.", "Blue"},
                     {fields("ddltitle"), fields("tbxFname"), fields("tbxLname"), fields("tbxEmail"),
                      fields("ddlgender"), fields("tbxDOB"), fields("tbAboutMe"), fields("ddlFColour")})
    End Sub

    <Fact>
    Public Sub SavingUpdatesTheOwnRowAndKeepsThePictureWhenNoneIsSent()
        browser.SignIn("alice", "Alice#2026")
        browser.Open("ProfileEdit.aspx")
        ' Only these fields change; every other field goes back with the value the form was filled
        ' with, and the three bytes go up as the FUPicture file.
        browser.Click("btn_saveProfile", New Dictionary(Of String, String) From {
            {"ddltitle", "Dr"}, {"tbxFname", "Alicia"}, {"tbxDOB", "1991-02-03"}, {"ddlFColour", "Green"}},
            "FUPicture", {1, 2, 3})
        Assert.Equal("/Profile.aspx?Username=alice", browser.Location.PathAndQuery)
        ' The saved picture is looked for under a 36-character name of hex digits and hyphens, so
        ' the uploaded name picture.jpg is not what gets stored.
        Dim image = Regex.Match(browser.Page, "<img src=""Pictures/([0-9a-f-]{36}\.jpg)""").Groups(1).Value
        Assert.Equal({1, 2, 3}, File.ReadAllBytes(Path.Combine(site.Root, "Pictures", image)))
        Assert.Contains(">Alicia<", browser.Page)
        Assert.Contains(">1991-02-03<", browser.Page)
        Assert.Contains(">01/08/2026<", browser.Page)

        browser.Open("ProfileEdit.aspx")
        ' No upload argument is given, so Click sends no file part, and the picture saved by the
        ' first post must still be shown.
        browser.Click("btn_saveProfile", New Dictionary(Of String, String) From {{"tbxLname", "Smith"}})
        Assert.Contains(">Smith<", browser.Page)
        Assert.Contains("<img src=""Pictures/" & image & """", browser.Page)
        ' The other member's row keeps its own first name, so the save touched only the signed-in
        ' member's row.
        browser.Open("Profile.aspx?Username=bob")
        Assert.Contains(">Bob<", browser.Page)
    End Sub
End Class
