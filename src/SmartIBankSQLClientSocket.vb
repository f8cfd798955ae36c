' Holds this client socket's name, version and build in one shared instance, starts the external
' SmartUpdater program, and keeps a SQL table that records which upgrade scripts have run.
' OpenSmartUpdater first ends any running updater. It then tries the fixed install path, then the
' path kept in the embedded database, then a file dialog, and passes getProgramCommand's key=value
' string each time. The script steps need CreateSmartUpdaterTableToDB, then RegisterScript, then
' RunUpdateScript: the table must exist before a row is added, and RunUpdateScript only finds rows
' that were registered, reading each script from the folder of ProgramPath. The rest is generated
' lookups for bitmap, icon and string resources, plus the settings object that can save itself
' when the application shuts down.
Imports SmartAccLibrary

''' <summary>
''' Every shared method that needs the program's identity reads it through Instance, so all of them
''' see the same ProgramPath and version values.
''' </summary>
Public Class SmartUpdaterInfo
    ''' <summary>
    ''' Stays Nothing until the first call to Instance, which creates the object and keeps it for
    ''' every later call.
    ''' </summary>
    Private Shared FInstance As SmartUpdaterInfo
    ''' <summary>
    ''' These five names are the keys in the semicolon-separated command string built by
    ''' getProgramCommand. The updater reads each value by its key, so renaming a constant changes
    ''' what the updater receives.
    ''' </summary>
    Public Const ParamProgramName As String = "ProgramName"
    Public Const ParamProgramVersion As String = "ProgramVersion"
    Public Const ParamProgramBuildNo As String = "ProgramBuild"
    Public Const ParamProgramPath As String = "ProgramPath"
    Public Const ParamCoverYearVersion As String = "CoverYearVersion"
    ''' <summary>
    ''' First path OpenSmartUpdater tries. If Process.Start fails here, the launch moves on to the
    ''' path stored in the embedded database.
    ''' </summary>
    Public Const SmartUpdaterPath As String = "C:\SmartAcc\SmartUpdater\SmartUpdater.exe"
    Public Const DEBUG_SmartUpdaterPath As String = "E:\Working Directory\SmartUpdater\SmartUpdater\bin\Debug\SmartUpdater.exe"
    ''' <summary>
    ''' ProductVersion and ProductBuild are also what ProgramVersion and ProgramBuildNo return, so
    ''' they become the key columns of the rows that RegisterScript writes and RunUpdateScript
    ''' selects. A new build therefore gets a new set of rows.
    ''' </summary>
    Public Const ProductName As String = "i-Bank SmartBizSQL Client Socket"
    Public Const ProductVersion As String = "2015.1"
    Public Const ProductBuild As String = "0003"
    Public Const SmartSQLCompatibleVersion As String = "2012.3 Build 00"
    Public Const iCenterCompatibleVersion As String = "2015.1 Build 0000"
    ''' <summary>
    ''' RegisterScript records the first name as the script for ScriptSeq 1. RunUpdateScript looks
    ''' for both files beside the executable; the second file is run whenever it is present and is
    ''' never recorded in the table.
    ''' </summary>
    Public Const SmartSQLUpgradeScriptName As String = "SmartSQL_Upgrade_2015_1_Build0000.sql"
    Public Const iCenterUpgradeScriptName As String = "iBank_Upgrade_2015_1_Build9999.sql"
    ''' <summary>
    ''' Joined from the two constants above at compile time, giving "2015.1 Build 0003".
    ''' </summary>
    Public Const ClientSocketVersion As String = ProductVersion & " Build " & ProductBuild

    Private FProgramPath As String
    ''' <summary>
    ''' Differs from the ProductName constant. This fixed text is what goes into the ProductName
    ''' column and the command string, so it must match between registration and the later runs.
    ''' </summary>
    Public ReadOnly Property ProgramName As String
        Get
            Return "IBankSmartBizSQLClientSocket"
        End Get
    End Property

    Public ReadOnly Property ProgramVersion As String
        Get
            Return ProductVersion

        End Get
    End Property

    Public ReadOnly Property ProgramBuildNo As String
        Get
            Return ProductBuild

        End Get
    End Property

    ''' <summary>
    ''' Set by the constructor to the full executable path, file name included. RunUpdateScript
    ''' takes its directory to find script files, so changing it changes where scripts are looked
    ''' for.
    ''' </summary>
    Public Property ProgramPath As String
        Get
            Return FProgramPath
        End Get
        Set(ByVal value As String)
            FProgramPath = value
        End Set
    End Property

    ''' <summary>
    ''' This property and the three version properties after it are plain stored strings with no
    ''' checks. They are Nothing until something sets them.
    ''' </summary>
    Dim FSmartSQLVersion As String
    Public Property SmartSQLVersion As String
        Get
            Return FSmartSQLVersion
        End Get
        Set(ByVal value As String)
            FSmartSQLVersion = value
        End Set
    End Property
    Dim FSmartSQLSocketCompatibleVersion As String
    Public Property SmartSQLSocketCompatibleVersion As String
        Get
            Return FSmartSQLSocketCompatibleVersion
        End Get
        Set(ByVal value As String)
            FSmartSQLSocketCompatibleVersion = value
        End Set
    End Property

    Dim FiCenterVersion As String
    Public Property iCenterVersion As String
        Get
            Return FiCenterVersion
        End Get
        Set(ByVal value As String)
            FiCenterVersion = value
        End Set
    End Property
    Dim FiCenterSocketCompatibleVersion As String
    Public Property iCenterSocketCompatibleVersion As String
        Get
            Return FiCenterSocketCompatibleVersion
        End Get
        Set(ByVal value As String)
            FiCenterSocketCompatibleVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Protected, so outside code gets the object through Instance. The path is captured once, when
    ''' the object is created.
    ''' </summary>
    Protected Sub New()
        ProgramPath = Application.ExecutablePath
    End Sub

    ''' <summary>
    ''' Creates the object on the first call only; every later call returns the same reference.
    ''' </summary>
    Public Shared Function Instance() As SmartUpdaterInfo
        If FInstance Is Nothing Then FInstance = New SmartUpdaterInfo
        Return FInstance
    End Function

    
    ''' <summary>
    ''' With the constants above this yields
    ''' "ProgramName=IBankSmartBizSQLClientSocket;ProgramVersion=2015.1;ProgramBuild=0003;ProgramPath=&lt;executable
    ''' path&gt;;CoverYearVersion=9999". The last value is always the literal 9999, whatever the
    ''' program's state.
    ''' </summary>
    Public Function getProgramCommand() As String
        Return String.Format("{0}={1};{2}={3};{4}={5};{6}={7};{8}={9}", ParamProgramName, ProgramName, _
                             ParamProgramVersion, ProgramVersion, _
                             ParamProgramBuildNo, ProgramBuildNo, _
                             ParamProgramPath, ProgramPath, _
                             ParamCoverYearVersion, "9999")

    End Function

    ''' <summary>
    ''' Ends every running process named SmartUpdater, so the start that follows in OpenSmartUpdater
    ''' begins a fresh updater.
    ''' </summary>
    Public Shared Sub KillSmartUpdater()
        ' GetProcessesByName matches the process name without the .exe extension. When no updater
        ' is running the array is empty and the loop does nothing.
        Dim ProcessArray() As Process = Process.GetProcessesByName("SmartUpdater")
        Dim SelectedProcess As New Process

        For Each SelectedProcess In ProcessArray
            SelectedProcess.Kill()
            ' Blocks until each process has actually exited, so a new updater is never started
            ' while an old one is still shutting down.
            SelectedProcess.WaitForExit()
        Next
    End Sub

    ''' <summary>
    ''' Launch order: the fixed install path first, then the path stored in the embedded DB, then
    ''' asking the user. An empty or missing stored path ends in the file dialog. A failure in the
    ''' dialog itself is shown as a message.
    ''' </summary>
    Public Shared Sub OpenSmartUpdater()
        ' Runs outside the Try below, so an exception raised while killing reaches the caller and
        ' no launch is attempted.
        KillSmartUpdater()
        Try
            ' Process.Start throws when the file at the fixed path cannot be started. That
            ' exception is what moves control on to the stored path.
            Process.Start(SmartUpdaterPath, Instance.getProgramCommand)
        Catch ex As Exception
            Try
                ' The stored path is read twice: once here to test for an empty value and again to
                ' launch. An empty value goes straight to the dialog.
                If SmartClientEmbeddedDB.Instance.retrieveSmartUpdaterPath() = String.Empty Then
                    UpdateSmartUpdaterPath()
                Else
                    ' If this start also fails, the catch below opens the dialog. So a bad stored
                    ' path ends in the same dialog as a missing one.
                    Process.Start(SmartClientEmbeddedDB.Instance.retrieveSmartUpdaterPath(), Instance.getProgramCommand)
                End If
            Catch ex1 As Exception
                Try
                    ' This catch is also reached when the dialog opened from the empty-path branch
                    ' throws. In that case the dialog is opened a second time.
                    UpdateSmartUpdaterPath()
                Catch ex2 As Exception
                    MessageBox.Show(ex2.Message, "SmartUpdater.exe Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick an .exe. Only a file whose name is exactly SmartUpdater.exe is stored and
    ''' started; any other name shows an error and stores nothing. Cancelling the dialog does
    ''' nothing.
    ''' </summary>
    Private Shared Sub UpdateSmartUpdaterPath()
        Using OpenFile As New OpenFileDialog
            OpenFile.CheckFileExists = True
            OpenFile.CheckPathExists = True
            OpenFile.Multiselect = False
            OpenFile.Filter = "exe (*.exe)|*.exe"
            OpenFile.Title = "Select Smart Updater"

            If OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' SafeFileName is the name without its folder, so a SmartUpdater.exe in any folder
                ' is accepted.
                If OpenFile.SafeFileName = "SmartUpdater.exe" Then
                    ' The path is stored before the start. If Process.Start then throws, the new
                    ' path is still kept for the next launch.
                    SmartClientEmbeddedDB.Instance.UpdateSmartUpdaterPath(OpenFile.FileName)
                    Process.Start(OpenFile.FileName, Instance.getProgramCommand)
                Else
                    MessageBox.Show("Please select Smart Updater program only.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The statement has no WHERE clause, so every row of SysParam gets IsIntegrateToICenter set to
    ''' 'Y'.
    ''' </summary>
    Public Shared Sub UpdateSmartSQLIntegration()
        Dim SmartSQLClientCommandObj As New SmartSQLClientCommand("Update SysParam Set IsIntegrateToICenter='Y'")
        SmartSQLClientCommandObj.ExecuteNonQueryCommand()
    End Sub

    ''' <summary>
    ''' Creates the script-tracking table only when no user table of that name exists, so calling it
    ''' again on each start leaves existing rows alone. Any exception here is caught and not
    ''' rethrown.
    ''' </summary>
    Public Shared Sub CreateSmartUpdaterTableToDB()
        Dim SmartSQLClientCommandObj As SmartSQLClientCommand
        Dim ErrMsgList As New SmartAccErrMsgList
        Dim Sql As New System.Text.StringBuilder

        Try
            Sql.AppendLine("IF not exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[AcICenterSmartSQLSocketUpdate]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)")
            Sql.AppendLine("BEGIN")
            Sql.AppendLine("CREATE TABLE [dbo].[AcICenterSmartSQLSocketUpdate](")
            Sql.AppendLine("[ProductName] [nvarchar](50) NOT NULL,")
            Sql.AppendLine("[ProductVersion] [nvarchar](20) NOT NULL,")
            Sql.AppendLine("[ProductBuild] [nvarchar](10) NOT NULL,")
            ' Column defaults give a new row ScriptSeq 1, not run, run count 0 and no error.
            ' RegisterScript still writes these values explicitly.
            Sql.AppendLine("[ScriptSeq] [int] NOT NULL DEFAULT ((1)),")
            Sql.AppendLine("[ScriptFileName] [nvarchar](50) NOT NULL,")
            Sql.AppendLine("[IsScriptRun] [nvarchar](1) NOT NULL DEFAULT (N'N'),")
            Sql.AppendLine("[ScriptRunCount] [int] NOT NULL DEFAULT ((0)),")
            Sql.AppendLine("[IsScriptRunHasError] [nvarchar](1) NOT NULL DEFAULT (N'N'),")
            Sql.AppendLine("[ScriptRunDate] [datetime] NULL,")
            Sql.AppendLine("[ErrorLog] [nvarchar](4000) NULL,")
            ' The key is product, version, build and sequence, so each build can hold one row per
            ' script sequence number.
            Sql.AppendLine("CONSTRAINT [PK_AcICenterSmartSQLSocketUpdate] PRIMARY KEY CLUSTERED")
            Sql.AppendLine("(")
            Sql.AppendLine("[ProductName] ASC,")
            Sql.AppendLine("[ProductVersion] ASC,")
            Sql.AppendLine("[ProductBuild] ASC,")
            Sql.AppendLine("[ScriptSeq] ASC")
            Sql.AppendLine(")")
            Sql.AppendLine(") ON [PRIMARY]")
            Sql.AppendLine("END")

            SmartSQLClientCommandObj = New SmartSQLClientCommand(Sql.ToString)
            SmartSQLClientCommandObj.ExecuteNonQueryCommand(ErrMsgList)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds one pending row for the current build with ScriptSeq 1 unless that key is already
    ''' present. Repeated calls leave a single row and do not reset its run state. The table must
    ''' exist first.
    ''' </summary>
    Public Shared Sub RegisterScript()
        Dim ErrMsgList As New SmartAccErrMsgList
        Dim Sql As New System.Text.StringBuilder
        Dim SmartSQLClientCommandObj As SmartSQLClientCommand

        Sql.AppendLine(String.Format("IF NOT EXISTS (SELECT [ProductName], [ProductVersion], [ProductBuild], [ScriptSeq] FROM [dbo].[AcICenterSmartSQLSocketUpdate] WHERE [ProductName] = N'{0}' AND [ProductVersion] = N'{1}' AND [ProductBuild] = N'{2}' AND [ScriptSeq] = 1) BEGIN", Instance.ProgramName, Instance.ProgramVersion, Instance.ProgramBuildNo))
        Sql.AppendLine("INSERT INTO [AcICenterSmartSQLSocketUpdate] ([ProductName], [ProductVersion], [ProductBuild], [ScriptSeq], [ScriptFileName], [IsScriptRun], [ScriptRunCount], [IsScriptRunHasError], [ScriptRunDate], [ErrorLog])")
        ' For this build the row is ('IBankSmartBizSQLClientSocket', '2015.1', '0003', 1, the
        ' SmartSQL upgrade script name, 'N', 0, 'N', NULL, NULL). The values come from constants
        ' and are placed straight into the statement text.
        Sql.AppendLine(String.Format("VALUES (N'{0}', N'{1}', N'{2}', 1, N'{3}', N'N',0, N'N', NULL, NULL)", Instance.ProgramName, Instance.ProgramVersion, Instance.ProgramBuildNo, SmartSQLUpgradeScriptName))
        Sql.AppendLine("END")

        SmartSQLClientCommandObj = New SmartSQLClientCommand(Sql.ToString)
        SmartSQLClientCommandObj.ExecuteNonQueryCommand(ErrMsgList)
    End Sub

    ''' <summary>
    ''' Runs each pending registered script for the current build, in sequence order, and writes a
    ''' success or failure status back to its row. It then runs the iCenter upgrade file if present,
    ''' whether or not anything was pending.
    ''' </summary>
    Public Shared Sub RunUpdateScript()
        Dim ErrMsgList As New SmartAccErrMsgList
        Dim ErrDetails As Boolean
        Dim dtScript As System.Data.DataTable
        Dim SmartSQLClientCommandObj As SmartSQLClientCommand
        Dim ICenterSQLScriptFileName As String

        Try
            ' A row is picked up while it is unrun and its count is at most 3. A script that keeps
            ' failing is tried on four calls (count 0, 1, 2, 3); after the fourth failure its
            ' count is 4 and it is no longer selected.
            SmartSQLClientCommandObj = New SmartSQLClientCommand("Select ProductName, ProductVersion, ProductBuild, ScriptSeq, ScriptFileName From AcICenterSmartSQLSocketUpdate Where IsScriptRun = 'N' and ScriptRunCount <=3 and ProductName = @ProductName#s and ProductVersion = @ProductVersion#s and ProductBuild = @ProductBuild#s ORDER BY ScriptSeq")
            ' SetParameter is called with the bare name, without the @ prefix or the suffix used
            ' in the SQL text.
            SmartSQLClientCommandObj.SetParameter("ProductName", Instance.ProgramName)
            SmartSQLClientCommandObj.SetParameter("ProductVersion", Instance.ProgramVersion)
            SmartSQLClientCommandObj.SetParameter("ProductBuild", Instance.ProgramBuildNo)

            dtScript = SmartSQLClientCommandObj.ExecuteDataTable(ErrMsgList)

            For Each drScript As DataRow In dtScript.Rows
                ' The file name from the row is joined to the folder of ProgramPath. For example,
                ' "<dir>\App.exe" and the SmartSQL script name give
                ' "<dir>\SmartSQL_Upgrade_2015_1_Build0000.sql".
                ICenterSQLScriptFileName = System.IO.Path.GetDirectoryName(Instance.ProgramPath) + "\" + drScript.Item("ScriptFileName").ToString
                ' When the file is missing the row is not updated at all. Its count does not grow,
                ' so it stays pending for every later call.
                If System.IO.File.Exists(ICenterSQLScriptFileName) Then

                    Dim ICenterScript As String = System.IO.File.ReadAllText(ICenterSQLScriptFileName)
                    ' Splits the script into batches at each line that begins with GO, in any
                    ' letter case. The matched letters are removed and the rest of the text after
                    ' them starts the next batch.
                    Dim reg As New System.Text.RegularExpressions.Regex("^GO", System.Text.RegularExpressions.RegexOptions.Multiline Or System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    Dim lSplit() As String = reg.Split(ICenterScript)
                    Dim ICenterErrMsgList As New SmartAccErrMsgList

                    For Each sSql In lSplit
                        ' Skips empty pieces. A script that starts with GO produces an empty first
                        ' piece, for example.
                        If sSql <> String.Empty Then
                            Try
                                ' Each batch's errors are added to ICenterErrMsgList, so the status
                                ' written below counts every batch run.
                                Dim BatchErrMsgList As SmartAccErrMsgList = SmartSQLClient.Instance.ExecuteNonQuery(sSql)
                                If BatchErrMsgList.Count > 0 Then ICenterErrMsgList.Add(BatchErrMsgList.Text)
                            Catch ex As Exception
                                ErrDetails = True
                                ICenterErrMsgList.Add(ex.Message)
                                ' A thrown exception stops the remaining batches of this file, and
                                ' the status row below records it as an error.
                                Exit For
                            End Try
                        End If
                    Next

                    'Update script run status
                    If ICenterErrMsgList.Count = 0 Then
                        ' Marking IsScriptRun 'Y' removes the row from the pending query, so a
                        ' successful script runs once per build. ErrorLog is cleared and the count
                        ' still goes up by one. The same command object is reused by replacing its
                        ' SQL and re-setting every parameter this statement uses.
                        SmartSQLClientCommandObj.SQL = "UPDATE AcICenterSmartSQLSocketUpdate SET IsScriptRun = @IsScriptRun#s, ScriptRunCount = ScriptRunCount + 1, IsScriptRunHasError = @IsScriptRunHasError#s, ScriptRunDate=GetDate(), ErrorLog='' WHERE ProductName = @ProductName#s AND ProductVersion = @ProductVersion#s AND ProductBuild = @ProductBuild#s AND ScriptSeq = @ScriptSeq#s "
                        SmartSQLClientCommandObj.SetParameter("IsScriptRun", "Y")
                        SmartSQLClientCommandObj.SetParameter("IsScriptRunHasError", "N")
                        SmartSQLClientCommandObj.SetParameter("ProductName", drScript.Item("ProductName").ToString)
                        SmartSQLClientCommandObj.SetParameter("ProductVersion", drScript.Item("ProductVersion").ToString)
                        SmartSQLClientCommandObj.SetParameter("ProductBuild", drScript.Item("ProductBuild").ToString)
                        SmartSQLClientCommandObj.SetParameter("ScriptSeq", drScript.Item("ScriptSeq").ToString)
                        ' Errors from this status update go into the same list, after the decision
                        ' about which branch to take has already been made.
                        SmartSQLClientCommandObj.ExecuteNonQueryCommand(ICenterErrMsgList)
                    Else
                        ' IsScriptRun stays 'N', so the row is retried on later calls until the
                        ' count limit in the selection query is passed. The collected error text
                        ' is written to ErrorLog.
                        SmartSQLClientCommandObj.SQL = "UPDATE AcICenterSmartSQLSocketUpdate SET ScriptRunCount = ScriptRunCount + 1, IsScriptRunHasError = @IsScriptRunHasError#s, ErrorLog = @ErrorLog#s, ScriptRunDate=GetDate() WHERE ProductName = @ProductName#s AND ProductVersion = @ProductVersion#s AND ProductBuild = @ProductBuild#s AND ScriptSeq = @ScriptSeq#s "
                        SmartSQLClientCommandObj.SetParameter("IsScriptRunHasError", "Y")
                        SmartSQLClientCommandObj.SetParameter("ErrorLog", ICenterErrMsgList.Text)
                        SmartSQLClientCommandObj.SetParameter("ProductName", drScript.Item("ProductName").ToString)
                        SmartSQLClientCommandObj.SetParameter("ProductVersion", drScript.Item("ProductVersion").ToString)
                        SmartSQLClientCommandObj.SetParameter("ProductBuild", drScript.Item("ProductBuild").ToString)
                        SmartSQLClientCommandObj.SetParameter("ScriptSeq", drScript.Item("ScriptSeq").ToString)
                        SmartSQLClientCommandObj.ExecuteNonQueryCommand(ICenterErrMsgList)
                    End If
                End If
            Next

            ' This file has no row in the tracking table. It is looked for beside the executable
            ' and run in full on every call while it exists.
            Dim ICenterScriptFileName As String = System.IO.Path.GetDirectoryName(Instance.ProgramPath) + "\" + iCenterUpgradeScriptName
            If System.IO.File.Exists(ICenterScriptFileName) Then

                Dim ICenterScript As String = System.IO.File.ReadAllText(ICenterScriptFileName)
                Dim reg As New System.Text.RegularExpressions.Regex("^GO", System.Text.RegularExpressions.RegexOptions.Multiline Or System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                Dim lSplit() As String = reg.Split(ICenterScript)
                Dim ICenterErrMsgList As New SmartAccErrMsgList

                For Each sSql In lSplit
                    If sSql <> String.Empty Then
                        Try
                            ' Goes through a different connection helper than the batches above;
                            ' batch errors are collected into the local list. An exception stops
                            ' the remaining batches of this file.
                            SmartConnectionLib.Instance.DBExecuteSQL(sSql, ICenterErrMsgList)
                        Catch ex As Exception
                            ErrDetails = True
                            Exit For
                        End Try
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any exception from the steps above, including one thrown while reading the pending
            ' rows or a file, ends the method here. Its full text is added to the local list and
            ' the method returns normally.
            ErrMsgList.Add(ex.ToString)
        End Try
    End Sub

End Class

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        ''' <summary>
        ''' Created the first time ResourceManager is read and then reused for every later lookup.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Stays Nothing unless Culture is set. A Nothing culture makes each lookup use the current
        ''' thread's UI culture.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match the embedded resources of this assembly, or every
                    ' lookup below returns Nothing.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SmartIBankSQLClientSocket.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property checks_32() As System.Drawing.Bitmap
            Get
                ' GetObject returns Nothing when the name is missing, and CType then gives Nothing
                ' rather than throwing. The other image and icon properties below behave the same
                ' way.
                Dim obj As Object = ResourceManager.GetObject("checks_32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Close", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property data_connection() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_connection", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property data_connection_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_connection_32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property data_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_down", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property data_find_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_find_32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property data_refresh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_refresh", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property data_replace() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_replace", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property data_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("data_up", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property disk_blue_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("disk_blue_32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property document_connection() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("document_connection", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please fill in the blank highlighted to .
        '''</summary>
        Friend ReadOnly Property ErrorAddNotEmpty() As String
            Get
                ' GetString also returns Nothing for a missing name.
                Return ResourceManager.GetString("ErrorAddNotEmpty", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Blank highlighted is not in range..
        '''</summary>
        Friend ReadOnly Property ErrorAddNotInRange() As String
            Get
                Return ResourceManager.GetString("ErrorAddNotInRange", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iCintegration_SQL_64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCintegration_SQL_64", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property iCintegrationSQL_64() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("iCintegrationSQL_64", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scroll_view() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("scroll_view", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property server_connection() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("server_connection", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property server_connection1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("server_connection1", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property server_to_client() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("server_to_client", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        ''' <summary>
        ''' Synchronized wraps the one settings object so that access from several threads is
        ''' serialized.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        ' Saves only when the application is set to save settings on exit.
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               ' Checked outside the lock for speed and again inside it, so the shutdown handler
               ' is added only once, even when threads race.
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.SmartIBankSQLClientSocket.My.MySettings
            Get
                ' Reading Settings goes through Default, so the first access also registers the
                ' save-on-shutdown handler in a Windows Forms build.
                Return Global.SmartIBankSQLClientSocket.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
