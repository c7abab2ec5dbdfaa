' The tests share one database (and the site), so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One database made from the schema for the whole run, in a folder of its own that the data source
''' reads as |DataDirectory|; the application starts on it as the site does (Global_asax).
''' </summary>
Public NotInheritable Class TestDatabase
    Private Shared ReadOnly Lock As New Object()
    Private Shared _File As String

    Public Shared ReadOnly Property Root() As String
        Get
            Dim folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Do Until Directory.Exists(Path.Combine(folder.FullName, "SFAnthemAJAXExample"))
                folder = folder.Parent
            Loop
            Return folder.FullName
        End Get
    End Property

    Public Shared Sub Start()
        SyncLock Lock
            If _File IsNot Nothing Then Return
            Dim folder As String = Path.Combine(Path.GetTempPath(), "sfanthem-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(folder)
            _File = Path.Combine(folder, "StrataFrameSample.db")
            Sqlite(_File, ".read '" & Path.Combine(Root, "SFAnthemAJAXExample/src/App_Data/StrataFrameSample.sql") & "'")
            AppDomain.CurrentDomain.SetData("DataDirectory", folder)
            Call New SFAnthemAJAXExample.Global_asax().Application_Start(Nothing, EventArgs.Empty)
        End SyncLock
    End Sub

    ''' <summary>Runs SQL on the test database with the sqlite3 program and returns what it prints.</summary>
    Public Shared Function Query(ByVal sql As String, Optional ByVal key As Integer = 0) As String
        Start()
        Return Sqlite(_File, sql, key)
    End Function

    ''' <summary>Runs SQL with the sqlite3 program, the key given as the parameter @key.</summary>
    Public Shared Function Sqlite(ByVal file As String, ByVal sql As String, Optional ByVal key As Integer = 0) As String
        Dim info As New ProcessStartInfo("sqlite3", "-cmd "".parameter set @key " & key & """ """ & file & """ """ & sql & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using program As Process = Process.Start(info)
            Dim output As String = program.StandardOutput.ReadToEnd()
            program.WaitForExit()
            Return output.Trim()
        End Using
    End Function
End Class
