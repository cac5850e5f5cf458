<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Profile.aspx.vb" Inherits="Final_Web_2._0_site_1.Profile" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Profile</title></head>
<body>
    <form id="form1" runat="server">
        <asp:Button ID="btn_EditProfile" runat="server" Text="Edit" />
        <asp:Button ID="btn_profile" runat="server" Text="My profile" />
        <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="ProfilePageGVSqlDataSource1" AutoGenerateRows="false">
            <Fields>
                <asp:ImageField DataImageUrlField="UserImage" ControlStyle-Width="150" />
                <asp:BoundField DataField="Username" HeaderText="User name" />
                <asp:BoundField DataField="Title" HeaderText="Title" />
                <asp:BoundField DataField="FirstName" HeaderText="First name" />
                <asp:BoundField DataField="LastName" HeaderText="Last name" />
                <asp:BoundField DataField="Email" HeaderText="Email" />
                <asp:BoundField DataField="Gender" HeaderText="Gender" />
                <asp:BoundField DataField="DOB" HeaderText="Date of birth" />
                <asp:BoundField DataField="FavouriteColour" HeaderText="Favourite colour" />
                <asp:BoundField DataField="AboutMe" HeaderText="About me" />
                <asp:BoundField DataField="RegistrationDate" HeaderText="Registered" />
            </Fields>
        </asp:DetailsView>
        <asp:SqlDataSource ID="ProfilePageGVSqlDataSource1" runat="server"
            ConnectionString="<%$ ConnectionStrings:MercedesConnectionString %>"
            ProviderName="<%$ ConnectionStrings:MercedesConnectionString.ProviderName %>"
            SelectCommand="SELECT * FROM UserProfile WHERE Username = @Username">
            <SelectParameters>
                <asp:QueryStringParameter Name="Username" QueryStringField="Username" />
            </SelectParameters>
        </asp:SqlDataSource>
        <asp:GridView ID="GridView1" runat="server" DataSourceID="UsersCarUploadsSqlDataSource1" AutoGenerateColumns="false">
            <Columns>
                <asp:HyperLinkField DataTextField="CarModelName" DataNavigateUrlFields="CarID" DataNavigateUrlFormatString="CarInDetail.aspx?ID={0}" HeaderText="Cars" />
                <asp:ImageField DataImageUrlField="CarPicture" ControlStyle-Width="100" />
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="UsersCarUploadsSqlDataSource1" runat="server"
            ConnectionString="<%$ ConnectionStrings:MercedesConnectionString %>"
            ProviderName="<%$ ConnectionStrings:MercedesConnectionString.ProviderName %>"
            SelectCommand="SELECT Car.CarID, Car.CarModelName, Car.CarPicture FROM Car INNER JOIN Users ON Car.UserIDFK = Users.pId WHERE Users.Username = @Username">
            <SelectParameters>
                <asp:QueryStringParameter Name="Username" QueryStringField="Username" />
            </SelectParameters>
        </asp:SqlDataSource>
    </form>
</body>
</html>
