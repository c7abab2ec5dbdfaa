<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.Chapter6" %>
<!DOCTYPE html>
<html>
<head><title>Chapter 6</title></head>
<body>
    <form id="form1" runat="server">
        <h1>Chapter 6</h1>
        <p><a href="Default.aspx">Home</a></p>
    </form>
</body>
</html>
