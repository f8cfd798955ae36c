' Stand-in for Microsoft SQL Server written for this project: one database, kept in one SQLite
' file. It runs a T-SQL batch statement by statement on SQLite, and its stored procedures are rows
' of the StandInProcedure table: name, parameter names in order, and a SQLite body whose
' statements (separated by ;) use those names; the rows of the body's last SELECT are the result.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Linq
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' Runs T-SQL batches on one SQLite file, and departs from SQL Server in several ways. Batches on
''' one database run one at a time under a lock, where SQL Server runs them concurrently. Any error
''' ends the whole batch and rolls back an open transaction, where SQL Server, for many errors, ends
''' only the failing statement and goes on. A transaction cannot span batches.
''' </summary>
Public Class SqlDatabase

    Private FName As String
    Private FHost As SqlServerHost
    Private FConnection As SqliteConnection
    Private FLock As New Object
    Private FTranCount As Integer

    Public Property Name() As String
        Get
            Return Me.FName
        End Get
        Set(ByVal value As String)
            Me.FName = value
        End Set
    End Property

    Public Sub New(ByVal sName As String, ByVal sFile As String, ByVal oHost As SqlServerHost)
        Me.Name = sName
        Me.FHost = oHost
        Me.FConnection = New SqliteConnection("Data Source=" & sFile)
        Me.FConnection.Open()
        Me.RunSqlite("CREATE TABLE IF NOT EXISTS StandInProcedure (ProcedureName nvarchar(128) NOT NULL PRIMARY KEY COLLATE NOCASE, ParameterNames nvarchar(4000) NOT NULL, Body nvarchar(4000) NOT NULL)", Nothing)
    End Sub

    Public Sub Close()
        Me.FConnection.Close()
    End Sub

    ''' <summary>Runs a seed script: batches separated by GO lines, where a batch
    ''' "CREATE PROCEDURE name @a, @b AS body" stores a procedure and any other batch runs as T-SQL.</summary>
    Public Sub RunSeed(ByVal sScript As String)
        For Each sBatch As String In Regex.Split(sScript, "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            Dim oMatch As Match = Regex.Match(sBatch, "^(\s*--[^\n]*\n)*\s*CREATE\s+PROCEDURE\s+(?<name>\S+)(?<params>.*?)\bAS\b(?<body>.*)$", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            If oMatch.Success Then
                Dim lNames As New List(Of String)
                For Each sParameter As String In oMatch.Groups("params").Value.Split(","c)
                    If sParameter.Trim() <> "" Then lNames.Add(sParameter.Trim())
                Next
                Dim dValues As New Dictionary(Of String, Object)
                dValues("@Name") = oMatch.Groups("name").Value
                dValues("@Params") = String.Join(",", lNames)
                dValues("@Body") = oMatch.Groups("body").Value.Trim()
                Me.RunSqlite("INSERT OR REPLACE INTO StandInProcedure (ProcedureName, ParameterNames, Body) VALUES (@Name, @Params, @Body)", dValues)
            ElseIf sBatch.Trim() <> "" Then
                Me.ExecuteBatch(sBatch, False, New List(Of SqlResult))
            End If
        Next
    End Sub

    ''' <summary>Runs a T-SQL batch. Its results are added to lResults; a failure throws
    ''' SqlServerError after the results before it, and rolls back an open transaction.
    ''' Batches on one database run one at a time.</summary>
    Public Sub ExecuteBatch(ByVal sSql As String, ByRef bNoCount As Boolean, ByVal lResults As List(Of SqlResult))
        SyncLock Me.FLock
            ' The count restarts at zero for every batch, and a transaction still open at the end
            ' of the batch is rolled back as error 266. SQL Server lets a transaction stay open
            ' across batches.
            Me.FTranCount = 0
            Try
                Me.RunStatements(TSqlParser.Parse(sSql), bNoCount, lResults)
                If Me.FTranCount > 0 Then
                    Throw New SqlServerError(266, "The stand-in needs BEGIN TRAN and its COMMIT in one batch; the open transaction was rolled back.")
                End If
            Catch ex As Exception
                If Me.FTranCount > 0 Then
                    Me.FTranCount = 0
                    Try
                        Me.RunSqlite("ROLLBACK", Nothing)
                    Catch
                        ' SQLite may have ended the transaction itself.
                    End Try
                End If
                If TypeOf ex Is SqlServerError Then Throw
                Throw ToServerError(ex)
            End Try
        End SyncLock
    End Sub

    ''' <summary>SQLite's message in SQL Server's words where the project may meet it.</summary>
    Private Shared Function ToServerError(ByVal ex As Exception) As SqlServerError
        Dim sMessage As String = ex.Message.Trim()
        If TypeOf ex Is SqliteException Then sMessage = sMessage.Split(ControlChars.Lf).Last().Trim()
        ' Only a few SQLite messages are mapped, and their texts are shorter than SQL Server's.
        ' 2627 names no constraint and no key value, and any UNIQUE failure becomes 2627, where a
        ' unique index in SQL Server gives 2601. Every other message comes out as error 50000.
        Dim oMatch As Match = Regex.Match(sMessage, "^no such table: (?:\w+\.)?(.+)$")
        If oMatch.Success Then Return New SqlServerError(208, "Invalid object name '" & oMatch.Groups(1).Value & "'.")
        oMatch = Regex.Match(sMessage, "^no such column: (.+)$")
        If oMatch.Success Then Return New SqlServerError(207, "Invalid column name '" & oMatch.Groups(1).Value & "'.")
        oMatch = Regex.Match(sMessage, "^UNIQUE constraint failed: (\w+)\.")
        If oMatch.Success Then Return New SqlServerError(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo." & oMatch.Groups(1).Value & "'.")
        oMatch = Regex.Match(sMessage, "^NOT NULL constraint failed: (\w+)\.(\w+)")
        If oMatch.Success Then Return New SqlServerError(515, "Cannot insert the value NULL into column '" & oMatch.Groups(2).Value & "', table '" & oMatch.Groups(1).Value & "'; column does not allow nulls.")
        Return New SqlServerError(50000, sMessage)
    End Function

    Private Sub RunStatements(ByVal lStatements As List(Of TSqlStatement), ByRef bNoCount As Boolean, ByVal lResults As List(Of SqlResult))
        For Each oStatement As TSqlStatement In lStatements
            Select Case oStatement.Kind
                Case TSqlStatementKind.Query
                    Dim oResult As SqlResult = Me.RunSqlite(TSqlTranslator.Translate(oStatement.Tokens, Me.FHost.DatabaseNames()), Nothing)
                    Dim sFirst As String = oStatement.Tokens(0).Text.ToUpperInvariant()
                    If oResult.Columns IsNot Nothing OrElse sFirst = "INSERT" OrElse sFirst = "UPDATE" OrElse sFirst = "DELETE" Then
                        oResult.HasCount = Not bNoCount
                        lResults.Add(oResult)
                    End If
                Case TSqlStatementKind.SetOption
                    Dim lTokens As List(Of TSqlToken) = oStatement.Tokens
                    If lTokens.Count <> 3 OrElse lTokens(1).Kind <> TSqlTokenKind.Word OrElse Not (lTokens(2).IsWord("ON") OrElse lTokens(2).IsWord("OFF")) Then
                        Throw New SqlServerError(102, "The stand-in supports only SET <option> ON|OFF.")
                    End If
                    ' Any other option passes the check with ON or OFF and is then ignored, where
                    ' SQL Server applies it. Any SET form other than ON or OFF is rejected here.
                    If lTokens(1).IsWord("NOCOUNT") Then bNoCount = lTokens(2).IsWord("ON")
                Case TSqlStatementKind.BeginTran
                    If Me.FTranCount = 0 Then Me.RunSqlite("BEGIN", Nothing)
                    Me.FTranCount += 1
                Case TSqlStatementKind.CommitTran
                    If Me.FTranCount = 0 Then Throw New SqlServerError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                    Me.FTranCount -= 1
                    If Me.FTranCount = 0 Then Me.RunSqlite("COMMIT", Nothing)
                Case TSqlStatementKind.RollbackTran
                    If Me.FTranCount = 0 Then Throw New SqlServerError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                    Me.FTranCount = 0
                    Me.RunSqlite("ROLLBACK", Nothing)
                Case TSqlStatementKind.Exec
                    Dim oResult As SqlResult = Me.RunProcedure(oStatement.Tokens)
                    oResult.HasCount = Not bNoCount
                    lResults.Add(oResult)
                Case TSqlStatementKind.IfElse
                    Dim sCondition As String = "SELECT CASE WHEN " & TSqlTranslator.Translate(oStatement.Condition, Me.FHost.DatabaseNames()) & " THEN 1 ELSE 0 END"
                    If CInt(Me.RunSqlite(sCondition, Nothing).Rows(0)(0)) = 1 Then
                        Me.RunStatements(oStatement.Body, bNoCount, lResults)
                    ElseIf oStatement.ElseBody IsNot Nothing Then
                        Me.RunStatements(oStatement.ElseBody, bNoCount, lResults)
                    End If
                Case TSqlStatementKind.Block
                    Me.RunStatements(oStatement.Body, bNoCount, lResults)
            End Select
        Next
    End Sub

    ''' <summary>EXEC [dbo.]name [literal, ...]: binds the literals to the procedure's parameter
    ''' names in order and runs its body.</summary>
    Private Function RunProcedure(ByVal lTokens As List(Of TSqlToken)) As SqlResult
        ' Only the last part of a dotted name is kept, so the schema is ignored. Arguments can
        ' only be literals, bound in order. Unlike SQL Server, there is no @name = value form, no
        ' variables, no OUTPUT and no parameter defaults, so every parameter needs an argument.
        Dim i As Integer = 1
        Dim sName As String = Nothing
        Do
            If i >= lTokens.Count OrElse (lTokens(i).Kind <> TSqlTokenKind.Word AndAlso lTokens(i).Kind <> TSqlTokenKind.Quoted) Then
                Throw SqlServerError.Syntax(If(i < lTokens.Count, lTokens(i).Text, lTokens(0).Text))
            End If
            sName = lTokens(i).Text
            i += 1
            If i < lTokens.Count AndAlso lTokens(i).IsSymbol(".") Then
                i += 1
            Else
                Exit Do
            End If
        Loop

        Dim lArguments As New List(Of Object)
        While i < lTokens.Count
            Dim bNegative As Boolean = lTokens(i).IsSymbol("-")
            If bNegative Then i += 1
            If i >= lTokens.Count Then Throw SqlServerError.Syntax("-")
            Dim oToken As TSqlToken = lTokens(i)
            If oToken.Kind = TSqlTokenKind.Text AndAlso Not bNegative Then
                lArguments.Add(oToken.Text)
            ElseIf oToken.Kind = TSqlTokenKind.Number Then
                If oToken.Text.Contains(".") Then
                    lArguments.Add(Double.Parse(oToken.Text, CultureInfo.InvariantCulture) * If(bNegative, -1, 1))
                Else
                    lArguments.Add(Long.Parse(oToken.Text, CultureInfo.InvariantCulture) * If(bNegative, -1, 1))
                End If
            ElseIf oToken.IsWord("NULL") AndAlso Not bNegative Then
                lArguments.Add(DBNull.Value)
            ElseIf oToken.Kind = TSqlTokenKind.Word AndAlso oToken.Text.StartsWith("@") Then
                Throw New SqlServerError(137, "Must declare the scalar variable """ & oToken.Text & """.")
            Else
                Throw SqlServerError.Syntax(oToken.Text)
            End If
            i += 1
            If i < lTokens.Count Then
                If Not lTokens(i).IsSymbol(",") Then Throw SqlServerError.Syntax(lTokens(i).Text)
                i += 1
                If i >= lTokens.Count Then Throw SqlServerError.Syntax(",")
            End If
        End While

        Dim dName As New Dictionary(Of String, Object)
        dName("@Name") = sName
        Dim oProcedure As SqlResult = Me.RunSqlite("SELECT ProcedureName, ParameterNames, Body FROM StandInProcedure WHERE ProcedureName = @Name", dName)
        If oProcedure.Rows.Count = 0 Then Throw New SqlServerError(2812, "Could not find stored procedure '" & sName & "'.")
        Dim aNames As String() = CStr(oProcedure.Rows(0)(1)).Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
        If lArguments.Count > aNames.Length Then Throw New SqlServerError(8144, "Procedure or function " & sName & " has too many arguments specified.")
        If lArguments.Count < aNames.Length Then Throw New SqlServerError(201, "Procedure or function '" & sName & "' expects parameter '" & aNames(lArguments.Count) & "', which was not supplied.")

        Dim oLast As SqlResult = Nothing
        Dim lAffected As Long = 0
        For Each sStatement As String In SplitStatements(CStr(oProcedure.Rows(0)(2)))
            Dim dValues As New Dictionary(Of String, Object)
            For k As Integer = 0 To aNames.Length - 1
                If Regex.IsMatch(sStatement, Regex.Escape(aNames(k)) & "(?![\w@#$])") Then dValues(aNames(k)) = lArguments(k)
            Next
            Dim oResult As SqlResult = Me.RunSqlite(sStatement, dValues)
            If oResult.Columns IsNot Nothing Then
                oLast = oResult
            Else
                lAffected += oResult.RowCount
            End If
        Next
        ' Only the last result set of the body comes back, where SQL Server returns every SELECT a
        ' procedure runs.
        If oLast IsNot Nothing Then Return oLast
        Dim oCount As New SqlResult
        oCount.RowCount = lAffected
        Return oCount
    End Function

    ''' <summary>A procedure body's statements: split at semicolons outside quotes.</summary>
    Private Shared Function SplitStatements(ByVal sBody As String) As List(Of String)
        Dim lStatements As New List(Of String)
        Dim sb As New StringBuilder
        Dim cQuote As Char = ControlChars.NullChar
        For Each c As Char In sBody
            If cQuote <> ControlChars.NullChar Then
                If c = cQuote Then cQuote = ControlChars.NullChar
            ElseIf c = "'"c OrElse c = """"c Then
                cQuote = c
            ElseIf c = ";"c Then
                If sb.ToString().Trim() <> "" Then lStatements.Add(sb.ToString().Trim())
                sb.Clear()
                Continue For
            End If
            sb.Append(c)
        Next
        If sb.ToString().Trim() <> "" Then lStatements.Add(sb.ToString().Trim())
        Return lStatements
    End Function

    ''' <summary>Runs one SQLite statement; a result set is read whole, with each column's type
    ''' worked out by SqlColumn.Describe.</summary>
    Private Function RunSqlite(ByVal sSql As String, ByVal dValues As Dictionary(Of String, Object)) As SqlResult
        Using oCommand As New SqliteCommand(sSql, Me.FConnection)
            If dValues IsNot Nothing Then
                For Each oPair As KeyValuePair(Of String, Object) In dValues
                    oCommand.Parameters.AddWithValue(oPair.Key, oPair.Value)
                Next
            End If
            Using oReader As SqliteDataReader = oCommand.ExecuteReader()
                Dim oResult As New SqlResult
                If oReader.FieldCount = 0 Then
                    oResult.RowCount = oReader.RecordsAffected
                    Return oResult
                End If
                Dim aNames(oReader.FieldCount - 1) As String
                Dim aTypes(oReader.FieldCount - 1) As String
                For i As Integer = 0 To oReader.FieldCount - 1
                    aNames(i) = oReader.GetName(i)
                    aTypes(i) = oReader.GetDataTypeName(i)
                Next
                While oReader.Read()
                    Dim aRow(oReader.FieldCount - 1) As Object
                    For i As Integer = 0 To oReader.FieldCount - 1
                        Try
                            aRow(i) = oReader.GetValue(i)
                        Catch ex As FormatException
                            ' A stored text that Mono.Data.Sqlite cannot read as the declared type.
                            aRow(i) = oReader.GetString(i)
                        End Try
                    Next
                    oResult.Rows.Add(aRow)
                End While
                oResult.Columns = New List(Of SqlColumn)
                For i As Integer = 0 To oReader.FieldCount - 1
                    oResult.Columns.Add(SqlColumn.Describe(aNames(i), aTypes(i), oResult.Rows, i))
                Next
                oResult.RowCount = oResult.Rows.Count
                Return oResult
            End Using
        End Using
    End Function

End Class
