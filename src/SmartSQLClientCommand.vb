''' <summary>
''' SmartCommand's @Name#type parameter handling, run on the SmartBizSQL database through the
''' shared SmartSQLClient.Instance connection instead of the i-Bank server.
''' </summary>
Public Class SmartSQLClientCommand
    Inherits SmartCommand

    Public Sub New(ByVal sSql As String)
        MyBase.New(sSql)
    End Sub

    ''' <summary>
    ''' This method Shadows rather than Overrides, so a caller holding the object as SmartCommand
    ''' gets SmartCommand's version. This overload passes a fresh list, so any error text is
    ''' dropped.
    ''' </summary>
    Public Shadows Function ExecuteNonQueryCommand() As Integer
        Return Me.ExecuteNonQueryCommand(New SmartAccErrMsgList)
    End Function

    Public Shadows Function ExecuteNonQueryCommand(ByRef eRsc As SmartAccErrMsgList) As Integer
        Dim iReturnValue As Integer

        Try
            ' GenerateScript(SQL) builds the SQL to run. Using disposes only the command; the
            ' shared connection is left as it was.
            Using cmd As New System.Data.SqlClient.SqlCommand(GenerateScript(SQL), SmartSQLClient.Instance().SmartSQLClientConnection)
                iReturnValue = cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            eRsc.Add("ExecuteNonQueryCommand Exception with message: " + ex.Message())
        End Try

        ' After an exception, iReturnValue is still 0 and the message is in eRsc.
        Return iReturnValue
    End Function

    Public Shadows Function ExecuteDataTable(ByRef eRsc As SmartAccErrMsgList) As System.Data.DataTable
        Dim dtTemp As System.Data.DataTable = Nothing

        Try
            dtTemp = SmartSQLClient.Instance().ExecuteDataTable(GenerateScript(SQL))
        Catch ex As Exception
            eRsc.Add("ExecuteDataTable Exception with message: " + ex.Message())
        End Try

        ' Returns Nothing when the query failed.
        Return dtTemp
    End Function
End Class
