<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.MapViewPage" %>
<!DOCTYPE html>
<html>
<head id="Chapter7" runat="server"><title>Chapter 7</title></head>
<body>
    <form id="frmChapterSeven" runat="server">
        <h1>Chapter 7: traffic map</h1>
        <asp:Image ID="imgChapter7_1" runat="server" ImageUrl="~/images/blank.gif" AlternateText="The traffic map" />
        <p><asp:HyperLink ID="hlkViewMSVEMap" runat="server" NavigateUrl="~/Chapter7Map.aspx" Text="View the map" /></p>
        <asp:Calendar ID="Calendar1" runat="server" />
        <p><a href="Default.aspx">Home</a></p>
    </form>
</body>
</html>
