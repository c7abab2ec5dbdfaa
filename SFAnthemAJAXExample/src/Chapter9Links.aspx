<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.Chapter9" %>
<!DOCTYPE html>
<html>
<head id="Chapter1" runat="server"><title>Chapter 9</title></head>
<body>
    <form id="frmChapter9" runat="server">
        <h1>Chapter 9: links</h1>
        <ul>
            <li><asp:HyperLink ID="hlkTheCodeProject" runat="server" Text="The Code Project" /></li>
            <li><asp:HyperLink ID="hlkQuartz" runat="server" Text="Quartz" /></li>
            <li><asp:HyperLink ID="hlkTCPRatingDemystified" runat="server" Text="Rating demystified" /></li>
        </ul>
        <asp:Calendar ID="Calendar1" runat="server" />
        <p><a href="Default.aspx">Home</a></p>
    </form>
</body>
</html>
