Public Class SmartCommand
    Private FDtMaster As System.Data.DataTable
    Private FDtParameter As System.Data.DataTable
    Private FSQL As String
    ''' <summary>
    ''' Working copy that Replace edits in place; GenerateScript resets it to the template at the
    ''' start of every run.
    ''' </summary>
    Private FGeneratedScript As String
    ''' <summary>
    ''' StartChar and EndChar enclose a placeholder name, and the single character after EndChar is
    ''' read as the type letter.
    ''' </summary>
    Private FStartChar As Char
    Private FEndChar As Char

    Public Property DtMaster() As System.Data.DataTable
        Get
            Return FDtMaster
        End Get
        Set(ByVal value As System.Data.DataTable)
            FDtMaster = value
        End Set
    End Property

    Public Property SQL() As String
        Get
            Return FSQL
        End Get
        Set(ByVal value As String)
            FSQL = value
            ' Rows belong to the text being parsed, so any values stored for a previous SQL text
            ' are discarded here.
            DtParameter.Rows.Clear()
            ' Parsing uses the delimiters as they are at this moment; changing StartChar or
            ' EndChar later does not re-parse.
            ParseParameters(SQL, StartChar, EndChar)
        End Set
    End Property

    Private Property GeneratedScript() As String
        Get
            Return FGeneratedScript
        End Get
        Set(ByVal value As String)
            FGeneratedScript = value
        End Set
    End Property

    Public Property DtParameter() As System.Data.DataTable
        Get
            Return FDtParameter
        End Get
        Set(ByVal value As System.Data.DataTable)
            FDtParameter = value
        End Set
    End Property

    Public Property StartChar() As Char
        Get
            Return FStartChar
        End Get
        Set(ByVal value As Char)
            FStartChar = value
        End Set
    End Property

    Public Property EndChar() As Char
        Get
            Return FEndChar
        End Get
        Set(ByVal value As Char)
            FEndChar = value
        End Set
    End Property


    Public Sub New(ByVal sSql As String)
        ' The delimiters and the parameter table are set up before SQL is assigned, because the
        ' SQL setter clears the table and parses with these delimiters.
        StartChar = "@"
        EndChar = "#"
        Me.DtParameter = New System.Data.DataTable("sqlParameter")
        With Me.DtParameter
            .Columns.Add("ParameterName", GetType(String))
            ' Type holds the placeholder's type letter, and Value holds the finished SQL literal
            ' text, which stays DBNull until a SetParameter call fills it.
            .Columns.Add("Type", GetType(Char))
            .Columns.Add("Value", GetType(String))
        End With
        SQL = sSql
    End Sub

    Private Sub ParseParameters(ByVal SqlString As String, _
        ByVal startCharacter As Char, ByVal endCharacter As Char)

        Dim i As Integer, iStart As Integer, iEnd As Integer
        Dim j As Integer
        Dim iLength As Integer
        Dim cTempChar As Char
        Dim sParameterName As String = ""

        iLength = SqlString.Length
        Try
            For i = 0 To iLength - 1


                If SqlString.Substring(i, 1) = startCharacter Then
                    iStart = i
                    iEnd = -1
                    For j = i + 1 To iLength - 1
                        ' Meeting another StartChar first abandons this candidate; the outer loop
                        ' later reaches that StartChar and tries it on its own, so "@a @b#n"
                        ' yields only b.
                        If SqlString.Substring(j, 1) = startCharacter Then
                            Exit For
                        ElseIf SqlString.Substring(j, 1) = endCharacter Then
                            iEnd = j
                            cTempChar = SqlString.Substring(j + 1, 1)
                            Exit For
                        End If
                    Next

                    If iEnd <> -1 Then
                        ' The name is the text strictly between the delimiters and may be empty,
                        ' as in "@#s". A name used twice produces two rows.
                        sParameterName = SqlString.Substring(iStart + 1, iEnd - (iStart + 1))
                        SetParameterName(sParameterName, cTempChar)
                    End If

                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message(), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one row with the name and type letter and leaves Value unset, so Replace ignores the
    ''' row until a value is stored.
    ''' </summary>
    Private Sub SetParameterName(ByVal parameterName As String, ByVal parameterType As Char)

        Try
            Dim dr As System.Data.DataRow = DtParameter.NewRow
            dr.Item("ParameterName") = parameterName
            dr.Item("Type") = parameterType
            DtParameter.Rows.Add(dr)
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message(), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Replace(ByVal ParameterName As String)

        ' The name is put inside a quoted literal in the Select filter below, so a name containing
        ' a quote is skipped and its placeholder is left untouched.
        If ParameterName.Contains("'") Then
            Exit Sub
        End If

        Dim i As Integer, iStart As Integer, iEnd As Integer
        Dim j As Integer
        ' Positions are found in this unchanged snapshot but applied to GeneratedScript; they stay
        ' valid because the loop stops after the first edit.
        Dim sTemp As String = GeneratedScript
        Dim iLength As Integer
        Dim cTempChar As Char
        Dim sCurrentParameterName As String

        sCurrentParameterName = ""

        iLength = sTemp.Length

        Try
            For i = 0 To iLength - 1


                If sTemp.Substring(i, 1) = StartChar Then
                    iStart = i
                    iEnd = -1
                    For j = i + 1 To iLength - 1
                        If sTemp.Substring(j, 1) = StartChar Then
                            Exit For
                        ElseIf sTemp.Substring(j, 1) = EndChar Then
                            iEnd = j
                            cTempChar = sTemp.Substring(j + 1, 1)
                            Exit For
                        End If
                    Next

                    If iEnd <> -1 Then
                        sCurrentParameterName = sTemp.Substring(iStart + 1, iEnd - (iStart + 1))

                        ' Only rows for this name that already hold a value qualify, and dr(0) is
                        ' the first of them.
                        Dim s As String = String.Format("ParameterName='{0}' And Value Is Not Null", ParameterName)
                        Dim dr As System.Data.DataRow()
                        dr = DtParameter.Select(s)

                        If dr.Length > 0 Then

                            ' The placeholder at this position must carry the same name, otherwise
                            ' scanning moves on to the next StartChar.
                            If dr(0)("Value").ToString <> "" And dr(0)("ParameterName").ToString = sCurrentParameterName Then
                                ' For "x=@id#n" with value "5": Insert at 7 gives "x=@id#n5", then
                                ' Remove(2, 5) drops "@id#n", leaving "x=5".
                                GeneratedScript = GeneratedScript.Insert(iEnd + 2, dr(0)("Value"))
                                GeneratedScript = GeneratedScript.Remove(iStart, iEnd - iStart + 2)
                            Else
                                Continue For
                            End If
                            ' One occurrence is replaced per call, but GenerateScript calls
                            ' Replace once per row and a repeated name has one row per occurrence.
                            ' Each occurrence is therefore replaced, and all of them take the
                            ' first valued row's value.
                            Exit For
                        End If

                    End If

                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message(), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Converts text into a SQL literal by type letter and stores it on the first row found for the
    ''' name. This is the only overload that rethrows after showing the message.
    ''' </summary>
    Public Sub SetParameter(ByVal ParamName As String, ByVal ParamValue As String)
        Try
            Dim s As String = String.Format("ParameterName='{0}'", ParamName)
            Dim dr() As System.Data.DataRow
            dr = DtParameter.Select(s)
            If dr.Length > 0 Then
                ' Quotes are doubled before formatting, e.g. O'Brien becomes 'O''Brien' for type
                ' s.
                Dim sValue As String = ParamValue.Replace("'", "''")
                Select Case dr(0)("Type").ToString
                    Case "s", "S"
                        ' "value" finds the Value column because DataTable column lookup falls
                        ' back to a case-insensitive match.
                        dr(0)("value") = String.Format("'{0}'", sValue)
                    Case "n", "N"
                        ' An empty value or the text NULL (any case) gives unquoted NULL. Other
                        ' text must parse as a Decimal with invariant culture and Float style, so
                        ' "1.5e3" passes and "1,5" is rejected. Valid text is stored unquoted as
                        ' typed.
                        If sValue = String.Empty OrElse String.Equals(sValue.Trim(), "NULL", StringComparison.OrdinalIgnoreCase) Then
                            dr(0)("value") = "NULL"
                        Else
                            Dim tempNumber As Decimal
                            If Not Decimal.TryParse(sValue, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, tempNumber) Then
                                Throw New FormatException(String.Format("Parameter {0} is not a valid number", ParamName))
                            End If
                            dr(0)("value") = sValue
                        End If
                    Case "d", "D"
                        If sValue = String.Empty Then
                            dr(0)("value") = "NULL"
                        Else
                            Dim tempDate As New DateTime
                            ' Parsing follows the current culture, and the result is rewritten as
                            ' quoted yyyy-MM-dd, dropping any time part.
                            tempDate = DateTime.Parse(sValue)
                            dr(0)("value") = String.Format("'{0}'", tempDate.ToString("yyyy-MM-dd"))
                        End If

                    Case "t", "T"
                        If sValue = String.Empty Then
                            dr(0)("value") = "NULL"
                        Else
                            Dim tempDate As New DateTime
                            tempDate = DateTime.Parse(sValue)
                            ' Same as type d but keeps the time on a 24-hour clock.
                            dr(0)("value") = String.Format("'{0}'", tempDate.ToString("yyyy-MM-dd HH:mm:ss"))
                        End If

                    Case Else
                        ' An unrecognised type letter is treated like s.
                        dr(0)("value") = String.Format("'{0}'", sValue)
                End Select
            Else
                MessageBox.Show(String.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message(), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Rethrowing passes the error, including the FormatException above, on to the caller
            ' after the message box.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' For s and unrecognised letters the DateTime is written with its default current-culture
    ''' text. Errors are only shown and never reach the caller.
    ''' </summary>
    Public Sub SetParameter(ByVal ParamName As String, ByVal ParamValue As DateTime)
        Try
            Dim s As String = String.Format("ParameterName='{0}'", ParamName)
            Dim dr() As System.Data.DataRow
            dr = DtParameter.Select(s)
            If dr.Length > 0 Then

                Select Case dr(0)("Type").ToString
                    Case "s", "S"
                        dr(0)("value") = String.Format("'{0}'", ParamValue)
                    Case "n", "N"
                        dr(0)("value") = ParamValue
                    Case "d", "D"
                        dr(0)("value") = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd"))

                    Case "t", "T"
                        dr(0)("value") = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss"))

                    Case Else
                        dr(0)("value") = String.Format("'{0}'", ParamValue)
                End Select
            Else
                MessageBox.Show(String.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message(), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Integer overload: n stores the number itself, and s and unrecognised letters quote it.
    ''' </summary>
    Public Sub SetParameter(ByVal ParamName As String, ByVal ParamValue As Integer)
        Try
            Dim s As String = String.Format("ParameterName='{0}'", ParamName)
            Dim dr() As System.Data.DataRow
            dr = DtParameter.Select(s)
            If dr.Length > 0 Then

                Select Case dr(0)("Type").ToString
                    Case "s", "S"
                        dr(0)("value") = String.Format("'{0}'", ParamValue)
                    Case "n", "N"
                        dr(0)("value") = ParamValue
                    Case "d", "D"
                        dr(0)("value") = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd"))

                    Case "t", "T"
                        dr(0)("value") = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss"))

                    Case Else
                        dr(0)("value") = String.Format("'{0}'", ParamValue)
                End Select
            Else
                MessageBox.Show(String.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message(), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub


    Public Sub SetParameter(ByVal ParamName As String, ByVal ParamValue As Double)
        Try
            Dim s As String = String.Format("ParameterName='{0}'", ParamName)
            Dim dr() As System.Data.DataRow
            dr = DtParameter.Select(s)
            If dr.Length > 0 Then

                Select Case dr(0)("Type").ToString
                    Case "s", "S"
                        dr(0)("value") = String.Format("'{0}'", ParamValue)
                    Case "n", "N"
                        ' Invariant culture keeps a period as the decimal separator whatever the
                        ' machine locale, e.g. 2.5 becomes "2.5".
                        dr(0)("value") = ParamValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
                    Case "d", "D"
                        dr(0)("value") = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd"))

                    Case "t", "T"
                        dr(0)("value") = String.Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss"))

                    Case Else
                        dr(0)("value") = String.Format("'{0}'", ParamValue)
                End Select
            Else
                MessageBox.Show(String.Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message(), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Rows come from parsing SQL, not sqlstr, so only placeholders known from SQL are replaced.
    ''' Placeholders with no stored value stay in the text. The script built so far is still
    ''' returned after an exception.
    ''' </summary>
    Public Function GenerateScript(ByVal sqlstr As String) As String
        Me.GeneratedScript = sqlstr
        Dim dr As DataRow
        Try

            For Each dr In Me.DtParameter.Rows
                Me.Replace(dr.Item("ParameterName"))
            Next
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message(), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Me.GeneratedScript
    End Function

    ''' <summary>
    ''' The connection adds its own failures to eRsc; the value is 0 when an exception is caught
    ''' here, since iReturnValue keeps its default.
    ''' </summary>
    Public Function ExecuteNonQueryCommand(ByRef eRsc As SmartAccErrMsgList) As Integer
        Dim iReturnValue As Integer

        Try
            iReturnValue = SmartConnectionLib.Instance().DBExecuteSQL(GenerateScript(SQL), eRsc)
        Catch ex As Exception
            eRsc.Add("ExecuteNonQueryCommand Exception with message: " + ex.Message())
        End Try

        Return iReturnValue

    End Function

    ''' <summary>
    ''' Nothing is returned only when an exception escapes to this level; DBGetTableFromSQL catches
    ''' its own errors and returns a table.
    ''' </summary>
    Public Function ExecuteDataTable(ByRef eRsc As SmartAccErrMsgList) As System.Data.DataTable
        Dim dtTemp As System.Data.DataTable = Nothing

        Try

            dtTemp = SmartConnectionLib.Instance().DBGetTableFromSQL("result", GenerateScript(SQL), eRsc)


        Catch ex As Exception
            eRsc.Add("ExecuteDataTable Exception with message: " + ex.Message())
        End Try

        Return dtTemp
    End Function
End Class
