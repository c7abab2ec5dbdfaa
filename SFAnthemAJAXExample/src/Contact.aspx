<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.Contact" %>
<!DOCTYPE html>
<html>
<head id="Default" runat="server"><title>Contact</title></head>
<body>
    <form id="frmDefault" runat="server">
        <h1>Contact</h1>
        <p><asp:HyperLink ID="hlkCCP" runat="server" Text="Contact the author" /></p>
        <asp:Calendar ID="Calendar1" runat="server" />
        <p><a href="Default.aspx">Home</a></p>
    </form>
</body>
</html>
