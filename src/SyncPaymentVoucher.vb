''' <summary>
''' Copies payment vouchers from the server into the client database. SynchronizeData reads voucher
''' masters (AcSPM) and their detail lines (AcSPD) created after the last PaymentVoucher sync date.
''' It picks only 'I.B.G' and 'T.T.' payments that have a payee or card. For each master it builds
''' one T-SQL script: one master procedure call, plus one detail procedure call per matching line,
''' all in a single transaction, which then runs through SmartCommand. Progress goes to the caller's
''' progress bar and errors to the caller's list.
''' </summary>
Public Class SyncPaymentVoucher
    Inherits SmartSync

    ''' <summary>
    ''' Only stores the flag in the inherited IsFreshDownloadAll property.
    ''' </summary>
    Sub New(ByVal DownloadAll As Boolean)

        Me.IsFreshDownloadAll = DownloadAll

    End Sub
    ''' <summary>
    ''' Reports problems through eRscMaster instead of a return value; an exception anywhere ends
    ''' the run and its message is added to that list.
    ''' </summary>
    Sub SynchronizeData(ByVal pbarMaster As DevExpress.XtraEditors.ProgressBarControl, ByRef eRscMaster As SmartAccErrMsgList)
        pbarMaster.Position = 0
        Try
            Dim dtServerDataM As DataTable
            Dim dtServerDataD As DataTable

            Dim cmdSelectServerDataM As New SmartSQLClientCommand("" &
                                               "SELECT DocumentNo,Counter,CardID,DocumentDate,Remark,PaidAmount,AppliedAmount,CreateBy,CreateDate,EditBy,EditDate,Type, PayeeID " &
                                               "FROM AcSPM " &
                                               "WHERE (PayType='I.B.G' OR PayType='T.T.') AND CreateDate>@LastSyncDate#t AND ((Type = 'O' AND (ISNULL(PayeeID, '') <>'' OR ISNULL(CardID,'') <> '')) OR (TYPE='S' AND ISNULL(CardID, '') <> ''))")
            cmdSelectServerDataM.SetParameter("LastSyncDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.PaymentVoucher))
            dtServerDataM = cmdSelectServerDataM.ExecuteDataTable(eRscMaster)

            ' Detail lines are joined to AcSPM and filtered with the same conditions as the master
            ' query, so they cover the same set of vouchers.
            Dim cmdSelectServerDataD As New SmartSQLClientCommand("" &
                                              "SELECT a.DocumentNo,a.ItemNo,a.Counter,a.MatchDocument,a.MatchDate,a.AppliedAmount,a.CreateBy,a.CreateDate,a.EditBy,a.EditDate, a.Account, a.Department, a.Notes, ISNULL(a.fLocalGSTAmt, 0) AS fLocalGSTAmt, a.IsGstTaxExc " &
                                              "FROM AcSPD a JOIN AcSPM b ON a.DocumentNo=b.DocumentNo " &
                                              "WHERE (b.PayType='I.B.G' OR b.PayType='T.T.') AND b.CreateDate>@LastSyncDate#t AND ((b.Type = 'O' AND (ISNULL(b.PayeeID, '') <> '' OR ISNULL(b.CardID,'') <> '')) OR (b.Type='S' AND ISNULL(b.CardID, '') <> ''))")
            cmdSelectServerDataD.SetParameter("LastSyncDate", Me.GetLastSyncDateByType(SmartSyncControl.AcClientSocketSyncIDEnum.PaymentVoucher))
            dtServerDataD = cmdSelectServerDataD.ExecuteDataTable(eRscMaster)

            ' One progress step per master, however many detail lines it has.
            pbarMaster.Properties.Maximum = dtServerDataM.Rows.Count

            ' Writes happen only if neither read, nor anything the caller recorded earlier, left
            ' an entry in the list.
            If eRscMaster.Count = 0 Then


                For Each Row As DataRow In dtServerDataM.Rows
                    pbarMaster.Position = pbarMaster.Position + 1
                    ' Lets the form repaint the progress bar while this loop keeps the UI thread
                    ' busy.
                    Application.DoEvents()

                    Dim sb As New Text.StringBuilder

                    sb.AppendLine("SET NOCOUNT ON")
                    ' With XACT_ABORT on, a runtime error inside the script rolls back the whole
                    ' transaction, so a voucher's master and detail rows are written together or
                    ' not at all.
                    sb.AppendLine("SET XACT_ABORT ON")
                    sb.AppendLine("BEGIN TRAN")

                    'Master
                    Dim cmdServerDataM As New SmartCommand("exec dbo.pfSycnAcPaymentVoucherM @AcCompanyID#s, @DocumentNo#s, @CardID#s, @DocumentDate#t, @Remark#s, @LocalPaidAmount#n, @LocalAppliedAmount#n,@CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t")
                    cmdServerDataM.SetParameter("AcCompanyID", Me.GetCompanyID())
                    cmdServerDataM.SetParameter("DocumentNo", Row.Item("DocumentNo").ToString)
                    ' Supplier payments ('S') use CardID. Other payments use CardID and fall back
                    ' to PayeeID when CardID is empty; for example, CardID '' with PayeeID 'P01'
                    ' sends 'P01'. The master query ensures one of them is non-empty.
                    If Row("Type") = "S" Then
                        cmdServerDataM.SetParameter("CardID", Row.Item("CardID").ToString)
                    Else
                        If String.IsNullOrEmpty(Row.Item("CardID").ToString()) Then
                            cmdServerDataM.SetParameter("CardID", Row.Item("PayeeID").ToString)
                        Else
                            cmdServerDataM.SetParameter("CardID", Row.Item("CardID").ToString)
                        End If
                    End If
                    cmdServerDataM.SetParameter("DocumentDate", Row.Item("DocumentDate").ToString)
                    cmdServerDataM.SetParameter("Remark", Row.Item("Remark").ToString)
                    cmdServerDataM.SetParameter("LocalPaidAmount", Row.Item("PaidAmount"))
                    cmdServerDataM.SetParameter("LocalAppliedAmount", Row.Item("AppliedAmount"))
                    cmdServerDataM.SetParameter("CreateBy", Row.Item("CreateBy").ToString)
                    cmdServerDataM.SetParameter("CreateDate", Row.Item("CreateDate").ToString)
                    cmdServerDataM.SetParameter("EditBy", Row.Item("EditBy").ToString)
                    cmdServerDataM.SetParameter("EditDate", Row.Item("EditDate").ToString)
                    ' Rendered to script text rather than executed, so the master call runs inside
                    ' the transaction built in sb.
                    sb.AppendLine(cmdServerDataM.GenerateScript(cmdServerDataM.SQL))

                    Dim _foundrows() As DataRow
                    ' Single quotes in the document number are doubled so the filter expression
                    ' stays valid; for example, AB'1 becomes 'AB''1'.
                    _foundrows = dtServerDataD.Select("DocumentNo='" & Row.Item("DocumentNo").ToString.Replace("'", "''") & "'")

                    'Detail
                    For i As Integer = 0 To _foundrows.Length - 1

                        Dim RowD As DataRow = _foundrows(i)
                        Dim cmdServerDataD As New SmartCommand("exec dbo.pfSycnAcPaymentVoucherD @AcCompanyID#s, @AcPaymentVoucherMID#s, @CreateBy#s, @CreateDate#t, @EditBy#s, @EditDate#t, @InvoiceDocumentNumber#s, @InvoiceDocumentDate#t, @AppliedAmount#n, @ItemNo#n, @InvoiceRemark#s, @LocalGSTAmount#n, @IsGSTExclusive#s")

                        cmdServerDataD.SetParameter("AcCompanyID", Me.GetCompanyID())

                        cmdServerDataD.SetParameter("AcPaymentVoucherMID", RowD.Item("DocumentNo").ToString)
                        cmdServerDataD.SetParameter("CreateBy", RowD.Item("CreateBy").ToString)
                        cmdServerDataD.SetParameter("CreateDate", RowD.Item("CreateDate").ToString)
                        cmdServerDataD.SetParameter("EditBy", RowD.Item("EditBy").ToString)
                        cmdServerDataD.SetParameter("EditDate", RowD.Item("EditDate").ToString)

                        ' Supplier lines get their matched invoice number and date and a fixed
                        ' remark. For other payments the number is blank, the date is the master's
                        ' CreateDate, and the remark combines account and notes; for example,
                        ' Account 4000 and Notes Rent give "Account No: 4000 - Rent".
                        If Row("Type") = "S" Then
                            cmdServerDataD.SetParameter("InvoiceDocumentNumber", RowD.Item("MatchDocument").ToString)
                        Else
                            cmdServerDataD.SetParameter("InvoiceDocumentNumber", String.Empty)
                        End If

                        If Row("Type") = "S" Then
                            cmdServerDataD.SetParameter("InvoiceDocumentDate", RowD.Item("MatchDate").ToString)
                        Else
                            cmdServerDataD.SetParameter("InvoiceDocumentDate", Row.Item("CreateDate").ToString)
                        End If

                        cmdServerDataD.SetParameter("AppliedAmount", RowD.Item("AppliedAmount"))
                        cmdServerDataD.SetParameter("ItemNo", RowD.Item("ItemNo").ToString)
                        If Row("Type") = "S" Then
                            cmdServerDataD.SetParameter("InvoiceRemark", "Supplier Payment")
                        Else
                            cmdServerDataD.SetParameter("InvoiceRemark", "Account No: " + RowD.Item("Account").ToString + " - " + RowD.Item("Notes").ToString)
                        End If
                        ' The detail query has already turned a NULL fLocalGSTAmt into 0.
                        cmdServerDataD.SetParameter("LocalGSTAmount", RowD.Item("fLocalGSTAmt"))
                        cmdServerDataD.SetParameter("IsGSTExclusive", RowD.Item("IsGstTaxExc"))

                        sb.AppendLine(cmdServerDataD.GenerateScript(cmdServerDataD.SQL))

                    Next
                    ' A master with no detail lines still gets a script holding only its master
                    ' call.
                    sb.AppendLine("COMMIT")

                    Dim cmdExecScript As New SmartCommand(sb.ToString)
                    cmdExecScript.ExecuteNonQueryCommand(eRscMaster)

                Next Row
            End If
        Catch ex As Exception
            ' Vouchers committed before the exception stay written; only the message is kept.
            eRscMaster.Add(ex.Message)
        End Try

    End Sub

End Class
