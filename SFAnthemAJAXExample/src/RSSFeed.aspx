<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.RSSFeed" %>
<!DOCTYPE html>
<html>
<head><title>RSS feed</title></head>
<body>
    <form id="form1" runat="server">
        <h1>RSS feed</h1>
        <p><a href="Default.aspx">Home</a></p>
    </form>
</body>
</html>
