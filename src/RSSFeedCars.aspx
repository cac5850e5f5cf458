<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="RSSFeedCars.aspx.vb" Inherits="Final_Web_2._0_site_1.RSSFeedCars" ContentType="text/xml" %><?xml version="1.0" encoding="utf-8"?>
<rss version="2.0">
    <channel>
        <title>Cars</title>
        <link><%= New Uri(Request.Url, "CarList.aspx").AbsoluteUri %></link>
        <description>The cars that members have added.</description>
        <asp:Repeater ID="Repeater1" runat="server" DataSourceID="MercedesSqlDataSource">
            <ItemTemplate>
                <item>
                    <title><%# FormatForXML(Eval("CarModelName")) %></title>
                    <link><%# New Uri(Request.Url, "CarInDetail.aspx?ID=" & CStr(Eval("CarID"))).AbsoluteUri %></link>
                    <description><%# FormatForXML(Eval("CarModelYear") & " " & Eval("CarColour")) %></description>
                </item>
            </ItemTemplate>
        </asp:Repeater>
        <asp:SqlDataSource ID="MercedesSqlDataSource" runat="server"
            ConnectionString="<%$ ConnectionStrings:MercedesConnectionString %>"
            ProviderName="<%$ ConnectionStrings:MercedesConnectionString.ProviderName %>"
            SelectCommand="SELECT CarID, CarModelName, CarModelYear, CarColour FROM Car ORDER BY CarID" />
    </channel>
</rss>
