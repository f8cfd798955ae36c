' Stand-in for Microsoft SQL Server written for this project: turns one T-SQL query statement into
' SQLite. It knows what the project sends: WITH (NOLOCK) and the bare NOLOCK alias, ISNULL,
' GetDate(), DateAdd(yyyy, n, date), N'...', [names], dbo., + between strings, dbo.sysobjects with
' object_id and OBJECTPROPERTY(id, 'IsUserTable'), sys.databases, and CREATE TABLE with T-SQL
' types (text columns compare without case), CLUSTERED and ON [PRIMARY].
Imports System.Collections.Generic
Imports System.Linq

''' <summary>
''' Walks a token range once, left to right, and joins the SQLite words with single spaces.
''' TranslateRange recurses for function arguments and char lengths, and FindClose and
''' SplitArguments give it the token ranges. Any other word, such as TOP or LEN, passes through
''' unchanged, so SQLite may reject what SQL Server runs.
''' </summary>
Public Class TSqlTranslator

    ''' <summary>GetDate(): local time as SQL Server's datetime text, which sorts like the stored dates.</summary>
    Public Const NowExpression As String = "strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime')"

    Private Shared ReadOnly FTypeNames As New HashSet(Of String)(New String() {"nvarchar", "varchar", "nchar", "char", "ntext", "text", "int", "bigint", "smallint", "tinyint", "bit", "float", "real", "decimal", "numeric", "money", "smallmoney", "datetime", "smalldatetime", "date", "uniqueidentifier"}, StringComparer.OrdinalIgnoreCase)

    ''' <summary>Words that end an operand chain when deciding whether + joins strings.</summary>
    Private Shared ReadOnly FChainStops As New HashSet(Of String)(New String() {"SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "THEN", "ELSE", "WHEN", "CASE", "END", "ON", "SET", "VALUES", "IS", "LIKE", "IN", "BETWEEN", "ORDER", "GROUP", "BY", "HAVING", "JOIN", "UNION", "INTO", "DISTINCT", "TOP", "EXISTS", "WITH"}, StringComparer.OrdinalIgnoreCase)

    Private FTokens As List(Of TSqlToken)
    Private FDatabaseNames As List(Of String)
    Private FIsCreateTable As Boolean

    Private Sub New(ByVal lTokens As List(Of TSqlToken), ByVal lDatabaseNames As List(Of String))
        Me.FTokens = lTokens
        Me.FDatabaseNames = lDatabaseNames
        Me.FIsCreateTable = lTokens.Count > 1 AndAlso lTokens(0).IsWord("CREATE") AndAlso lTokens(1).IsWord("TABLE")
    End Sub

    Public Shared Function Translate(ByVal lTokens As List(Of TSqlToken), ByVal lDatabaseNames As List(Of String)) As String
        Return New TSqlTranslator(lTokens, lDatabaseNames).TranslateRange(0, lTokens.Count)
    End Function

    Public Shared Function QuoteName(ByVal sName As String) As String
        Return """" & sName.Replace("""", """""") & """"
    End Function

    Public Shared Function QuoteText(ByVal sText As String) As String
        Return "'" & sText.Replace("'", "''") & "'"
    End Function

    Private Function TokenAt(ByVal i As Integer, ByVal iEnd As Integer) As TSqlToken
        If i < iEnd Then Return Me.FTokens(i)
        Return Nothing
    End Function

    ''' <summary>Translates tokens iStart to iEnd - 1.</summary>
    Private Function TranslateRange(ByVal iStart As Integer, ByVal iEnd As Integer) As String
        Dim lOut As New List(Of String)
        Dim i As Integer = iStart
        While i < iEnd
            Dim oToken As TSqlToken = Me.FTokens(i)
            Dim oNext As TSqlToken = Me.TokenAt(i + 1, iEnd)
            Dim oAfter As TSqlToken = Me.TokenAt(i + 2, iEnd)
            Dim sUpper As String = oToken.Text.ToUpperInvariant()

            If (oToken.Kind = TSqlTokenKind.Word OrElse oToken.Kind = TSqlTokenKind.Quoted) AndAlso sUpper = "DBO" AndAlso oNext IsNot Nothing AndAlso oNext.IsSymbol(".") Then
                i += 2
                Continue While
            End If
            If oToken.IsName("sysobjects") Then
                ' The real sysobjects also lists procedures, constraints and more, with columns
                ' such as xtype. This one gives only tables and views, with just id (SQLite's
                ' rowid) and name.
                lOut.Add("(SELECT rowid AS id, name FROM sqlite_master WHERE type IN ('table', 'view')) AS sysobjects")
                i += 1
                Continue While
            End If

            If Me.IsColumnType(i) Then
                ' CREATE TABLE column type: bare, and text compares without case as in SQL Server.
                lOut.Add(oToken.Text)
                i += 1
                If sUpper.Contains("CHAR") OrElse sUpper.Contains("TEXT") Then
                    If oNext IsNot Nothing AndAlso oNext.IsSymbol("(") Then
                        Dim iClose As Integer = Me.FindClose(i, iEnd)
                        lOut.Add(Me.TranslateRange(i, iClose + 1))
                        i = iClose + 1
                    End If
                    ' NOCASE folds only ASCII letters, unlike SQL Server's case-insensitive
                    ' collations. SQLite does not enforce the length kept above, so a too-long
                    ' value is stored rather than refused.
                    lOut.Add("COLLATE NOCASE")
                End If
                Continue While
            End If

            Select Case oToken.Kind
                Case TSqlTokenKind.Word
                    If sUpper = "NOLOCK" Then
                        i += 1
                    ElseIf sUpper = "WITH" AndAlso oNext IsNot Nothing AndAlso oNext.IsSymbol("(") AndAlso oAfter IsNot Nothing AndAlso oAfter.IsWord("NOLOCK") Then
                        i += 4
                    ElseIf sUpper = "ISNULL" Then
                        lOut.Add("IFNULL")
                        i += 1
                    ElseIf sUpper = "GETDATE" AndAlso oNext IsNot Nothing AndAlso oNext.IsSymbol("(") AndAlso oAfter IsNot Nothing AndAlso oAfter.IsSymbol(")") Then
                        lOut.Add(NowExpression)
                        i += 3
                    ElseIf (sUpper = "DATEADD" OrElse sUpper = "OBJECT_ID" OrElse sUpper = "OBJECTPROPERTY") AndAlso oNext IsNot Nothing AndAlso oNext.IsSymbol("(") Then
                        Dim iClose As Integer = Me.FindClose(i + 1, iEnd)
                        lOut.Add(Me.TranslateFunction(sUpper, Me.SplitArguments(i + 1, iClose)))
                        i = iClose + 1
                    ElseIf sUpper = "SYS" AndAlso oNext IsNot Nothing AndAlso oNext.IsSymbol(".") AndAlso oAfter IsNot Nothing AndAlso oAfter.IsName("databases") Then
                        ' This gives only a name column; the real sys.databases has database_id
                        ' and many more.
                        lOut.Add("(" & String.Join(" UNION ALL ", Me.FDatabaseNames.Select(Function(s) "SELECT " & QuoteText(s) & " AS name")) & ") AS databases")
                        i += 3
                    ElseIf Me.FIsCreateTable AndAlso (sUpper = "CLUSTERED" OrElse sUpper = "NONCLUSTERED") Then
                        i += 1
                    ElseIf Me.FIsCreateTable AndAlso (sUpper = "ON" OrElse sUpper = "TEXTIMAGE_ON") AndAlso oNext IsNot Nothing AndAlso oNext.IsName("PRIMARY") Then
                        i += 2
                    Else
                        lOut.Add(oToken.Text)
                        i += 1
                    End If
                Case TSqlTokenKind.Quoted
                    lOut.Add(QuoteName(oToken.Text))
                    i += 1
                Case TSqlTokenKind.Text
                    lOut.Add(QuoteText(oToken.Text))
                    i += 1
                Case TSqlTokenKind.Symbol
                    If oToken.IsSymbol("(") AndAlso oNext IsNot Nothing AndAlso oNext.IsWord("NOLOCK") AndAlso oAfter IsNot Nothing AndAlso oAfter.IsSymbol(")") Then
                        i += 3
                    ElseIf oToken.IsSymbol("+") AndAlso Me.IsStringChain(i, iStart, iEnd) Then
                        lOut.Add("||")
                        i += 1
                    Else
                        lOut.Add(oToken.Text)
                        i += 1
                    End If
                Case Else
                    lOut.Add(oToken.Text)
                    i += 1
            End Select
        End While
        Return String.Join(" ", lOut)
    End Function

    Private Function TranslateFunction(ByVal sName As String, ByVal lArguments As List(Of Integer())) As String
        Select Case sName
            Case "DATEADD"
                If lArguments.Count <> 3 Then Throw New SqlServerError(174, "The dateadd function requires 3 argument(s).")
                Dim oUnit As TSqlToken = Me.FTokens(lArguments(0)(0))
                If lArguments(0)(1) - lArguments(0)(0) <> 1 OrElse Not (oUnit.IsWord("yyyy") OrElse oUnit.IsWord("yy") OrElse oUnit.IsWord("year")) Then
                    Throw New SqlServerError(155, "The stand-in's DATEADD knows only the year unit (yyyy), not '" & oUnit.Text & "'.")
                End If
                Return "strftime('%Y-%m-%d %H:%M:%f', " & Me.TranslateRange(lArguments(2)(0), lArguments(2)(1)) & ", (" & Me.TranslateRange(lArguments(1)(0), lArguments(1)(1)) & ") || ' years')"
            Case "OBJECT_ID"
                ' SQL Server also accepts a variable, an expression or the optional object type
                ' argument, but this stub refuses them.
                If lArguments.Count <> 1 OrElse lArguments(0)(1) - lArguments(0)(0) <> 1 OrElse Me.FTokens(lArguments(0)(0)).Kind <> TSqlTokenKind.Text Then
                    Throw New SqlServerError(102, "The stand-in's object_id takes one string, such as N'[dbo].[Table]'.")
                End If
                Dim oName As TSqlToken = Me.FTokens(lArguments(0)(0))
                ' The last part of [dbo].[Name], without its brackets.
                Dim sName2 As String = oName.Text.Split("."c).Last().Trim("["c, "]"c, """"c)
                Return "(SELECT rowid FROM sqlite_master WHERE type IN ('table', 'view') AND name = " & QuoteText(sName2) & " COLLATE NOCASE)"
            Case Else
                ' OBJECTPROPERTY(id, 'IsUserTable')
                Dim oProperty As TSqlToken = If(lArguments.Count = 2, Me.FTokens(lArguments(1)(0)), Nothing)
                If oProperty Is Nothing OrElse oProperty.Kind <> TSqlTokenKind.Text OrElse Not String.Equals(oProperty.Text, "IsUserTable", StringComparison.OrdinalIgnoreCase) Then
                    Throw New SqlServerError(102, "The stand-in's OBJECTPROPERTY knows only 'IsUserTable'.")
                End If
                ' A missing id gives 0 here, where SQL Server gives NULL.
                Return "(SELECT count(*) FROM sqlite_master WHERE type = 'table' AND rowid = (" & Me.TranslateRange(lArguments(0)(0), lArguments(0)(1)) & "))"
        End Select
    End Function

    ''' <summary>In CREATE TABLE, a type name right after a column name that follows "(" or ",".</summary>
    Private Function IsColumnType(ByVal i As Integer) As Boolean
        If Not Me.FIsCreateTable OrElse i < 2 OrElse Not FTypeNames.Contains(Me.FTokens(i).Text) Then Return False
        Dim oToken As TSqlToken = Me.FTokens(i)
        Dim oName As TSqlToken = Me.FTokens(i - 1)
        Dim oBefore As TSqlToken = Me.FTokens(i - 2)
        Return (oToken.Kind = TSqlTokenKind.Word OrElse oToken.Kind = TSqlTokenKind.Quoted) AndAlso
               (oName.Kind = TSqlTokenKind.Word OrElse oName.Kind = TSqlTokenKind.Quoted) AndAlso
               (oBefore.IsSymbol("(") OrElse oBefore.IsSymbol(","))
    End Function

    ''' <summary>The index of the ")" that closes the "(" at iOpen.</summary>
    Private Function FindClose(ByVal iOpen As Integer, ByVal iEnd As Integer) As Integer
        Dim iDepth As Integer = 0
        For i As Integer = iOpen To iEnd - 1
            If Me.FTokens(i).IsSymbol("(") Then
                iDepth += 1
            ElseIf Me.FTokens(i).IsSymbol(")") Then
                iDepth -= 1
                If iDepth = 0 Then Return i
            End If
        Next
        Throw SqlServerError.Syntax("(")
    End Function

    ''' <summary>The arguments between iOpen and iClose as {start, end} token ranges.</summary>
    Private Function SplitArguments(ByVal iOpen As Integer, ByVal iClose As Integer) As List(Of Integer())
        Dim lArguments As New List(Of Integer())
        Dim iDepth As Integer = 0
        Dim iStart As Integer = iOpen + 1
        For i As Integer = iOpen + 1 To iClose - 1
            If Me.FTokens(i).IsSymbol("(") Then
                iDepth += 1
            ElseIf Me.FTokens(i).IsSymbol(")") Then
                iDepth -= 1
            ElseIf iDepth = 0 AndAlso Me.FTokens(i).IsSymbol(",") Then
                lArguments.Add(New Integer() {iStart, i})
                iStart = i + 1
            End If
        Next
        If iStart < iClose OrElse lArguments.Count > 0 Then lArguments.Add(New Integer() {iStart, iClose})
        For Each aRange As Integer() In lArguments
            If aRange(1) <= aRange(0) Then Throw SqlServerError.Syntax(",")
        Next
        Return lArguments
    End Function

    ''' <summary>True when the operand chain around the + at iPlus holds a string literal, so that
    ''' the + joins strings (SQLite's ||) rather than adding numbers.</summary>
    Private Function IsStringChain(ByVal iPlus As Integer, ByVal iStart As Integer, ByVal iEnd As Integer) As Boolean
        For Each iStep As Integer In New Integer() {-1, 1}
            Dim iDepth As Integer = 0
            Dim j As Integer = iPlus + iStep
            While j >= iStart AndAlso j < iEnd
                Dim oToken As TSqlToken = Me.FTokens(j)
                Dim bOpens As Boolean = If(iStep > 0, oToken.IsSymbol("("), oToken.IsSymbol(")"))
                Dim bCloses As Boolean = If(iStep > 0, oToken.IsSymbol(")"), oToken.IsSymbol("("))
                If bOpens Then
                    iDepth += 1
                ElseIf bCloses Then
                    If iDepth = 0 Then Exit While
                    iDepth -= 1
                ElseIf iDepth = 0 Then
                    ' Only a literal makes + join strings here. Two text columns added without one
                    ' stay a SQLite addition, where SQL Server would join them.
                    If oToken.Kind = TSqlTokenKind.Text Then Return True
                    If oToken.Kind = TSqlTokenKind.Symbol AndAlso Not (oToken.Text = "+" OrElse oToken.Text = ".") Then Exit While
                    If oToken.Kind = TSqlTokenKind.Word AndAlso FChainStops.Contains(oToken.Text) Then Exit While
                End If
                j += iStep
            End While
        Next
        Return False
    End Function

End Class
