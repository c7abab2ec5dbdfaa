<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.Chapter7Map" %>
<!DOCTYPE html>
<html>
<head id="Chapter7" runat="server"><title>Chapter 7: the map</title></head>
<body>
    <form id="frmChapterSeven" runat="server">
        <h1>Chapter 7: the map</h1>
        <p><a href="Default.aspx">Home</a></p>
    </form>
</body>
</html>
