Imports Xunit

<Collection("site")>
Public Class SignInTests

    <Fact>
    Public Sub SeededMemberSignsInAndIsRecognised()
        Dim browser As New Browser()
        ' The seeded account's sign-in ends on the car list.
        browser.SignIn("bob", "Bob#2026")
        Assert.EndsWith("/CarList.aspx", browser.Location.AbsolutePath)
        browser.Open("CarADD.aspx")
        ' Signed in, the member page opens itself instead of redirecting to Login.aspx.
        Assert.EndsWith("/CarADD.aspx", browser.Location.AbsolutePath)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Dim browser As New Browser()
        ' Another member's password must not sign this member in.
        browser.SignIn("bob", "Alice#2026")
        Assert.EndsWith("/Login.aspx", browser.Location.AbsolutePath)
        browser.Open("CarADD.aspx")
        ' The refused sign-in leaves no cookie that would open member pages.
        Assert.EndsWith("/Login.aspx", browser.Location.AbsolutePath)
    End Sub
End Class
