<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.Introduction" %>
<!DOCTYPE html>
<html>
<head><title>Introduction</title></head>
<body>
    <form id="frmIntroduction" runat="server">
        <h1>Introduction</h1>
        <ul>
            <li><asp:HyperLink ID="hlkBookToBuy" runat="server" Text="The book" /></li>
            <li><asp:HyperLink ID="hlkAnthem" runat="server" Text="Anthem" /></li>
            <li><asp:HyperLink ID="hlkDowloadAnthem" runat="server" Text="Download Anthem" /></li>
            <li><asp:HyperLink ID="hlkMSVESDK6_0" runat="server" Text="Virtual Earth SDK 6.0" /></li>
            <li><asp:HyperLink ID="hlkIEDeveloperToolbar" runat="server" Text="IE Developer Toolbar" /></li>
            <li><asp:HyperLink ID="hlkMSWebDevelopmentHTMLCSS" runat="server" Text="HTML and CSS reference" /></li>
            <li><asp:HyperLink ID="hlkSunJavaScriptRef" runat="server" Text="JavaScript reference" /></li>
            <li><asp:HyperLink ID="hlkW3SchoolsJavaScriptRef" runat="server" Text="JavaScript tutorial" /></li>
        </ul>
        <asp:Image ID="imgNetFlixTable" runat="server" ImageUrl="~/images/blank.gif" AlternateText="The NetFlix table" />
        <asp:Image ID="imgNetFlixAK" runat="server" ImageUrl="~/images/blank.gif" AlternateText="The NetFlix key" />
        <asp:Calendar ID="Calendar1" runat="server" />
        <p><a href="Default.aspx">Home</a></p>
    </form>
</body>
</html>
