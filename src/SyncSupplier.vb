' Copies supplier-side master data (card groups, terms, non-'C' cards and payees) read through
' SmartSQLClientCommand into a target written through stored procedures called by SmartCommand,
' one row at a time. The constructor chooses a full download or an incremental one; in incremental
' mode every source query is limited to rows whose EditDate is after the last sync date recorded
' for the Supplier sync type. SynchronizeData runs the four phases in a fixed order, advancing a
' DevExpress progress bar and pumping UI messages per row, and adds any exception text to the
' shared error list.
Imports System.Text
Imports SmartAccLibrary
Imports DevExpress.XtraEditors
''' <summary>
''' Relies on SmartSync for IsFreshDownloadAll, GetCompanyID and GetLastSyncDateByType, none of
''' which are declared here.
''' </summary>
Public Class SyncSupplier
    Inherits SmartSync
    ''' <summary>
    ''' DownloadAll is stored as IsFreshDownloadAll and decides, in SynchronizeData, whether the
    ''' source queries carry an EditDate filter.
    ''' </summary>
    Public Sub New(ByVal DownloadAll As Boolean)
        Me.IsFreshDownloadAll = DownloadAll
    End Sub

    ''' <summary>
    ''' eRscMaster is handed to every query and command; any exception ends the method early after
    ''' its text is added to that list, and rows already written stay in place, since this method
    ''' issues no rollback.
    ''' </summary>
    Public Sub SynchronizeData(ByVal pbarMaster As ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        Dim strCompanyID As String
        ' Read once and sent as AcCompanyID for every supplier and payee row.
        strCompanyID = Me.GetCompanyID
        ' Maximum is not set until the supplier rows are loaded, so during the group and term
        ' loops the bar advances against whatever Maximum it already had.
        pbarMaster.Position = 0
        ' In VB each name in a Dim ... As New list gets its own StringBuilder, so the three
        ' builders are independent.
        Dim sSqlSup, sSqlGP, sSqlTerm As New StringBuilder
        Dim sSqlPayee As New StringBuilder
        Try

            ' Full mode selects every row; incremental mode adds EditDate > @LastSycnDate#t to
            ' each query, so a row whose EditDate equals the last sync date, or is NULL, is not
            ' picked up again.
            If Me.IsFreshDownloadAll Then
                sSqlGP.AppendLine("Select * From AcCardGroup")
                sSqlTerm.AppendLine("Select * From AcTerm")
                ' Type<>'C' also drops rows whose Type is NULL, because that comparison is unknown
                ' for NULL in SQL; rows with a NULL Code are dropped as well.
                sSqlSup.AppendLine("Select Code,Name,Cfg,SupplierTermID,Currency,CardGroup,Address1,Address2,Address3,Address4,Tel1,Tel2,Fax,PostCode,Contact1,Contact2,Email,Homepage,Active,CreateBy,CreateDate,EditBy,EditDate, Type From AcCard Where Code Is Not Null And Type<>'C'")
                sSqlPayee.AppendLine("Select * From AcPayee Where Code Is Not Null")
            Else
                sSqlGP.AppendLine("Select * From AcCardGroup Where EditDate > @LastSycnDate#t")
                sSqlTerm.AppendLine("Select * From AcTerm Where EditDate > @LastSycnDate#t")
                sSqlSup.AppendLine("Select Code,Name,Cfg,SupplierTermID,Currency,CardGroup,Address1,Address2,Address3,Address4,Tel1,Tel2,Fax,PostCode,Contact1,Contact2,Email,Homepage,Active,CreateBy,CreateDate,EditBy,EditDate, Type From AcCard Where Code Is Not Null And Type<>'C' And EditDate > @LastSycnDate#t")
                sSqlPayee.AppendLine("Select * From AcPayee Where Code Is Not Null And EditDate > @LastSycnDate#t")
            End If
            ' All four commands are bound to the sync date of the Supplier type, so groups, terms
            ' and payees share one cut-off with suppliers.
            Dim scSup As New SmartSQLClientCommand(sSqlSup.ToString())
            If Me.IsFreshDownloadAll = False Then
                ' Placeholders in the SQL carry a suffix such as #t, while SetParameter is given
                ' the bare name.
                scSup.SetParameter("LastSycnDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Supplier))
            End If
            Dim scGP As New SmartSQLClientCommand(sSqlGP.ToString())
            If Me.IsFreshDownloadAll = False Then
                scGP.SetParameter("LastSycnDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Supplier))
            End If
            Dim scTerm As New SmartSQLClientCommand(sSqlTerm.ToString())
            If Me.IsFreshDownloadAll = False Then
                scTerm.SetParameter("LastSycnDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Supplier))
            End If
            Dim scPayee As New SmartSQLClientCommand(sSqlPayee.ToString())
            If Me.IsFreshDownloadAll = False Then
                scPayee.SetParameter("LastSycnDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.Supplier))
            End If

            'SUPPLIER GROUP
            Dim dtSupGroup As DataTable
            ' Each query runs only just before its own loop, after all four commands have been
            ' built.
            dtSupGroup = scGP.ExecuteDataTable(eRscMaster)
            For Each aRow As DataRow In dtSupGroup.Rows
                pbarMaster.Position += 1
                ' DoEvents lets the form repaint the bar between rows, and also lets other queued
                ' UI events run while the sync is still in progress.
                Application.DoEvents()
                ' A new command is built per row; every column goes through ToString, so a DBNull
                ' value arrives as an empty string and dates arrive as text in the current
                ' culture's format.
                Dim cmd As New SmartCommand("exec dbo.pfSycnAcSupGroup @AcSupGroupID#s, @AcSupGroupDesc#s,@CreateBy#s , @CreateDate#t, @EditBy#s, @EditDate#t")
                cmd.SetParameter("AcSupGroupID", aRow.Item("Code").ToString)
                cmd.SetParameter("AcSupGroupDesc", aRow.Item("Description").ToString)
                cmd.SetParameter("CreateBy", aRow.Item("CreateBy").ToString)
                cmd.SetParameter("CreateDate", aRow.Item("CreateDate").ToString)
                cmd.SetParameter("EditBy", aRow.Item("EditBy").ToString)
                cmd.SetParameter("EditDate", aRow.Item("EditDate").ToString)
                cmd.ExecuteNonQueryCommand(eRscMaster)
            Next

            'TERM
            Dim dtTerm As DataTable
            dtTerm = scTerm.ExecuteDataTable(eRscMaster)
            For Each aRow As DataRow In dtTerm.Rows
                pbarMaster.Position += 1
                Application.DoEvents()
                Dim cmd As New SmartCommand("exec dbo.pfSycnAcTerm @AcTermID#s, @AcTermDesc#s, @TermDays#n,@CreateBy#s , @CreateDate#t, @EditBy#s, @EditDate#t")
                cmd.SetParameter("AcTermID", aRow.Item("Code").ToString)
                cmd.SetParameter("AcTermDesc", aRow.Item("Description").ToString)
                ' Days is also sent as text, to a placeholder marked #n.
                cmd.SetParameter("TermDays", aRow.Item("Days").ToString)
                cmd.SetParameter("CreateBy", aRow.Item("CreateBy").ToString)
                cmd.SetParameter("CreateDate", aRow.Item("CreateDate").ToString)
                cmd.SetParameter("EditBy", aRow.Item("EditBy").ToString)
                cmd.SetParameter("EditDate", aRow.Item("EditDate").ToString)
                cmd.ExecuteNonQueryCommand(eRscMaster)
            Next

            'Supplier
            Dim dtSup As DataTable
            dtSup = scSup.ExecuteDataTable(eRscMaster)
            ' Set once all three earlier tables are loaded. Example: 2 groups, 3 terms and 10
            ' suppliers give Maximum 15, with Position already at 5 when the supplier loop starts.
            pbarMaster.Properties.Maximum = dtSupGroup.Rows.Count + dtTerm.Rows.Count + dtSup.Rows.Count
            ' Without an As clause the loop variable is typed Object, so aRow("Code") and the
            ' other lookups in this loop are resolved at run time.
            For Each aRow In dtSup.Rows
                pbarMaster.Position += 1
                Application.DoEvents()
                Dim cmd As New SmartCommand("exec dbo.pfSycnAcSupplier @Code#s, @Name#s, @AcCompanyID#s, @SupplierTermID#s,@Currency#s,@CardGroup#s,@Address1#s, @Address2#s, @Address3#s, @Address4#s,@Tel1#s, @Tel2#s, @Fax#s, @PostCode#s, @Contact1#s, @Contact2#s, @Email#s, @Homepage#s,@Active#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @Type#s")
                cmd.SetParameter("Code", aRow("Code").ToString())
                cmd.SetParameter("Name", aRow("Name").ToString())
                cmd.SetParameter("AcCompanyID", strCompanyID)
                cmd.SetParameter("SupplierTermID", aRow("SupplierTermID").ToString())
                ' The query selects Currency and CardGroup, but fixed values are sent instead:
                ' "MYR" here and "NA" for the group.
                cmd.SetParameter("Currency", "MYR")
                cmd.SetParameter("CardGroup", "NA")
                cmd.SetParameter("Address1", aRow("Address1").ToString())
                cmd.SetParameter("Address2", aRow("Address2").ToString())
                cmd.SetParameter("Address3", aRow("Address3").ToString())
                cmd.SetParameter("Address4", aRow("Address4").ToString())
                cmd.SetParameter("Tel1", aRow("Tel1").ToString())
                cmd.SetParameter("Tel2", aRow("Tel2").ToString())
                cmd.SetParameter("Fax", aRow("Fax").ToString())
                cmd.SetParameter("PostCode", aRow("PostCode").ToString())
                cmd.SetParameter("Contact1", aRow("Contact1").ToString())
                cmd.SetParameter("Contact2", aRow("Contact2").ToString())
                cmd.SetParameter("Email", aRow("Email").ToString())
                cmd.SetParameter("Homepage", aRow("Homepage").ToString())
                cmd.SetParameter("Active", aRow("Active").ToString())
                cmd.SetParameter("CreateBy", aRow("CreateBy").ToString())
                cmd.SetParameter("CreateDate", aRow("CreateDate").ToString())
                cmd.SetParameter("EditBy", aRow("EditBy").ToString())
                cmd.SetParameter("EditDate", aRow("EditDate").ToString())
                cmd.SetParameter("Type", aRow("Type").ToString())
                cmd.ExecuteNonQueryCommand(eRscMaster)
            Next

            'Payee
            Dim dtPayee As DataTable
            dtPayee = scPayee.ExecuteDataTable(eRscMaster)
            ' Grows the supplier-based Maximum by the payee count; continuing the example, 4
            ' payees raise it from 15 to 19, and Position ends at 19.
            pbarMaster.Properties.Maximum += dtPayee.Rows.Count
            For Each aRow As DataRow In dtPayee.Rows
                pbarMaster.Position += 1
                Application.DoEvents()
                ' Payee columns are mapped onto supplier-style parameters: Code to AcSupplierID,
                ' HandPhone to BillingContact1, with term, currency and both groups fixed.
                Dim cmd As New SmartCommand("exec dbo.pfSycnAcPayee @AcSupplierID#s, @AcSupplierName#s, @AcCompanyID#s, @AcTermID#s, @AcCurrencyID#s,@AcSupGroupID#s, @AcSupUDGroupID#s, @BillingAddress1#s, @BillingAddress2#s, @BillingAddress3#s,@BillingAddress4#s, @BillingPostalCode#s, @BillingTel1#s, @BillingTel2#s, @BillingContact1#s,@BillingFax1#s, @CreateBy#s , @CreateDate#t, @EditBy#s, @EditDate#t, @Type#s")

                cmd.SetParameter("AcSupplierID", aRow.Item("Code").ToString)
                cmd.SetParameter("AcSupplierName", aRow.Item("Name").ToString)
                cmd.SetParameter("AcCompanyID", strCompanyID)
                cmd.SetParameter("AcTermID", "CASH")
                cmd.SetParameter("AcCurrencyID", "MYR")
                cmd.SetParameter("AcSupGroupID", "NA")
                cmd.SetParameter("AcSupUDGroupID", "NA")
                cmd.SetParameter("BillingAddress1", aRow.Item("Address1").ToString)
                cmd.SetParameter("BillingAddress2", aRow.Item("Address2").ToString)
                cmd.SetParameter("BillingAddress3", aRow.Item("Address3").ToString)
                cmd.SetParameter("BillingAddress4", aRow.Item("Address4").ToString)
                cmd.SetParameter("BillingPostalCode", aRow.Item("PostCode").ToString)
                cmd.SetParameter("BillingTel1", aRow.Item("Tel1").ToString)
                cmd.SetParameter("BillingTel2", aRow.Item("Tel2").ToString)
                cmd.SetParameter("BillingContact1", aRow.Item("HandPhone").ToString)
                cmd.SetParameter("BillingFax1", aRow.Item("Fax").ToString)
                cmd.SetParameter("CreateBy", aRow.Item("CreateBy").ToString)
                cmd.SetParameter("CreateDate", aRow.Item("CreateDate").ToString)
                cmd.SetParameter("EditBy", aRow.Item("EditBy").ToString)
                cmd.SetParameter("EditDate", aRow.Item("EditDate").ToString)
                ' Every payee row is written with Type "P", whatever the source row holds.
                cmd.SetParameter("Type", "P")
                cmd.ExecuteNonQueryCommand(eRscMaster)
            Next
        Catch ex As Exception
            ' ex.ToString includes the stack trace, and no further phase runs once this is
            ' reached.
            eRscMaster.Add(ex.ToString)
        End Try
    End Sub
End Class
