''' <summary>
''' Fills the settings file (a TemporarySettingsFile must be in use) for the stand-ins, registers a
''' new client socket on the i-Bank server and signs in, as the wizard and the main window do.
''' </summary>
Public Class RegisteredSocket
    Public Shared Function Prepare() As String
        Dim Id As String = "T" & DateTime.Now.Ticks.ToString()
        With SmartClientEmbeddedDB.Instance
            .WritePropertyServerRegisterDetail("i-Bank", "http", "127.0.0.1", StandInServers.IBankPort.ToString())
            .WritePropertyServerConnectionDetail("i-Bank", "IBANK", "ADMIN", "admin")
            .WritePropertyPOSConnectionDetail("localhost," & StandInServers.SqlPort, "SMARTBIZ", "sa", "Smart123", "N", StandInServers.ConnectionString("SMARTBIZ"))
            .WritePropertyClientSocketRegistrationDetail(Id, Id, "HQ")
            .RefreshProperty()
        End With
        SmartConnectionLib.ResetInstance(StandInServers.IBankUrl, "SmartIMSService")
        SmartSQLClient.ReInitInstance()
        Dim Security As New SmartAccLibrary.SmartAcc.Security.SmartAccSecurity(SmartAccSecureKey.SmartTripleDesKey, SmartAccSecureKey.SmartTripleDesIV)
        Assert.True(SmartConnectionLib.Instance.SmartLoginService.Login("ADMIN", Security.Encrypt("admin"), "IBANK", SmartConnectionLib.Instance.SmartUserInfo))
        Dim Register As New SmartCommand("Insert Into AcClientSocketSQL(AcClientSocketSQLID, AcClientSocketSQLDesc, AcCompanyID, IsAutoRun, AutoRunInMinute, IsFreshDownloadAll, CreateBy, CreateDate, EditBy, EditDate, Stamp) VALUES(@ID#s, @ID#s, 'HQ', 'N', 60, 'N', 'ADMIN', GetDate(), 'ADMIN', GetDate(), 0)" & vbCrLf & "Exec pfGenAcClientSocketSQLSyncAs @ID#s")
        Register.SetParameter("ID", Id)
        Dim Errors As New SmartAccErrMsgList
        Register.ExecuteNonQueryCommand(Errors)
        Assert.Equal(String.Empty, Errors.Text)
        Return Id
    End Function

    ''' <summary>
    ''' The values of one column of an i-Bank query, sorted; the query runs through SmartCommand,
    ''' with the client socket ID as its @ID#s parameter.
    ''' </summary>
    Public Shared Function Column(ByVal sSql As String, Optional ByVal sId As String = Nothing) As String()
        Dim Command As New SmartCommand(sSql)
        If sId IsNot Nothing Then Command.SetParameter("ID", sId)
        Dim Errors As New SmartAccErrMsgList
        Dim Result As DataTable = Command.ExecuteDataTable(Errors)
        Assert.Equal(String.Empty, Errors.Text)
        Return Result.Rows.Cast(Of DataRow)().Select(Function(Row) Row(0).ToString()).OrderBy(Function(Value) Value).ToArray()
    End Function
End Class
