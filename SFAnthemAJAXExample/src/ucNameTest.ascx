<%@ Control AutoEventWireup="false" Inherits="SFAnthemAJAXExample.ucNameTest" %>
<script type="text/javascript">
    function ButtonClicked() {
        alert(document.querySelector('input[id$="txtName"]').value);
        return false;
    }
</script>
Name <asp:TextBox ID="txtName" runat="server" />
<input type="submit" id="btnDisplay" runat="server" value="Display" />
