Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' Starts the site as the README does (bash run.sh, on http://127.0.0.1:8090/) for the tests of the
''' "Site" collection, and stops it after them.
''' </summary>
Public Class Site
    Implements IDisposable

    Public Const Address As String = "http://127.0.0.1:8090/"
    Private ReadOnly _Server As Process

    Public Sub New()
        Dim info As New ProcessStartInfo("bash", "run.sh")
        info.WorkingDirectory = TestDatabase.Root
        info.UseShellExecute = False
        _Server = Process.Start(info)
        Dim deadline As DateTime = DateTime.Now.AddMinutes(5)
        Do
            Threading.Thread.Sleep(1000)
            Try
                Open("Default.aspx")
                Return
            Catch ex As WebException When DateTime.Now < deadline AndAlso Not _Server.HasExited
            End Try
        Loop
    End Sub

    Public Shared Function Open(ByVal page As String) As String
        Using client As New WebClient()
            Return client.DownloadString(Address & page)
        End Using
    End Function

    ''' <summary>Posts the form of the page's HTML back with its hidden fields and the given values.</summary>
    Public Shared Function PostBack(ByVal page As String, ByVal html As String, ByVal values As NameValueCollection) As String
        For Each field As Match In Regex.Matches(html, "<input type=""hidden"" name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
            values(field.Groups(1).Value) = WebUtility.HtmlDecode(field.Groups(2).Value)
        Next
        Return Post(page, values)
    End Function

    Public Shared Function Post(ByVal page As String, ByVal values As NameValueCollection) As String
        Using client As New WebClient()
            Return Text.Encoding.UTF8.GetString(client.UploadValues(Address & page, values))
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _Server.HasExited Then
            Process.Start("kill", "-TERM " & _Server.Id).WaitForExit()
            _Server.WaitForExit()
        End If
    End Sub
End Class

<CollectionDefinition("Site")> _
Public Class SiteCollection
    Implements ICollectionFixture(Of Site)
End Class
