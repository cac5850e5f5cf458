''' <summary>
''' Returns the visitor to the car detail page and passes the current ID query value through
''' unchanged.
''' </summary>
Public Class CarImageBigView
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub btnBackUP2DetailPage_Click(sender As Object, e As EventArgs) Handles btnBackUP2DetailPage.Click
        Response.Redirect("CarInDetail.aspx?ID=" & Request.QueryString("ID"))
    End Sub
End Class
