' Stand-in for Microsoft SQL Server written for this project: the server itself. It holds the SQL
' logins and the databases (one SQLite file each in the data folder, plus an empty in-memory
' "master"), listens for TDS clients on 127.0.0.1 and gives each connection its own thread.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class SqlServerHost

    ''' <summary>The databases created from a seed script beside the exe when their file is missing.</summary>
    Private Shared ReadOnly FSeededDatabases As String() = {"SMARTBIZ", "IBANK"}

    Private FPort As Integer
    Private FLogins As Dictionary(Of String, String)
    Private FDatabases As New SortedDictionary(Of String, SqlDatabase)(StringComparer.OrdinalIgnoreCase)
    Private FNextSpid As Integer = 51

    Public Property Port() As Integer
        Get
            Return Me.FPort
        End Get
        Set(ByVal value As Integer)
            Me.FPort = value
        End Set
    End Property

    Public Property Logins() As Dictionary(Of String, String)
        Get
            Return Me.FLogins
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            Me.FLogins = value
        End Set
    End Property

    Public Sub New(ByVal sDataFolder As String, ByVal iPort As Integer, ByVal dLogins As Dictionary(Of String, String))
        Me.Port = iPort
        Me.Logins = dLogins
        Directory.CreateDirectory(sDataFolder)

        Dim sSeedFolder As String = AppDomain.CurrentDomain.BaseDirectory
        For Each sName As String In FSeededDatabases
            Dim sFile As String = Path.Combine(sDataFolder, sName & ".db")
            If Not File.Exists(sFile) Then
                Dim oSeeded As New SqlDatabase(sName, sFile, Me)
                Try
                    oSeeded.RunSeed(File.ReadAllText(Path.Combine(sSeedFolder, sName & ".sql")))
                Catch
                    oSeeded.Close()
                    File.Delete(sFile)
                    Throw
                End Try
                Me.FDatabases(sName) = oSeeded
            End If
        Next
        ' Every other SQLite file in the folder is a database too, named after the file.
        For Each sFile As String In Directory.GetFiles(sDataFolder, "*.db")
            Dim sName As String = Path.GetFileNameWithoutExtension(sFile)
            If Not Me.FDatabases.ContainsKey(sName) Then Me.FDatabases(sName) = New SqlDatabase(sName, sFile, Me)
        Next
        If Not Me.FDatabases.ContainsKey("master") Then Me.FDatabases("master") = New SqlDatabase("master", ":memory:", Me)
    End Sub

    ''' <summary>The database of that name (any case), or Nothing.</summary>
    Public Function FindDatabase(ByVal sName As String) As SqlDatabase
        Dim oDatabase As SqlDatabase = Nothing
        Me.FDatabases.TryGetValue(sName, oDatabase)
        Return oDatabase
    End Function

    ''' <summary>The names that sys.databases lists: master first, then the others.</summary>
    Public Function DatabaseNames() As List(Of String)
        Dim lNames As New List(Of String)
        lNames.Add("master")
        For Each sName As String In Me.FDatabases.Keys
            If Not String.Equals(sName, "master", StringComparison.OrdinalIgnoreCase) Then lNames.Add(Me.FDatabases(sName).Name)
        Next
        Return lNames
    End Function

    Public Function CheckLogin(ByVal sUserName As String, ByVal sPassword As String) As Boolean
        Dim sExpected As String = Nothing
        Return Me.Logins.TryGetValue(sUserName, sExpected) AndAlso String.Equals(sExpected, sPassword, StringComparison.Ordinal)
    End Function

    Public Sub Run()
        Dim oListener As New TcpListener(IPAddress.Loopback, Me.Port)
        oListener.Start()
        Console.WriteLine("SqlServer listening on 127.0.0.1:" & Me.Port.ToString())
        Console.Out.Flush()
        Do
            Dim oClient As TcpClient = oListener.AcceptTcpClient()
            Dim oSession As New TdsSession(Me, oClient, Interlocked.Increment(Me.FNextSpid))
            Dim oThread As New Thread(AddressOf oSession.Run)
            oThread.IsBackground = True
            oThread.Start()
        Loop
    End Sub

End Class
