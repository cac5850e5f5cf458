<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="CarADD.aspx.vb" Inherits="Final_Web_2._0_site_1.CarADD" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Add a car</title></head>
<body>
    <form id="form1" runat="server">
        <asp:Label ID="lblCarModelName" runat="server" AssociatedControlID="tbxCarModelName" Text="Model name" />
        <asp:TextBox ID="tbxCarModelName" runat="server" /><br />
        <asp:Label ID="lblCarModelYear" runat="server" AssociatedControlID="tbxCarModelYear" Text="Model year" />
        <asp:TextBox ID="tbxCarModelYear" runat="server" /><br />
        <asp:Label ID="lblCC" runat="server" AssociatedControlID="tbxCC" Text="CC" />
        <asp:TextBox ID="tbxCC" runat="server" /><br />
        <asp:Label ID="lblCarColour" runat="server" AssociatedControlID="tbxCarColour" Text="Colour" />
        <asp:TextBox ID="tbxCarColour" runat="server" /><br />
        <asp:Label ID="lblCarPicture" runat="server" AssociatedControlID="FUImage" Text="Picture" />
        <asp:FileUpload ID="FUImage" runat="server" /><br />
        <asp:Label ID="lblCarInfoURL" runat="server" AssociatedControlID="tbxCarInfoURL" Text="Info URL" />
        <asp:TextBox ID="tbxCarInfoURL" runat="server" /><br />
        <asp:Button ID="btnAddnewCar" runat="server" Text="Add car" />
    </form>
</body>
</html>
