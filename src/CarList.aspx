<%@ Page Language="vb" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Cars</title></head>
<body>
    <form id="form1" runat="server">
        <a href="CarADD.aspx">Add a car</a> | <a href="RSSFeedCars.aspx">RSS</a>
        <asp:GridView ID="GridView1" runat="server" DataSourceID="CarListSqlDataSource" AutoGenerateColumns="false">
            <Columns>
                <asp:HyperLinkField DataTextField="CarModelName" DataNavigateUrlFields="CarID" DataNavigateUrlFormatString="CarInDetail.aspx?ID={0}" HeaderText="Model" />
                <asp:BoundField DataField="CarModelYear" HeaderText="Year" />
                <asp:BoundField DataField="CarColour" HeaderText="Colour" />
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="CarListSqlDataSource" runat="server"
            ConnectionString="<%$ ConnectionStrings:MercedesConnectionString %>"
            ProviderName="<%$ ConnectionStrings:MercedesConnectionString.ProviderName %>"
            SelectCommand="SELECT CarID, CarModelName, CarModelYear, CarColour FROM Car ORDER BY CarID" />
    </form>
</body>
</html>
