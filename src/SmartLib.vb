' Shared helpers for a DevExpress WinForms client. They open forms by type name, either as MDI
' children or as modal dialogs, and set the window state of every MDI child of a parent. They also
' copy and caption DataTable columns, detect pending DataSet edits and work out the first and last
' day of a month. No state is kept between calls, and each method works only on the objects passed
' in. Forms built from a name are created by reflection from the executing assembly.
Imports System
Imports System.Windows.Forms
Imports System.Reflection
Imports RemObjects.SDK
Imports RemObjects.DataAbstract
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports SmartAccLibrary
Imports System.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb

Public Class SmartLib

    ''' <summary>
    ''' Setting MdiParent before Show makes the form open inside the parent's client area instead of
    ''' as a top-level window. The parent must be an MDI container, or assigning MdiParent throws.
    ''' </summary>
    Public Shared Sub CallMDI(ByVal fParentForm As XtraForm, ByVal fChildForm As XtraForm)
        fChildForm.MdiParent = fParentForm
        fChildForm.Show()
    End Sub

    Public Shared Sub CallMDI(ByVal fParentForm As XtraForm, ByVal strFormName As String)
        'call from a menu. Dynamically creates a new form
        Try
            Dim objAssembly As [Assembly] = [Assembly].GetExecutingAssembly()
            ' The name must be the namespace-qualified type name, matched case-insensitively. An
            ' unknown name yields Nothing, so the next line raises NullReferenceException and the
            ' first handler reports it. A type that is not an XtraForm fails the cast and lands in
            ' the general handler.
            Dim fChild As XtraForm = DirectCast(objAssembly.CreateInstance(strFormName, True), XtraForm)
            fChild.MdiParent = fParentForm
            fChild.Show()
        Catch Ex As NullReferenceException
            MessageBox.Show("Invalid Form name.", "Form not found")
        Catch Ex2 As System.Exception
            MessageBox.Show(Ex2.ToString())
        End Try
    End Sub

    Public Shared Sub CloseAllMDI(ByVal fParentForm As XtraForm)
        Dim itm As XtraForm
        ' Each MDI child is typed as XtraForm here, so a child of any other form type fails the
        ' cast inside the loop. The same holds for the minimize, maximize and restore loops below.
        For Each itm In fParentForm.MdiChildren
            itm.Close()
        Next
    End Sub

    Public Shared Sub MinimizeAllMDI(ByVal fParentForm As XtraForm)
        Dim itm As XtraForm
        For Each itm In fParentForm.MdiChildren
            itm.WindowState = FormWindowState.Minimized
        Next
    End Sub

    Public Shared Sub MaximizeAllMDI(ByVal fParentForm As XtraForm)
        Dim itm As XtraForm
        For Each itm In fParentForm.MdiChildren
            itm.WindowState = FormWindowState.Maximized
        Next
    End Sub

    Public Shared Sub RestoreAllMDI(ByVal fParentForm As XtraForm)
        Dim itm As XtraForm
        For Each itm In fParentForm.MdiChildren
            itm.WindowState = FormWindowState.Normal
        Next
    End Sub

    Public Shared Sub CallFormAsDialog(ByVal strFormName As String)

        Try
            Dim objAssembly As [Assembly] = [Assembly].GetExecutingAssembly()
            Dim fChild As XtraForm = DirectCast(objAssembly.CreateInstance(strFormName, True), XtraForm)
            ' A form shown modally is hidden, not disposed, when the user closes it, so it is
            ' disposed here once ShowDialog returns.
            fChild.ShowDialog()
            fChild.Dispose()
        Catch Ex As NullReferenceException
            MessageBox.Show("Invalid Form name.", "Form not found")
        Catch Ex2 As System.Exception
            MessageBox.Show(Ex2.ToString())
        End Try

    End Sub


    Public Shared Sub DBMakeDataTableCaptionAsColumn(ByRef dt As System.Data.DataTable)
        For Each dc As DataColumn In dt.Columns
            ' Any caption set earlier is overwritten with the raw column name.
            dt.Columns(dc.ColumnName).Caption = dc.ColumnName
        Next
    End Sub

    Public Shared Sub DBMakeGridViewCaptionAsColumnName(ByRef gv As DevExpress.XtraGrid.Views.Grid.GridView, ByRef dt As System.Data.DataTable)
        For Each dc As DataColumn In dt.Columns
            ' The grid column is looked up by each table column's name, so every table column is
            ' expected to have a grid column with the same name.
            gv.Columns(dc.ColumnName).Caption = dc.ColumnName
        Next
    End Sub

    Public Shared Sub DBCopyDataTableToDataTableWithColumnExists(ByVal dtSource As DataTable, ByVal dtDestination As DataTable)
        Dim drSource, drDestination As DataRow
        Dim dcSourceColumn As DataColumn

        ' clear the table
        dtDestination.Rows.Clear()

        ' Only columns present in both tables are copied, matched by name. For example, a source
        ' with A, B and C copied into a destination with A, C and D copies A and C and leaves D at
        ' its default. Each new row is added with RowState Added, whatever its state was in the
        ' source.
        For Each drSource In dtSource.Rows
            With dtDestination
                drDestination = .NewRow

                ' update fields with existing columns only
                For Each dcSourceColumn In dtSource.Columns
                    If .Columns.Contains(dcSourceColumn.ColumnName) Then
                        drDestination(dcSourceColumn.ColumnName) = drSource(dcSourceColumn.ColumnName)
                    End If
                Next

                .Rows.Add(drDestination)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Maps the enum to a one-letter code. Any value outside the four members falls back to "R",
    ''' the same code as Report.
    ''' </summary>
    Public Shared Function GetSystemObjectType(ByVal enumSystemObjectType As SystemObjectType) As String
        Select Case enumSystemObjectType
            Case SystemObjectType.Screen
                GetSystemObjectType = "S"
            Case SystemObjectType.Process
                GetSystemObjectType = "P"
            Case SystemObjectType.Enquiry
                GetSystemObjectType = "Q"
            Case SystemObjectType.Report
                GetSystemObjectType = "R"
            Case Else
                GetSystemObjectType = "R"
        End Select
    End Function

    ''' <summary>
    ''' Both bounds are fixed dates at midnight, created fresh on each call.
    ''' </summary>
    Public Shared Function SmartMaxDate() As DateTime
        Return New DateTime(3000, 1, 1)
    End Function

    Public Shared Function SmartMinDate() As DateTime
        Return New DateTime(1899, 1, 1)
    End Function

    Public Shared Sub OpenURL(ByVal URL As String)
        Process.Start(URL)
    End Sub

    Public Shared Function HasChanges(ByVal dataSet As DataSet) As Boolean
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Purpose   : check whether the data has changed
        ' Called BY : form temporary data load services
        ' Calls     : none
        ' Input     : dataSet           changed dataset to check
        ' Output    : dataSet is changed or not
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim iRow, iCol, iTbl As Integer
        ' A missing DataSet counts as unchanged.
        If dataSet Is Nothing Then
            Return False
        End If

        With dataSet
            For iTbl = 0 To .Tables.Count - 1
                With .Tables(iTbl)
                    For iRow = 0 To .Rows.Count - 1
                        For iCol = 0 To .Columns.Count - 1

                            ' Added and Deleted rows are reported before any value is compared.
                            ' This keeps the Original-version read below away from added rows,
                            ' which have no original version, and the Current-version read away
                            ' from deleted rows, which have no current version. The check sits
                            ' inside the column loop, so rows of a table with no columns are never
                            ' examined.
                            If .Rows(iRow).RowState = DataRowState.Added OrElse .Rows(iRow).RowState = DataRowState.Deleted Then
                                Return True
                            End If

                            ' The remaining rows are compared field by field with Object.Equals. A
                            ' value edited and then set back, such as 5 changed to 7 and back to
                            ' 5, counts as unchanged even though the row state is Modified.
                            If Not .Rows(iRow).Item(iCol, DataRowVersion.Original).Equals _
                               (.Rows(iRow).Item(iCol, DataRowVersion.Current)) Then
                                Return True
                            End If
                        Next
                    Next
                End With
            Next
        End With

        Return False
    End Function

    Public Enum SystemObjectType
        Screen = 1
        Process = 2
        Enquiry = 3
        Report = 4
    End Enum

    Public Shared Function ConvertBooleanToYN(ByVal bValue As Boolean) As String
        If bValue Then
            Return "Y"
        Else
            Return "N"
        End If
    End Function

    ''' <summary>
    ''' Steps back Day - 1 days, so the 17th goes back 16 days to the 1st, and the time of day is
    ''' kept.
    ''' </summary>
    Public Shared Function SmartBOMDate(ByVal dtDate As DateTime) As DateTime
        Dim dtTmp As DateTime

        dtTmp = dtDate
        dtTmp = dtTmp.AddDays(-(dtTmp.Day - 1))

        SmartBOMDate = dtTmp
    End Function

    Public Shared Function SmartEOMDate(ByVal dtDate As DateTime) As DateTime
        ' From the 1st, adding one month and then subtracting that date's Day, which is 1, lands
        ' on the last day of the original month. In a leap year, February gives the 1st of
        ' February, then the 1st of March, then the 29th of February. Unlike SmartBOMDate, the
        ' result is always at midnight.
        Dim dtPlaceHolder As DateTime = New DateTime(dtDate.Year, dtDate.Month, 1)
        dtPlaceHolder = dtPlaceHolder.AddMonths(1)
        dtPlaceHolder = dtPlaceHolder.AddDays(-(dtPlaceHolder.Day))

        SmartEOMDate = dtPlaceHolder
    End Function

End Class 'SmartLib
