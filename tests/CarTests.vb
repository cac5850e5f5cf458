Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports Xunit

''' <summary>
''' The "site" collection shares one running site and one database across these classes, so each
''' test adds its car under a name no other test uses.
''' </summary>
<Collection("site")>
Public Class CarTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with empty cookies and signs
    ''' in afresh.
    ''' </summary>
    Private ReadOnly browser As New Browser()
    ''' <summary>
    ''' Sixteen random bytes per instance, so the picture one test uploads can be told apart from
    ''' any other upload.
    ''' </summary>
    Private ReadOnly picture As Byte() = Guid.NewGuid().ToByteArray()

    ''' <summary>Alice adds a car through CarADD.aspx; gives its CarID, read from the list it lands on.</summary>
    Private Function AddCar(name As String) As String
        browser.SignIn("alice", "Alice#2026")
        browser.Open("CarADD.aspx")
        browser.Click("btnAddnewCar", New Dictionary(Of String, String) From {
            {"tbxCarModelName", name}, {"tbxCarModelYear", "1955"}, {"tbxCC", "2996"},
            {"tbxCarColour", "Silver"}, {"tbxCarInfoURL", "https://example.com/sl"}}, "FUImage", picture)
        Assert.EndsWith("/CarList.aspx", browser.Location.AbsolutePath)
        ' The pattern needs the detail link's ID followed directly by link text equal to the name;
        ' Single fails when the list holds none or several such links.
        Return Regex.Matches(browser.Page, "CarInDetail.aspx\?ID=(\d+)"">" & Regex.Escape(name)).Single().Groups(1).Value
    End Function

    Private Function PictureOnPage() As String
        ' Gives an empty string when the page shows no image under Pictures/.
        Return Regex.Match(browser.Page, "<img src=""(Pictures/\w+\.jpg)""").Groups(1).Value
    End Function

    <Fact>
    Public Sub MemberAddsCarWithPictureAndFindsItInTheList()
        Dim id = AddCar("Ponton 180")
        ' Another upload under the same file name, with other bytes, leaves this picture as it is.
        Call New CarTests().AddCar("Ponton 220")
        browser.Open("CarInDetail.aspx?ID=" & id)
        Assert.Equal(picture, browser.Bytes(PictureOnPage()))
        browser.Open("Profile.aspx?Username=alice")
        ' The new car is listed on its owner's profile and must be absent from the other member's.
        Assert.Contains(">Ponton 180<", browser.Page)
        browser.Open("Profile.aspx?Username=bob")
        Assert.DoesNotContain(">Ponton 180<", browser.Page)
    End Sub

    <Fact>
    Public Sub AnonymousMemberPagesAskToSignIn()
        browser.Open("CarADD.aspx")
        Assert.Equal("/Login.aspx", browser.Location.AbsolutePath)
        browser.Open("ProfileEdit.aspx")
        Assert.Equal("/Login.aspx", browser.Location.AbsolutePath)
    End Sub

    <Fact>
    Public Sub DetailAndLargeViewShowThePictureAndBackReturns()
        Dim id = AddCar("W113 Pagoda")
        browser.Open("CarInDetail.aspx?ID=" & id)
        Dim shown = PictureOnPage()
        Assert.Contains("href=""https://example.com/sl""", browser.Page)
        Assert.Contains("CarImageBigView.aspx?ID=" & id & """", browser.Page)
        browser.Open("CarImageBigView.aspx?ID=" & id)
        ' The large view must show the very file that the detail page shows.
        Assert.Equal(shown, PictureOnPage())
        browser.Click("btnBackUP2DetailPage")
        Assert.Equal("/CarInDetail.aspx?ID=" & id, browser.Location.PathAndQuery)
    End Sub

    <Fact>
    Public Sub RssFeedKeepsMarkupCharactersInNames()
        Dim id = AddCar("SL <300> & Co")
        browser.Open("RSSFeedCars.aspx")
        Assert.Equal("text/xml", browser.ContentType)
        ' Parse fails unless the feed escapes markup characters, and the title's Value is the
        ' unescaped text, so it must equal the name exactly as typed.
        Dim item = XDocument.Parse(browser.Page).Descendants("item").Single(Function(i) i.Element("title").Value = "SL <300> & Co")
        Assert.EndsWith("/CarInDetail.aspx?ID=" & id, item.Element("link").Value)
    End Sub
End Class
