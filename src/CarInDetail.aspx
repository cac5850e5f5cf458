<%@ Page Language="vb" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Car</title></head>
<body>
    <form id="form1" runat="server">
        <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="CarInDetailSqlDataSource" AutoGenerateRows="false">
            <Fields>
                <asp:BoundField DataField="CarModelName" HeaderText="Model" />
                <asp:BoundField DataField="CarModelYear" HeaderText="Year" />
                <asp:BoundField DataField="CC" HeaderText="CC" />
                <asp:BoundField DataField="CarColour" HeaderText="Colour" />
                <asp:ImageField DataImageUrlField="CarPicture" HeaderText="Picture" ControlStyle-Width="300" />
                <asp:HyperLinkField DataTextField="CarInfoURL" DataNavigateUrlFields="CarInfoURL" HeaderText="Info" />
                <asp:HyperLinkField Text="Large picture" DataNavigateUrlFields="CarID" DataNavigateUrlFormatString="CarImageBigView.aspx?ID={0}" />
            </Fields>
        </asp:DetailsView>
        <asp:SqlDataSource ID="CarInDetailSqlDataSource" runat="server"
            ConnectionString="<%$ ConnectionStrings:MercedesConnectionString %>"
            ProviderName="<%$ ConnectionStrings:MercedesConnectionString.ProviderName %>"
            SelectCommand="SELECT * FROM Car WHERE CarID = @ID">
            <SelectParameters>
                <asp:QueryStringParameter Name="ID" QueryStringField="ID" />
            </SelectParameters>
        </asp:SqlDataSource>
    </form>
</body>
</html>
