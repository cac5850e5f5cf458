Option Strict On
Option Explicit On


Partial Public Class CarADD

    '''<summary>
    '''lblCarModelName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCarModelName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''tbxCarModelName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tbxCarModelName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblCarModelYear control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCarModelYear As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''tbxCarModelYear control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tbxCarModelYear As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblCC control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCC As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''tbxCC control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tbxCC As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblCarColour control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCarColour As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''tbxCarColour control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tbxCarColour As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblCarPicture control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCarPicture As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''FUImage control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents FUImage As Global.System.Web.UI.WebControls.FileUpload

    '''<summary>
    '''lblCarInfoURL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCarInfoURL As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''tbxCarInfoURL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tbxCarInfoURL As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnAddnewCar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnAddnewCar As Global.System.Web.UI.WebControls.Button
End Class
