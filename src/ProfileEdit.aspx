<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="ProfileEdit.aspx.vb" Inherits="Final_Web_2._0_site_1.ProfileEdit" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Edit profile</title></head>
<body>
    <form id="form1" runat="server">
        <ajaxToolkit:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
        Title <asp:DropDownList ID="ddltitle" runat="server">
            <asp:ListItem>Mr</asp:ListItem>
            <asp:ListItem>Mrs</asp:ListItem>
            <asp:ListItem>Ms</asp:ListItem>
            <asp:ListItem>Dr</asp:ListItem>
        </asp:DropDownList><br />
        First name <asp:TextBox ID="tbxFname" runat="server" /><br />
        Last name <asp:TextBox ID="tbxLname" runat="server" /><br />
        Email <asp:TextBox ID="tbxEmail" runat="server" /><br />
        Gender <asp:DropDownList ID="ddlgender" runat="server">
            <asp:ListItem>Female</asp:ListItem>
            <asp:ListItem>Male</asp:ListItem>
        </asp:DropDownList><br />
        Date of birth <asp:TextBox ID="tbxDOB" runat="server" />
        <ajaxToolkit:CalendarExtender ID="tbxDOB_CalendarExtender" runat="server" TargetControlID="tbxDOB" /><br />
        About me <asp:TextBox ID="tbAboutMe" runat="server" TextMode="MultiLine" /><br />
        Favourite colour <asp:DropDownList ID="ddlFColour" runat="server">
            <asp:ListItem>Black</asp:ListItem>
            <asp:ListItem>Blue</asp:ListItem>
            <asp:ListItem>Green</asp:ListItem>
            <asp:ListItem>Red</asp:ListItem>
            <asp:ListItem>Silver</asp:ListItem>
        </asp:DropDownList><br />
        Picture <asp:FileUpload ID="FUPicture" runat="server" /><br />
        <asp:Button ID="btn_saveProfile" runat="server" Text="Save" />
    </form>
</body>
</html>
