''' <summary>
''' Starts the SQL Server and i-Bank server stand-ins once for the test run, on their own ports and
''' with a fresh data folder, and stops them when the run ends.
''' </summary>
Public Class StandInServers
    Implements IDisposable

    Public Const SqlPort As Integer = 14331
    Public Const IBankPort As Integer = 8011
    ''' <summary>
    ''' This login is appended to every connection string built by ConnectionString.
    ''' </summary>
    Public Const SqlLogin As String = "User ID=sa;Password=Smart123"

    ''' <summary>
    ''' The list is Shared, so Dispose on the fixture reaches every process that Start launched. It
    ''' is cleared once they have been killed.
    ''' </summary>
    Private Shared FProcesses As New List(Of Process)

    Public Shared ReadOnly Property IBankUrl() As String
        Get
            Return String.Format("http://127.0.0.1:{0}/bin", IBankPort)
        End Get
    End Property

    Public Shared ReadOnly Property RepositoryRoot() As String
        Get
            ' The root is four folders above the folder the test assembly was built into.
            Return System.IO.Path.GetFullPath(System.IO.Path.Combine(TestFolder, "..", "..", "..", ".."))
        End Get
    End Property

    ''' <summary>The folder the test assembly was built into, wherever the runner itself lives.</summary>
    Public Shared ReadOnly Property TestFolder() As String
        Get
            Return System.IO.Path.GetDirectoryName(GetType(StandInServers).Assembly.Location)
        End Get
    End Property

    Public Shared Function ConnectionString(ByVal sDatabase As String) As String
        ' For example, ConnectionString("IBANK") gives "Data Source=localhost,14331;Initial
        ' Catalog=IBANK;" followed by the login.
        Return String.Format("Data Source=localhost,{0};Initial Catalog={1};{2}", SqlPort, sDatabase, SqlLogin)
    End Function

    Public Sub New()
        Dim Root As String = RepositoryRoot
        ' The "N" format gives 32 hex digits without dashes, so every run gets a new, empty data
        ' folder. Dispose does not remove it.
        Dim DataFolder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ibank-test-data-" & Guid.NewGuid().ToString("N"))
        System.IO.Directory.CreateDirectory(DataFolder)
        Start(System.IO.Path.Combine(Root, "stubs", "SqlServer", "bin", "Debug", "net48", "SqlServer.exe"), String.Format("--data ""{0}"" --port {1}", DataFolder, SqlPort), "SqlServer listening")
        Start(System.IO.Path.Combine(Root, "stubs", "IBankServer", "bin", "Debug", "net48", "IBankServer.exe"), String.Format("--port {0} --sqlport {1}", IBankPort, SqlPort), "IBankServer listening")
    End Sub

    Private Shared Sub Start(ByVal sExe As String, ByVal sArguments As String, ByVal sReadyText As String)
        ' The executable is run through mono, with its path quoted so that spaces survive.
        Dim Info As New ProcessStartInfo("mono", String.Format("""{0}"" {1}", sExe, sArguments))
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Info.RedirectStandardError = True
        Dim Server As Process = Process.Start(Info)
        FProcesses.Add(Server)
        ' This blocks while reading standard output until a line contains the ready text. Nothing
        ' means the stream ended first, which is treated as a failed start; a server that stays
        ' silent without exiting keeps this loop waiting.
        Dim Line As String = Server.StandardOutput.ReadLine()
        Do While Line IsNot Nothing AndAlso Not Line.Contains(sReadyText)
            Line = Server.StandardOutput.ReadLine()
        Loop
        If Line Is Nothing Then Throw New InvalidOperationException(sExe & " did not start")
        ' Both pipes are then read to the end on background threads, so a full pipe buffer can
        ' never stall a server. Being background threads, they do not keep the test process alive.
        Drain(Server.StandardOutput)
        Drain(Server.StandardError)
    End Sub

    Private Shared Sub Drain(ByVal Reader As System.IO.StreamReader)
        Dim Drainer As New Threading.Thread(Sub() Reader.ReadToEnd())
        Drainer.IsBackground = True
        Drainer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Server As Process In FProcesses
            Try
                ' Errors are swallowed here, which covers a process exiting between the HasExited
                ' check and Kill.
                If Not Server.HasExited Then Server.Kill()
            Catch ex As Exception
            End Try
        Next
        FProcesses.Clear()
    End Sub

    ''' <summary>Runs SQL straight on a stand-in database, for setting up and reading back rows.</summary>
    Public Shared Function Query(ByVal sDatabase As String, ByVal sSql As String) As DataTable
        Using Connection As New System.Data.SqlClient.SqlConnection(ConnectionString(sDatabase))
            Connection.Open()
            Using Adapter As New System.Data.SqlClient.SqlDataAdapter(sSql, Connection)
                Dim Result As New DataTable
                Adapter.Fill(Result)
                Return Result
            End Using
        End Using
    End Function

    Public Shared Sub Execute(ByVal sDatabase As String, ByVal sSql As String)
        Using Connection As New System.Data.SqlClient.SqlConnection(ConnectionString(sDatabase))
            Connection.Open()
            Using Command As New System.Data.SqlClient.SqlCommand(sSql, Connection)
                Command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class

''' <summary>
''' xUnit creates one StandInServers for all test classes marked Collection("Program"). Those
''' classes do not run in parallel with each other, and the instance is disposed when they have all
''' finished.
''' </summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of StandInServers)
End Class
