' Decides whether the edit button appears and where the two buttons navigate. The edit button
' shows only when the Username query value equals the signed-in user's name.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class Profile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Request.Params("Username") = User.Identity.Name Then
            btn_EditProfile.Visible = True
        Else
            btn_EditProfile.Visible = False
        End If
    End Sub

    Protected Sub btn_EditProfile_Click(sender As Object, e As EventArgs) Handles btn_EditProfile.Click
        Response.Redirect("ProfileEdit.aspx")
    End Sub

    Protected Sub btn_profile_Click(sender As Object, e As EventArgs) Handles btn_profile.Click
        ' UrlEncode keeps names containing spaces or ampersands intact in the query string.
        Response.Redirect("Profile.aspx?Username=" & Server.UrlEncode(User.Identity.Name))
    End Sub
    
End Class
