<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.NetflixReleasesPage" %>
<!DOCTYPE html>
<html>
<head id="Chapter5" runat="server">
    <title>Chapter 5</title>
    <script type="text/javascript">
        // Asks the page for the new releases of the feed in txtNetflixURL and lists them.
        function LoadNetFlixNewReleases() {
            var refreshing = document.getElementById('imgNetFlixRefreshing');
            refreshing.style.display = '';
            Anthem_InvokePageMethod('GetNetflixNewReleases', [document.getElementById('txtNetflixURL').value], function (result) {
                refreshing.style.display = 'none';
                var list = document.getElementById('newReleases');
                var rows = result.value || [];
                list.textContent = result.error || (rows.length == 0 ? 'No new releases.' : '');
                for (var i = 0; i < rows.length; i++) {
                    var item = document.createElement('p');
                    var title = document.createElement('a');
                    title.href = rows[i].nf_link;
                    title.textContent = rows[i].nf_title;
                    item.appendChild(title);
                    item.appendChild(document.createTextNode(' ' + rows[i].nf_description + ' '));
                    item.insertAdjacentHTML('beforeend', rows[i].nf_atag);
                    list.appendChild(item);
                }
            });
        }
    </script>
</head>
<body>
    <form id="frmChapterFive" runat="server">
        <h1>Chapter 5: new releases</h1>
        <p>
            Existing titles from <asp:TextBox ID="txtStartDate" runat="server" /> to <asp:TextBox ID="txtEndDate" runat="server" />
            <sf:Image ID="cmdGetExisting" runat="server" ImageUrl="~/images/blank.gif" AlternateText="Get existing titles" />
            <sf:Image ID="imgExistingTitlesRefreshing" runat="server" ImageUrl="~/images/blank.gif" AlternateText="Loading" style="display: none" />
        </p>
        <p>
            New releases feed <sf:TextBox ID="txtNetflixURL" runat="server" Columns="60" />
            <sf:Image ID="imgRefreshNewReleases" runat="server" ImageUrl="~/images/blank.gif" AlternateText="Get new releases" Width="16" Height="16" BorderWidth="1" />
            <sf:Image ID="imgNetFlixRefreshing" runat="server" ImageUrl="~/images/blank.gif" AlternateText="Loading" style="display: none" />
        </p>
        <div id="newReleases"></div>
        <asp:Calendar ID="Calendar1" runat="server" />
        <p><a href="Default.aspx">Home</a></p>
    </form>
</body>
</html>
