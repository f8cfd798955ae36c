' Registers a new client socket. On load, the form fills a company lookup. The user then types or
' generates an ID, and on submit the code validates the input, rejects an ID already in
' AcClientSocketSQL, inserts the row with fixed defaults and runs pfGenAcClientSocketSQLSyncAs for
' that ID. SmartCommand errors are collected in a SmartAccErrMsgList and shown in a message box
' rather than thrown. On success the new ID is written into sql00000's ID box and this form
' closes.
Imports SmartAccLibrary.CommonLib
Imports DevExpress.XtraEditors

Public Class sql40030SocketRegistration

    ''' <summary>
    ''' Fills the ID box with a fresh GUID string so the user need not invent one; uniqueness is
    ''' still checked against the database on submit.
    ''' </summary>
    Private Sub btnGenerateNewID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateNewID.Click
        Me.txtAcClientSocketID.EditValue = Guid.NewGuid.ToString
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and each failure returns at once: empty ID, ID already stored,
    ''' empty description, no company chosen. Only after all of them pass does the user confirm and
    ''' the insert run.
    ''' </summary>
    Private Sub btnSummit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click

        'Checking
        If Trim(txtAcClientSocketID.Text) = String.Empty Then
            MessageBox.Show("Please input for description of Client Socket ID.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtAcClientSocketID.Focus()
            Return
        End If
        '1.Check ClientSocketSQLID 
        Dim aclsCheckMessages As New SmartAccErrMsgList
        Try
            ' The query selects only a constant, so just the row count matters: one or more rows
            ' means the ID is taken.
            Dim cmdCheck As New SmartCommand("Select 1 As Record From AcClientSocketSQL Where AcClientSocketSQLID = @AcClientSocketSQLID#s")
            With cmdCheck
                .SetParameter("AcClientSocketSQLID", txtAcClientSocketID.EditValue.ToString())
                Dim dtResult As DataTable = .ExecuteDataTable(aclsCheckMessages)
                ' SmartCommand reports errors through the list instead of throwing, so the count
                ' must be checked before dtResult is trusted.
                If aclsCheckMessages.Count > 0 Then
                    MessageBox.Show(aclsCheckMessages.Text, "Check Client Socket ID Is Exists", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Return
                End If
                If dtResult.Rows.Count > 0 Then
                    MessageBox.Show(String.Format("Client Socket ID: {0} already exists. Please use another ID.", txtAcClientSocketID.EditValue), "Register", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            End With
        Catch ex As Exception
            aclsCheckMessages.Add(ex.ToString)
            MessageBox.Show(aclsCheckMessages.Text, "Check Client Socket ID Is Exists", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return
        End Try

        '2.Check ClientSocketSQLDesc
        If txtAcClientSocketDesc.Text = String.Empty Then
            MessageBox.Show("Please input for description of socket.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtAcClientSocketDesc.Focus()
            Return
        End If

        '3.Check AcCompanyID
        If cboAcLocation.Text = "[Please choose a client socket target company]" Then
            MessageBox.Show("Please input for Client Socket Company ID.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            cboAcLocation.Focus()
            Return
        End If

        'Doing register
        If MessageBox.Show("Register Client Socket?", "Register", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim aclsMessages As New SmartAccErrMsgList()
            Try
                Dim strSQL As String
                'Register client socket
                strSQL = "Insert Into AcClientSocketSQL(AcClientSocketSQLID, AcClientSocketSQLDesc, AcCompanyID, IsAutoRun, AutoRunInMinute, " & _
                         "IsFreshDownloadAll, CreateBy, CreateDate, EditBy, EditDate, Stamp) " & _
                         "VALUES(@AcClientSocketSQLID#s, @AcClientSocketSQLDesc#s, @AcCompanyID#s, @IsAutoRun#s, @AutoRunInMinute#n, @IsFreshDownloadAll#s, " & _
                         " @CreateBy#s, GetDate(), @EditBy#s, GetDate(), 0)"

                ' New sockets start with auto-run off, a 60-minute interval and fresh download
                ' off. Creator and editor are both the current session user, and both dates come
                ' from the server's GetDate().
                Dim cmdRegister As New SmartCommand(strSQL)
                With cmdRegister
                    .SetParameter("AcClientSocketSQLID", txtAcClientSocketID.EditValue.ToString)
                    .SetParameter("AcClientSocketSQLDesc", txtAcClientSocketDesc.EditValue.ToString)
                    .SetParameter("AcCompanyID", cboAcLocation.Text)
                    .SetParameter("IsAutoRun", "N")
                    .SetParameter("AutoRunInMinute", 60)
                    .SetParameter("IsFreshDownloadAll", "N")
                    .SetParameter("CreateBy", SmartConnectionLib.Instance().SmartUserInfo.UserID)
                    .SetParameter("EditBy", SmartConnectionLib.Instance().SmartUserInfo.UserID)
                    .ExecuteNonQueryCommand(aclsMessages)

                    ' The same command object is reused by replacing its SQL and setting the ID
                    ' parameter again. The procedure runs even if the insert added messages,
                    ' because both calls share aclsMessages and are checked together afterward.
                    .SQL = "Exec pfGenAcClientSocketSQLSyncAs @AcClientSocketSQLID#s"
                    .SetParameter("AcClientSocketSQLID", txtAcClientSocketID.EditValue.ToString)

                    .ExecuteNonQueryCommand(aclsMessages)
                End With
                ' A message from either the insert or the procedure counts as failure and keeps
                ' the form open for another try.
                If aclsMessages.Count > 0 Then
                    MessageBox.Show(String.Format("Register Client Socket ID: {0} failed." & vbCrLf & vbCrLf & "{1}", txtAcClientSocketID.EditValue, aclsMessages.Text), "Register", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                ' Passes the registered ID back to sql00000 before closing, so that form picks up
                ' the new socket.
                sql00000.txtAcClientSocketID.EditValue = txtAcClientSocketID.EditValue.ToString
                MessageBox.Show(String.Format("Register Client Socket ID: {0} succeed.", txtAcClientSocketID.EditValue), "Register", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.Close()

            Catch ex As Exception
                aclsMessages.Add(ex.ToString())
                ' After the Add the count is at least one, so the failure message is always shown
                ' on this path.
                If aclsMessages.Count > 0 Then
                    MessageBox.Show(String.Format("Register Client Socket ID: {0} failed." & vbCrLf & vbCrLf & "{1}", txtAcClientSocketID.EditValue, aclsMessages.Text), "Register", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Try

        End If 'Register client socket

    End Sub

    ''' <summary>
    ''' On a query error the lookup stays unbound and the error is shown, but the form still opens.
    ''' </summary>
    Private Sub sql40030SocketRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim aclsMsg As New SmartAccErrMsgList
        Try
            Dim lcmd As New SmartCommand("Select a.AcCompanyID, a.AcCompanyName From AcCompany a")
            Me.cboAcLocation.Properties.DataSource = lcmd.ExecuteDataTable(aclsMsg)
            ' With AcCompanyID as the display member, cboAcLocation.Text is the company ID that
            ' submit inserts as AcCompanyID.
            Me.cboAcLocation.Properties.DisplayMember = "AcCompanyID"
        Catch ex As Exception
            aclsMsg.Add(ex.ToString)
            MessageBox.Show(aclsMsg.Text, "Error on sql40030SocketRegistration_Load", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

End Class
