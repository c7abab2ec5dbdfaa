<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.Chapter8" %>
<!DOCTYPE html>
<html>
<head id="Chapter7" runat="server"><title>Chapter 8</title></head>
<body>
    <form id="form1" runat="server">
        <h1>Chapter 8</h1>
        <p><a href="Default.aspx">Home</a></p>
    </form>
</body>
</html>
