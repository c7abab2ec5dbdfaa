<%@ Page AutoEventWireup="false" Inherits="SFAnthemAJAXExample.Chapter7Map" %>
<!DOCTYPE html>
<html>
<head id="Chapter7" runat="server">
    <title>Chapter 7: the map</title>
    <script type="text/javascript">
        // Asks the page for the traffic points near a zip code and lists them.
        function ShowTraffic() {
            var args = [document.getElementById('zip').value, document.getElementById('miles').value, document.getElementById('severity').value];
            Anthem_InvokePageMethod('PopulateMap', args, function (result) {
                document.getElementById('error').textContent = result.error || '';
                var points = document.getElementById('points').tBodies[0];
                points.innerHTML = '';
                var rows = result.value || [];
                for (var i = 0; i < rows.length; i++) {
                    var row = points.insertRow(-1);
                    var fields = ['latitude', 'longitude', 'title', 'description', 'severity', 'category'];
                    for (var j = 0; j < fields.length; j++) row.insertCell(-1).textContent = rows[i][fields[j]] || '';
                }
            });
        }
    </script>
</head>
<body>
    <form id="frmChapterSeven" runat="server">
        <h1>Chapter 7: the map</h1>
        <p>
            Zip <input type="text" id="zip" />
            Miles <input type="text" id="miles" value="5" />
            Severity <input type="text" id="severity" value="1" />
            <input type="button" id="showTraffic" value="Show traffic" onclick="ShowTraffic()" />
        </p>
        <p id="error"></p>
        <table id="points">
            <thead><tr><th>Latitude</th><th>Longitude</th><th>Title</th><th>Description</th><th>Severity</th><th>Category</th></tr></thead>
            <tbody></tbody>
        </table>
        <p><a href="Default.aspx">Home</a></p>
    </form>
</body>
</html>
