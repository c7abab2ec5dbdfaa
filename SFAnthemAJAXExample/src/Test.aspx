<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.Test" %>
<%@ Register TagPrefix="uc" TagName="NameTest" Src="~/ucNameTest.ascx" %>
<!DOCTYPE html>
<html>
<head><title>Test</title></head>
<body>
    <form id="form1" runat="server">
        <uc:NameTest ID="ucNameTest1" runat="server" />
    </form>
</body>
</html>
