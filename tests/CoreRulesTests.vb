''' <summary>
''' The rules that the jobs rest on and that need no server: the settings file, SmartCommand's
''' script generation, SmartLib and SmartSyncManager.
''' </summary>
<Collection("Program")>
Public Class CoreRulesTests

    ''' <summary>
    ''' Writes each group of settings, reloads them with RefreshProperty and expects every value
    ''' back as written. Meanwhile the passwords and the POS connection string must not appear in
    ''' the stored file as plain element text.
    ''' </summary>
    <Fact>
    Public Sub SettingsFileRoundTripsThroughWriteAndRefresh()
        Using Settings As New TemporarySettingsFile()
            With SmartClientEmbeddedDB.Instance
                .WritePropertyServerRegisterDetail("i-Bank", "http", "127.0.0.1", "8123")
                .WritePropertyServerConnectionDetail("i-Bank", "IBANK", "ADMIN", "admin")
                .WritePropertyPOSConnectionDetail("localhost,1499", "SMARTBIZ", "sa", "pw", "N", "Data Source=localhost,1499")
                .WritePropertyClientSocketRegistrationDetail("SOCK1", "Shop one", "HQ")
                .WritePropertyPOSSynchronizeDetail("Y", "N", 15)
                .RefreshProperty()
                Dim Stored As String = System.IO.File.ReadAllText(.DatasetFile)
                ' The ">...<" patterns look for the value as the whole text of an element, so the
                ' secrets must be stored in another form and still read back equal below.
                Assert.DoesNotContain(">admin<", Stored)
                Assert.DoesNotContain(">pw<", Stored)
                Assert.DoesNotContain("Data Source", Stored)
                ' No sequence number is written by any call above, so "0" is what an unset
                ' sequence number reads back as.
                Assert.Equal(New String() {"i-Bank", "http", "127.0.0.1", "8123", "0"}, New String() {.AcServerConnectionName, .AcServerProtocol, .AcServerIPHost, .AcServerPort, .AcServerSequenceNo})
                Assert.Equal(New String() {"i-Bank", "IBANK", "ADMIN", "admin"}, New String() {.LastAcServerConnectionName, .LastDatabaseName, .LastUserName, .LastPassword})
                ' Writing the server connection detail is enough for IsRememberLastLogin to read
                ' True.
                Assert.True(.IsRememberLastLogin)
                Assert.Equal(New String() {"localhost,1499", "SMARTBIZ", "sa", "pw", "N", "Data Source=localhost,1499"}, New String() {.POSDatabaseInstance, .POSDatabaseName, .POSDatabaseUserName, .POSDatabasePassword, .POSDatabaseIsIntegratedSecurity, .POSDatabaseConnectionString})
                ' None of the writes sets TerminalID, and it reads back as an empty string.
                Assert.Equal(New String() {"SOCK1", "Shop one", "HQ", ""}, New String() {.AcClientSocketID, .AcClientSocketDescription, .AcCompanyID, .TerminalID})
                Assert.Equal(New String() {"Y", "N"}, New String() {.POSDatabaseDownloadAll, .POSDatabaseAutoSync})
                Assert.Equal(15.0, .POSDatabaseAutoSyncInMinute)
                ' With no updater path written, the getter gives String.Empty, not Nothing.
                Assert.Equal(String.Empty, .retrieveSmartUpdaterPath())
                .UpdateSmartUpdaterPath("/opt/SmartUpdater.exe")
                Assert.Equal("/opt/SmartUpdater.exe", .retrieveSmartUpdaterPath())
            End With
        End Using
    End Sub

    <Fact>
    Public Sub GenerateScriptFormatsEachParameterType()
        ' The suffix on each marker picks its format. #s quotes the text and doubles inner quotes
        ' (O'Brien gives 'O''Brien'), #n is left bare, #d gives the date alone and #t adds the
        ' time. An empty value for #d or #n becomes NULL.
        Dim Cmd As New SmartCommand("Select * From T Where A = @A#s And B = @B#n And C = @C#d And D = @D#t And E = @E#d And F = @F#n And G = @G#n")
        Cmd.SetParameter("A", "O'Brien")
        Cmd.SetParameter("B", "12.5")
        Cmd.SetParameter("C", New DateTime(2026, 3, 4, 5, 6, 7))
        Cmd.SetParameter("D", New DateTime(2026, 3, 4, 5, 6, 7))
        Cmd.SetParameter("E", "")
        Cmd.SetParameter("F", "")
        ' G is set under de-DE, whose decimal separator is a comma, and the script is generated
        ' after the culture is restored. So the expected 2.5 holds only if the number is not
        ' formatted with the culture that was current when it was set.
        Dim OldCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Cmd.SetParameter("G", 2.5)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = OldCulture
        End Try
        Assert.Equal("Select * From T Where A = 'O''Brien' And B = 12.5 And C = '2026-03-04' And D = '2026-03-04 05:06:07' And E = NULL And F = NULL And G = 2.5", Cmd.GenerateScript(Cmd.SQL))
        Using Answer As New MessageBoxAnswer(DialogResult.OK)
            ' A #n parameter given text that is not a number throws FormatException from
            ' SetParameter itself, not later from GenerateScript.
            Assert.Throws(Of FormatException)(Sub() Cmd.SetParameter("B", "twelve"))
        End Using
    End Sub

    <Fact>
    Public Sub GenerateScriptFillsAParameterUsedTwiceInABatch()
        ' @ID#s appears on both lines of the batch, and every occurrence is filled, with the
        ' vbCrLf between the statements kept.
        Dim Cmd As New SmartCommand("Insert Into T(ID, Other) Values(@ID#s, @Other#n)" & vbCrLf & "Exec pfGen @ID#s")
        Cmd.SetParameter("ID", "S1")
        Cmd.SetParameter("Other", 30)
        Assert.Equal("Insert Into T(ID, Other) Values('S1', 30)" & vbCrLf & "Exec pfGen 'S1'", Cmd.GenerateScript(Cmd.SQL))
    End Sub

    <Fact>
    Public Sub SmartLibDateAndCodeRules()
        ' Feb 15 2024 10:00 gives Feb 29 00:00, so the month end follows leap years and drops the
        ' time of day. A date already on the last day gives itself.
        Assert.Equal(New DateTime(2024, 2, 29), SmartLib.SmartEOMDate(New DateTime(2024, 2, 15, 10, 0, 0)))
        Assert.Equal(New DateTime(2026, 12, 31), SmartLib.SmartEOMDate(New DateTime(2026, 12, 31)))
        ' Unlike SmartEOMDate, the start of month keeps the time of day: Mar 17 14:00 gives Mar 1
        ' 14:00.
        Assert.Equal(New DateTime(2026, 3, 1, 14, 0, 0), SmartLib.SmartBOMDate(New DateTime(2026, 3, 17, 14, 0, 0)))
        Assert.Equal("S", SmartLib.GetSystemObjectType(SmartLib.SystemObjectType.Screen))
        Assert.Equal("Q", SmartLib.GetSystemObjectType(SmartLib.SystemObjectType.Enquiry))
        ' An enum value of 0 gives "R".
        Assert.Equal("R", SmartLib.GetSystemObjectType(CType(0, SmartLib.SystemObjectType)))
        Assert.Equal("Y", SmartLib.ConvertBooleanToYN(True))
        Assert.Equal("N", SmartLib.ConvertBooleanToYN(False))
    End Sub

    <Fact>
    Public Sub SmartLibHasChangesAndCopyRules()
        Dim Data As New DataSet
        Dim Table As DataTable = Data.Tables.Add("T")
        Table.Columns.Add("Code")
        Table.Columns.Add("Name")
        Table.Rows.Add("A", "One")
        Data.AcceptChanges()
        Assert.False(SmartLib.HasChanges(Data))
        Table.Rows(0)("Name") = "Two"
        Assert.True(SmartLib.HasChanges(Data))
        ' Setting Name back to its original value counts as no change. In ADO.NET the row itself
        ' stays Modified, so HasChanges must compare current values with original ones.
        Table.Rows(0)("Name") = "One"
        Assert.False(SmartLib.HasChanges(Data))
        Table.Rows.Add("B", "New")
        ' An added row counts as a change even though no existing value differs.
        Assert.True(SmartLib.HasChanges(Data))
        ' Nothing gives False rather than throwing.
        Assert.False(SmartLib.HasChanges(Nothing))

        Dim Destination As New DataTable
        Destination.Columns.Add("Code")
        Destination.Columns.Add("Extra").DefaultValue = "x"
        Destination.Rows.Add("old", "y")
        ' Afterwards the destination's own "old" row is gone and the two rows of Table take its
        ' place. Only Code, the column both tables share, is filled, Extra takes its default "x",
        ' and the second row is in the Added state.
        SmartLib.DBCopyDataTableToDataTableWithColumnExists(Table, Destination)
        Assert.Equal(2, Destination.Rows.Count)
        Assert.Equal("A", Destination.Rows(0)("Code"))
        Assert.Equal("x", Destination.Rows(1)("Extra"))
        Assert.False(Destination.Columns.Contains("Name"))
        Assert.Equal(DataRowState.Added, Destination.Rows(1).RowState)
    End Sub

    <Fact>
    Public Sub SyncManagerNamesFallBackForUnknownValues()
        ' Value 0 gives "Processing" for the status and "Automatic" for the method. The
        ' ManualDownload and ManualUpload names are shown with a space between the words.
        Assert.Equal("Success", SmartSyncManager.GetSynchronizeStatusName(SmartSyncManager.SynchronizeStatusEnum.Success))
        Assert.Equal("Failure", SmartSyncManager.GetSynchronizeStatusName(SmartSyncManager.SynchronizeStatusEnum.Failure))
        Assert.Equal("Processing", SmartSyncManager.GetSynchronizeStatusName(CType(0, SmartSyncManager.SynchronizeStatusEnum)))
        Assert.Equal("Manual Download", SmartSyncManager.GetSynchronizeMethodName(SmartSyncManager.SynchronizeMethodEnum.ManualDownload))
        Assert.Equal("Manual Upload", SmartSyncManager.GetSynchronizeMethodName(SmartSyncManager.SynchronizeMethodEnum.ManualUpload))
        Assert.Equal("Automatic", SmartSyncManager.GetSynchronizeMethodName(CType(0, SmartSyncManager.SynchronizeMethodEnum)))
    End Sub
End Class
