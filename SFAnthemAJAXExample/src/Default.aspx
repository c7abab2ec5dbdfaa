<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample._Default1" %>
<!DOCTYPE html>
<html>
<head id="Default" runat="server"><title>SF Anthem AJAX Example</title></head>
<body>
    <form id="frmDefault" runat="server">
        <h1>SF Anthem AJAX Example</h1>
        <ul>
            <li><a href="Introduction.aspx">Introduction</a></li>
            <li><a href="Chapter5.aspx">Chapter 5: new releases</a></li>
            <li><a href="Chapter6.aspx">Chapter 6</a></li>
            <li><a href="Chapter7.aspx">Chapter 7: traffic map</a></li>
            <li><a href="Chapter7Map.aspx">Chapter 7: the map</a></li>
            <li><a href="Chapter7_1.aspx">Chapter 8</a></li>
            <li><a href="Chapter9Links.aspx">Chapter 9: links</a></li>
            <li><a href="Contact.aspx">Contact</a></li>
            <li><a href="RSSFeed.aspx">RSS feed</a></li>
            <li><a href="Test.aspx">Test</a></li>
        </ul>
        <asp:Calendar ID="Calendar1" runat="server" />
    </form>
</body>
</html>
