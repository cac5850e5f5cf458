' Stand-in for the AjaxControlToolkit library, which no registry here serves: the two controls
' that ProfileEdit.aspx uses, with only the members its markup sets.
Imports System.Web.UI

''' <summary>The toolkit's script manager; the framework's own renders the Ajax scripts.</summary>
Public Class ToolkitScriptManager
    Inherits ScriptManager
End Class

''' <summary>
''' Gives the TextBox that TargetControlID names the browser's own date picker. Mono renders a
''' TextBoxMode.Date box without its value, so the script turns the plain text box into one.
''' </summary>
Public Class CalendarExtender
    Inherits Control

    Public Property TargetControlID As String

    Protected Overrides Sub Render(writer As HtmlTextWriter)
        Dim target = NamingContainer.FindControl(TargetControlID)
        writer.Write("<script type=""text/javascript"">document.getElementById('{0}').type = 'date';</script>", target.ClientID)
    End Sub
End Class
