<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="CarImageBigView.aspx.vb" Inherits="Final_Web_2._0_site_1.CarImageBigView" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Car picture</title></head>
<body>
    <form id="form1" runat="server">
        <asp:Button ID="btnBackUP2DetailPage" runat="server" Text="Back" />
        <asp:GridView ID="GridView1" runat="server" DataSourceID="CarImageBigViewSqlDataSource1" AutoGenerateColumns="false" ShowHeader="false">
            <Columns>
                <asp:ImageField DataImageUrlField="CarPicture" />
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="CarImageBigViewSqlDataSource1" runat="server"
            ConnectionString="<%$ ConnectionStrings:MercedesConnectionString %>"
            ProviderName="<%$ ConnectionStrings:MercedesConnectionString.ProviderName %>"
            SelectCommand="SELECT CarPicture FROM Car WHERE CarID = @ID">
            <SelectParameters>
                <asp:QueryStringParameter Name="ID" QueryStringField="ID" />
            </SelectParameters>
        </asp:SqlDataSource>
    </form>
</body>
</html>
