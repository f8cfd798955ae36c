' Stand-in for the i-Bank application server's services (SmartMultiDBLoginService and
' SmartIMSService), written for this project from its client's calls: sessions per client, SQL
' run on the session's database on the SQL Server stand-in.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports RemObjects.SDK
Imports RemObjects.DataAbstract
Imports RemObjects.DataAbstract.Server
Imports SmartAccLibrary
Imports SmartAccLibrary.SmartAcc.Security

Namespace IBankServer

    ''' <summary>A signed-in client: who, with which session ID, on which connection.</summary>
    Public Class IBankSession
        Private FUserInfo As UserInfo
        Private FConnectionName As String

        Public Sub New(ByVal aUserInfo As UserInfo, ByVal aConnectionName As String)
            Me.FUserInfo = aUserInfo
            Me.FConnectionName = aConnectionName
        End Sub

        Public ReadOnly Property UserInfo As UserInfo
            Get
                Return Me.FUserInfo
            End Get
        End Property

        Public ReadOnly Property ConnectionName As String
            Get
                Return Me.FConnectionName
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Runs one request message and turns it into its reply. A failure is thrown; the caller
    ''' sends its text back as the server error.
    ''' </summary>
    Public Class IBankServices
        Private Const LoginServiceName As String = "SmartMultiDBLoginService"
        Private Const IMSServiceName As String = "SmartIMSService"
        ''' <summary>The table name CustomSQLGetData's data goes under; SmartConnectionLib reads this name.</summary>
        Private Const ResultTableName As String = "SQLResult"
        Private Const CommandTimeoutSeconds As Integer = 600
        Private FSettings As ServerSettings
        Private FSessions As New Dictionary(Of Guid, IBankSession)
        Private FStreamer As New Bin2DataStreamer()

        Public Sub New(ByVal aSettings As ServerSettings)
            Me.FSettings = aSettings
        End Sub

        Public Sub Invoke(ByVal aMessage As BinMessage)
            Select Case aMessage.InterfaceName & "." & aMessage.MessageName
                Case LoginServiceName & ".GetConnectionNames"
                    aMessage.InitializeResponseMessage()
                    aMessage.Write("Result", Me.FSettings.ConnectionNames, GetType(String()), StreamingFormat.Default)
                Case LoginServiceName & ".GetDefaultConnectionName"
                    aMessage.InitializeResponseMessage()
                    aMessage.WriteWideString("Result", Me.FSettings.DefaultConnection)
                Case LoginServiceName & ".Login"
                    Me.Login(aMessage)
                Case LoginServiceName & ".Logout"
                    SyncLock Me.FSessions
                        Me.FSessions.Remove(aMessage.ClientID)
                    End SyncLock
                    aMessage.InitializeResponseMessage()
                Case IMSServiceName & ".CustomSQLGetData"
                    Me.CustomSQLGetData(aMessage)
                Case IMSServiceName & ".CustomSQLExecuteCommand"
                    Dim lSQLText As String = aMessage.ReadWideString("aSQLText")
                    Dim lRows As Integer
                    Using lConnection As SqlConnection = Me.OpenSessionConnection(aMessage), lCommand As SqlCommand = Me.CreateCommand(lConnection, lSQLText)
                        lRows = lCommand.ExecuteNonQuery()
                    End Using
                    aMessage.InitializeResponseMessage()
                    aMessage.WriteInt32("Result", lRows)
                Case Else
                    Throw New NotSupportedException(String.Format("{0}.{1} is not available on this i-Bank server.", aMessage.InterfaceName, aMessage.MessageName))
            End Select
        End Sub

        ''' <summary>
        ''' The client sends the password lower-cased and encrypted; the stored password is
        ''' compared in that same form. A failed login also ends the client's session.
        ''' </summary>
        Private Sub Login(ByVal aMessage As BinMessage)
            Dim lUserID As String = aMessage.ReadWideString("aUserID")
            Dim lPassword As String = aMessage.ReadWideString("aPassword")
            Dim lConnectionName As String = aMessage.ReadWideString("aConnectionName")
            Dim lConnectionString As String = Me.FSettings.ConnectionString(lConnectionName)
            If lConnectionString Is Nothing Then Throw New ArgumentException(String.Format("Connection ""{0}"" is not defined on this server.", lConnectionName))

            Dim lUserInfo As UserInfo = Nothing
            Using lConnection As New SqlConnection(lConnectionString)
                lConnection.Open()
                Using lCommand As SqlCommand = Me.CreateCommand(lConnection, "Select UserID, UserPassword From IBankUser"), lReader As SqlDataReader = lCommand.ExecuteReader()
                    Dim lSecurity As New SmartAccSecurity(SmartAccSecureKey.SmartTripleDesKey, SmartAccSecureKey.SmartTripleDesIV)
                    Do While lUserInfo Is Nothing AndAlso lReader.Read()
                        ' User names compare without case, as under SQL Server's default collation.
                        If String.Equals(lReader.GetString(0), If(lUserID, String.Empty), StringComparison.OrdinalIgnoreCase) AndAlso Not lReader.IsDBNull(1) _
                           AndAlso String.Equals(lSecurity.Encrypt(lReader.GetString(1).ToLower()), lPassword, StringComparison.Ordinal) Then
                            lUserInfo = New UserInfo()
                            lUserInfo.UserID = lReader.GetString(0)
                            lUserInfo.SessionID = Guid.NewGuid().ToString("B").ToUpperInvariant()
                        End If
                    Loop
                End Using
            End Using

            SyncLock Me.FSessions
                If lUserInfo Is Nothing Then
                    Me.FSessions.Remove(aMessage.ClientID)
                Else
                    Me.FSessions(aMessage.ClientID) = New IBankSession(lUserInfo, lConnectionName)
                End If
            End SyncLock
            aMessage.InitializeResponseMessage()
            aMessage.WriteBoolean("Result", lUserInfo IsNot Nothing)
            aMessage.Write("aUserInfo", lUserInfo, GetType(UserInfo), StreamingFormat.Default)
        End Sub

        ''' <summary>The first result set of the SQL, columns and rows, at most aMaxRecords rows (negative: all).</summary>
        Private Sub CustomSQLGetData(ByVal aMessage As BinMessage)
            Dim lSQLText As String = aMessage.ReadWideString("aSQLText")
            Dim lMaxRecords As Integer = aMessage.ReadInt32("aMaxRecords")
            Dim lTable As New DataTable(ResultTableName)
            Using lConnection As SqlConnection = Me.OpenSessionConnection(aMessage), lCommand As SqlCommand = Me.CreateCommand(lConnection, lSQLText), lReader As SqlDataReader = lCommand.ExecuteReader()
                For i As Integer = 0 To lReader.FieldCount - 1
                    Dim lName As String = If(String.IsNullOrEmpty(lReader.GetName(i)), "Column" & (i + 1).ToString(), lReader.GetName(i))
                    Dim lUnique As String = lName
                    Dim lSuffix As Integer = 1
                    While lTable.Columns.Contains(lUnique)
                        lSuffix += 1
                        lUnique = lName & lSuffix.ToString()
                    End While
                    lTable.Columns.Add(lUnique, lReader.GetFieldType(i))
                Next
                While (lMaxRecords < 0 OrElse lTable.Rows.Count < lMaxRecords) AndAlso lReader.Read()
                    Dim lValues(lReader.FieldCount - 1) As Object
                    lReader.GetValues(lValues)
                    lTable.Rows.Add(lValues)
                End While
            End Using
            aMessage.InitializeResponseMessage()
            aMessage.WriteBinary("Result", Me.FStreamer.WriteDataTable(lTable, ResultTableName))
        End Sub

        ''' <summary>An open connection to the database of the client's session.</summary>
        Private Function OpenSessionConnection(ByVal aMessage As BinMessage) As SqlConnection
            Dim lSession As IBankSession = Nothing
            SyncLock Me.FSessions
                If Not Me.FSessions.TryGetValue(aMessage.ClientID, lSession) Then Throw New InvalidOperationException("Session could not be found")
            End SyncLock
            Dim lConnection As New SqlConnection(Me.FSettings.ConnectionString(lSession.ConnectionName))
            lConnection.Open()
            Return lConnection
        End Function

        Private Function CreateCommand(ByVal aConnection As SqlConnection, ByVal aSQLText As String) As SqlCommand
            Dim lCommand As SqlCommand = aConnection.CreateCommand()
            lCommand.CommandText = aSQLText
            lCommand.CommandTimeout = CommandTimeoutSeconds
            Return lCommand
        End Function
    End Class

End Namespace
