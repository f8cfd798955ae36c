' Stand-in for Microsoft SQL Server written for this project: reads a T-SQL batch into tokens and
' statements. Statements need no semicolons: a statement keyword at the outer level starts the
' next one. IF [NOT] EXISTS (...), BEGIN ... END blocks, BEGIN TRAN / COMMIT / ROLLBACK, SET
' options and EXEC are told apart here; everything else is a query for TSqlTranslator.
Imports System.Collections.Generic
Imports System.Text

''' <summary>
''' Splits a T-SQL batch into tokens, then into a statement tree. ParseList loops over ParseOne,
''' which recurses for IF, ELSE and BEGIN ... END blocks. CollectCondition and CollectStatement
''' gather flat token lists that end at the next statement keyword outside parentheses. The shared
''' cursor FPosition only moves forward, and Peek returns Nothing past the end.
''' </summary>
Public Enum TSqlTokenKind
    Word
    Quoted
    Text
    Number
    Symbol
End Enum

Public Class TSqlToken
    Private FKind As TSqlTokenKind
    Private FText As String

    Public Property Kind() As TSqlTokenKind
        Get
            Return Me.FKind
        End Get
        Set(ByVal value As TSqlTokenKind)
            Me.FKind = value
        End Set
    End Property

    ''' <summary>The word or symbol, the name inside [ ] or " ", or the value of a '...' string.</summary>
    Public Property Text() As String
        Get
            Return Me.FText
        End Get
        Set(ByVal value As String)
            Me.FText = value
        End Set
    End Property

    Public Sub New(ByVal eKind As TSqlTokenKind, ByVal sText As String)
        Me.Kind = eKind
        Me.Text = sText
    End Sub

    Public Function IsWord(ByVal sWord As String) As Boolean
        Return Me.Kind = TSqlTokenKind.Word AndAlso String.Equals(Me.Text, sWord, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>A bare or bracketed name.</summary>
    Public Function IsName(ByVal sName As String) As Boolean
        Return (Me.Kind = TSqlTokenKind.Word OrElse Me.Kind = TSqlTokenKind.Quoted) AndAlso String.Equals(Me.Text, sName, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function IsSymbol(ByVal sSymbol As String) As Boolean
        Return Me.Kind = TSqlTokenKind.Symbol AndAlso Me.Text = sSymbol
    End Function
End Class

Public Enum TSqlStatementKind
    Query
    SetOption
    BeginTran
    CommitTran
    RollbackTran
    Exec
    IfElse
    Block
End Enum

Public Class TSqlStatement
    Private FKind As TSqlStatementKind
    Private FTokens As New List(Of TSqlToken)
    Private FCondition As List(Of TSqlToken)
    Private FBody As List(Of TSqlStatement)
    Private FElseBody As List(Of TSqlStatement)

    Public Property Kind() As TSqlStatementKind
        Get
            Return Me.FKind
        End Get
        Set(ByVal value As TSqlStatementKind)
            Me.FKind = value
        End Set
    End Property

    Public Property Tokens() As List(Of TSqlToken)
        Get
            Return Me.FTokens
        End Get
        Set(ByVal value As List(Of TSqlToken))
            Me.FTokens = value
        End Set
    End Property

    ''' <summary>IF: the condition's tokens.</summary>
    Public Property Condition() As List(Of TSqlToken)
        Get
            Return Me.FCondition
        End Get
        Set(ByVal value As List(Of TSqlToken))
            Me.FCondition = value
        End Set
    End Property

    ''' <summary>IF: what runs when the condition holds; BEGIN ... END: the block.</summary>
    Public Property Body() As List(Of TSqlStatement)
        Get
            Return Me.FBody
        End Get
        Set(ByVal value As List(Of TSqlStatement))
            Me.FBody = value
        End Set
    End Property

    Public Property ElseBody() As List(Of TSqlStatement)
        Get
            Return Me.FElseBody
        End Get
        Set(ByVal value As List(Of TSqlStatement))
            Me.FElseBody = value
        End Set
    End Property

    Public Sub New(ByVal eKind As TSqlStatementKind)
        Me.Kind = eKind
    End Sub
End Class

Public Class TSqlParser

    Private Shared ReadOnly FStarters As New HashSet(Of String)(New String() {"SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER", "EXEC", "EXECUTE", "SET", "BEGIN", "COMMIT", "ROLLBACK", "IF", "ELSE"})

    Private FTokens As List(Of TSqlToken)
    Private FPosition As Integer

    Private Sub New(ByVal lTokens As List(Of TSqlToken))
        Me.FTokens = lTokens
        Me.FPosition = 0
    End Sub

    Public Shared Function Parse(ByVal sSql As String) As List(Of TSqlStatement)
        Return New TSqlParser(Tokenize(sSql)).ParseList(False)
    End Function

    Public Shared Function Tokenize(ByVal sSql As String) As List(Of TSqlToken)
        Dim lTokens As New List(Of TSqlToken)
        Dim n As Integer = sSql.Length
        Dim i As Integer = 0
        While i < n
            Dim c As Char = sSql(i)
            Dim cNext As Char = If(i + 1 < n, sSql(i + 1), ControlChars.NullChar)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso cNext = "-"c Then
                While i < n AndAlso sSql(i) <> ControlChars.Lf
                    i += 1
                End While
            ElseIf c = "/"c AndAlso cNext = "*"c Then
                Dim iEnd As Integer = sSql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                If iEnd < 0 Then Throw New SqlServerError(113, "Missing end comment mark '*/'.")
                i = iEnd + 2
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso cNext = "'"c) Then
                If c <> "'"c Then i += 1
                lTokens.Add(New TSqlToken(TSqlTokenKind.Text, ReadDelimited(sSql, i, "'"c)))
            ElseIf c = "["c Then
                lTokens.Add(New TSqlToken(TSqlTokenKind.Quoted, ReadDelimited(sSql, i, "]"c)))
            ElseIf c = """"c Then
                lTokens.Add(New TSqlToken(TSqlTokenKind.Quoted, ReadDelimited(sSql, i, """"c)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(cNext)) Then
                Dim iStart As Integer = i
                While i < n AndAlso (Char.IsDigit(sSql(i)) OrElse sSql(i) = "."c)
                    i += 1
                End While
                lTokens.Add(New TSqlToken(TSqlTokenKind.Number, sSql.Substring(iStart, i - iStart)))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim iStart As Integer = i
                While i < n AndAlso (Char.IsLetterOrDigit(sSql(i)) OrElse "_@#$".IndexOf(sSql(i)) >= 0)
                    i += 1
                End While
                lTokens.Add(New TSqlToken(TSqlTokenKind.Word, sSql.Substring(iStart, i - iStart)))
            Else
                Dim sPair As String = c & cNext
                If sPair = "<>" OrElse sPair = "<=" OrElse sPair = ">=" OrElse sPair = "!=" OrElse sPair = "||" Then
                    lTokens.Add(New TSqlToken(TSqlTokenKind.Symbol, sPair))
                    i += 2
                Else
                    lTokens.Add(New TSqlToken(TSqlTokenKind.Symbol, c.ToString()))
                    i += 1
                End If
            End If
        End While
        Return lTokens
    End Function

    ''' <summary>Reads from the opening quote or bracket at i to its closing one; a doubled closing
    ''' character stands for itself. Leaves i after the closing character.</summary>
    Private Shared Function ReadDelimited(ByVal sSql As String, ByRef i As Integer, ByVal cClose As Char) As String
        Dim iStart As Integer = i
        Dim sb As New StringBuilder
        i += 1
        Do
            If i >= sSql.Length Then
                If cClose = "'"c Then Throw New SqlServerError(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
                Throw SqlServerError.Syntax(sSql.Substring(iStart))
            End If
            If sSql(i) = cClose Then
                If i + 1 < sSql.Length AndAlso sSql(i + 1) = cClose Then
                    sb.Append(cClose)
                    i += 2
                    Continue Do
                End If
                i += 1
                Return sb.ToString()
            End If
            sb.Append(sSql(i))
            i += 1
        Loop
    End Function

    Private Function Peek(ByVal iAhead As Integer) As TSqlToken
        If Me.FPosition + iAhead < Me.FTokens.Count Then Return Me.FTokens(Me.FPosition + iAhead)
        Return Nothing
    End Function

    Private Shared Function IsStarter(ByVal oToken As TSqlToken) As Boolean
        Return oToken.Kind = TSqlTokenKind.Word AndAlso FStarters.Contains(oToken.Text.ToUpperInvariant())
    End Function

    Private Function ParseList(ByVal bUntilEnd As Boolean) As List(Of TSqlStatement)
        Dim lStatements As New List(Of TSqlStatement)
        Do
            While Me.Peek(0) IsNot Nothing AndAlso Me.Peek(0).IsSymbol(";")
                Me.FPosition += 1
            End While
            If Me.Peek(0) Is Nothing Then
                If bUntilEnd Then Throw New SqlServerError(102, "Incorrect syntax near the end of the batch: BEGIN without END.")
                Exit Do
            End If
            If bUntilEnd AndAlso Me.Peek(0).IsWord("END") Then
                Me.FPosition += 1
                Exit Do
            End If
            lStatements.Add(Me.ParseOne())
        Loop
        Return lStatements
    End Function

    Private Function ParseOne() As TSqlStatement
        Dim oToken As TSqlToken = Me.Peek(0)
        Dim sKeyword As String = If(oToken.Kind = TSqlTokenKind.Word, oToken.Text.ToUpperInvariant(), "")
        Dim oStatement As TSqlStatement
        Select Case sKeyword
            Case "IF"
                Me.FPosition += 1
                oStatement = New TSqlStatement(TSqlStatementKind.IfElse)
                oStatement.Condition = Me.CollectCondition()
                If oStatement.Condition.Count = 0 OrElse Me.Peek(0) Is Nothing Then Throw SqlServerError.Syntax("IF")
                oStatement.Body = New List(Of TSqlStatement) From {Me.ParseOne()}
                If Me.Peek(0) IsNot Nothing AndAlso Me.Peek(0).IsWord("ELSE") Then
                    Me.FPosition += 1
                    If Me.Peek(0) Is Nothing Then Throw SqlServerError.Syntax("ELSE")
                    oStatement.ElseBody = New List(Of TSqlStatement) From {Me.ParseOne()}
                End If
            Case "BEGIN"
                If Me.Peek(1) IsNot Nothing AndAlso (Me.Peek(1).IsWord("TRAN") OrElse Me.Peek(1).IsWord("TRANSACTION")) Then
                    Me.FPosition += 2
                    Me.SkipTransactionName()
                    oStatement = New TSqlStatement(TSqlStatementKind.BeginTran)
                Else
                    Me.FPosition += 1
                    oStatement = New TSqlStatement(TSqlStatementKind.Block)
                    oStatement.Body = Me.ParseList(True)
                End If
            Case "COMMIT", "ROLLBACK"
                Me.FPosition += 1
                Dim oNext As TSqlToken = Me.Peek(0)
                If oNext IsNot Nothing AndAlso (oNext.IsWord("TRAN") OrElse oNext.IsWord("TRANSACTION") OrElse oNext.IsWord("WORK")) Then
                    Me.FPosition += 1
                    Me.SkipTransactionName()
                End If
                oStatement = New TSqlStatement(If(sKeyword = "COMMIT", TSqlStatementKind.CommitTran, TSqlStatementKind.RollbackTran))
            Case "SET"
                oStatement = New TSqlStatement(TSqlStatementKind.SetOption)
                oStatement.Tokens = Me.CollectStatement()
            Case "EXEC", "EXECUTE"
                oStatement = New TSqlStatement(TSqlStatementKind.Exec)
                oStatement.Tokens = Me.CollectStatement()
            Case "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER"
                oStatement = New TSqlStatement(TSqlStatementKind.Query)
                oStatement.Tokens = Me.CollectStatement()
            ' Only the keywords above start a statement. DECLARE, WHILE, PRINT, USE, WITH and
            ' other statements that SQL Server runs end here as error 102.
            Case Else
                Throw SqlServerError.Syntax(oToken.Text)
        End Select
        Return oStatement
    End Function

    Private Sub SkipTransactionName()
        Dim oNext As TSqlToken = Me.Peek(0)
        If oNext IsNot Nothing AndAlso oNext.Kind = TSqlTokenKind.Word AndAlso Not IsStarter(oNext) AndAlso Not oNext.IsWord("END") Then Me.FPosition += 1
    End Sub

    ''' <summary>An IF condition runs to the first statement keyword outside parentheses.</summary>
    Private Function CollectCondition() As List(Of TSqlToken)
        Dim lTokens As New List(Of TSqlToken)
        Dim iDepth As Integer = 0
        While Me.Peek(0) IsNot Nothing
            Dim oToken As TSqlToken = Me.Peek(0)
            If oToken.IsSymbol("(") Then
                iDepth += 1
            ElseIf oToken.IsSymbol(")") Then
                iDepth -= 1
            ElseIf iDepth = 0 AndAlso IsStarter(oToken) Then
                Exit While
            End If
            lTokens.Add(oToken)
            Me.FPosition += 1
        End While
        Return lTokens
    End Function

    ''' <summary>A statement runs to a semicolon, a block's END, or the next statement keyword
    ''' outside parentheses, except where that keyword belongs to it (INSERT ... SELECT,
    ''' UPDATE ... SET, ... UNION SELECT, ON DELETE).</summary>
    Private Function CollectStatement() As List(Of TSqlToken)
        Dim lTokens As New List(Of TSqlToken)
        Dim sFirst As String = Me.Peek(0).Text.ToUpperInvariant()
        lTokens.Add(Me.Peek(0))
        Me.FPosition += 1
        Dim iDepth As Integer = 0
        Dim iCaseDepth As Integer = 0
        While Me.Peek(0) IsNot Nothing
            Dim oToken As TSqlToken = Me.Peek(0)
            If oToken.IsSymbol("(") Then
                iDepth += 1
            ElseIf oToken.IsSymbol(")") Then
                iDepth -= 1
            ElseIf iDepth = 0 Then
                If oToken.IsSymbol(";") Then
                    Me.FPosition += 1
                    Exit While
                ElseIf oToken.IsWord("CASE") Then
                    iCaseDepth += 1
                ElseIf oToken.IsWord("END") Then
                    If iCaseDepth = 0 Then Exit While
                    iCaseDepth -= 1
                ElseIf IsStarter(oToken) AndAlso Not BelongsTo(sFirst, lTokens(lTokens.Count - 1), oToken.Text.ToUpperInvariant()) Then
                    Exit While
                End If
            End If
            lTokens.Add(oToken)
            Me.FPosition += 1
        End While
        Return lTokens
    End Function

    Private Shared Function BelongsTo(ByVal sFirst As String, ByVal oPrevious As TSqlToken, ByVal sKeyword As String) As Boolean
        Dim sPrevious As String = If(oPrevious.Kind = TSqlTokenKind.Word, oPrevious.Text.ToUpperInvariant(), "")
        Select Case sKeyword
            Case "SELECT"
                Return sFirst = "INSERT" OrElse sPrevious = "UNION" OrElse sPrevious = "ALL" OrElse sPrevious = "EXCEPT" OrElse sPrevious = "INTERSECT" OrElse sPrevious = "AS"
            Case "SET"
                Return sFirst = "UPDATE"
            Case "DELETE", "UPDATE"
                Return sPrevious = "ON"
            Case Else
                Return False
        End Select
    End Function

End Class
