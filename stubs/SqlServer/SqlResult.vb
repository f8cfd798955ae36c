' Stand-in for Microsoft SQL Server written for this project: one result of a batch (a result set
' or a row count) and its columns, with the SQL Server type each column is sent as.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' Gives each result column one of a short list of SQL Server types, so several declared types are
''' sent as another. char, varchar, text and uniqueidentifier go as nvarchar, smallint and tinyint
''' as int, and money as decimal. date, time, datetime2 and datetimeoffset all go as datetime.
''' </summary>
Public Enum SqlColumnKind
    NVarChar
    Int
    BigInt
    Float
    [Decimal]
    DateTime
    Bit
End Enum

Public Class SqlColumn
    Private Shared ReadOnly FDateText As New Regex("^\d{4}-\d{2}-\d{2}( \d{2}:\d{2}(:\d{2}(\.\d+)?)?)?$")

    Private FName As String
    Private FKind As SqlColumnKind
    Private FPrecision As Byte = 18
    Private FScale As Byte = 0
    Private FIsMax As Boolean

    Public Property Name() As String
        Get
            Return Me.FName
        End Get
        Set(ByVal value As String)
            Me.FName = value
        End Set
    End Property

    Public Property Kind() As SqlColumnKind
        Get
            Return Me.FKind
        End Get
        Set(ByVal value As SqlColumnKind)
            Me.FKind = value
        End Set
    End Property

    Public Property Precision() As Byte
        Get
            Return Me.FPrecision
        End Get
        Set(ByVal value As Byte)
            Me.FPrecision = value
        End Set
    End Property

    Public Property Scale() As Byte
        Get
            Return Me.FScale
        End Get
        Set(ByVal value As Byte)
            Me.FScale = value
        End Set
    End Property

    ''' <summary>nvarchar(max): a value is longer than nvarchar(4000) holds.</summary>
    Public Property IsMax() As Boolean
        Get
            Return Me.FIsMax
        End Get
        Set(ByVal value As Boolean)
            Me.FIsMax = value
        End Set
    End Property

    ''' <summary>Picks the column's type from its declared SQLite column type (the T-SQL type it was
    ''' created with) or, for an expression, from its values; then converts the column's values in
    ''' lRows to the .NET type that type is sent from.</summary>
    Public Shared Function Describe(ByVal sName As String, ByVal sDeclared As String, ByVal lRows As List(Of Object()), ByVal iIndex As Integer) As SqlColumn
        Dim oColumn As New SqlColumn
        oColumn.Name = sName
        Dim sType As String = If(sDeclared, "").ToLowerInvariant()
        If sType.Contains("char") OrElse sType.Contains("text") OrElse sType.Contains("uniqueidentifier") Then
            oColumn.Kind = SqlColumnKind.NVarChar
        ElseIf sType.Contains("bigint") Then
            oColumn.Kind = SqlColumnKind.BigInt
        ElseIf sType.Contains("int") Then
            oColumn.Kind = SqlColumnKind.Int
        ElseIf sType.Contains("bit") Then
            oColumn.Kind = SqlColumnKind.Bit
        ElseIf sType.Contains("float") OrElse sType.Contains("real") OrElse sType.Contains("double") Then
            oColumn.Kind = SqlColumnKind.Float
        ElseIf sType.Contains("money") Then
            oColumn.Kind = SqlColumnKind.Decimal
            oColumn.Precision = CByte(If(sType.Contains("smallmoney"), 10, 19))
            oColumn.Scale = 4
        ElseIf sType.Contains("decimal") OrElse sType.Contains("numeric") Then
            oColumn.Kind = SqlColumnKind.Decimal
            Dim oMatch As Match = Regex.Match(sType, "\(\s*(\d+)\s*(,\s*(\d+)\s*)?\)")
            If oMatch.Success Then
                oColumn.Precision = Byte.Parse(oMatch.Groups(1).Value)
                If oMatch.Groups(3).Success Then oColumn.Scale = Byte.Parse(oMatch.Groups(3).Value)
            End If
        ElseIf sType.Contains("date") OrElse sType.Contains("time") Then
            oColumn.Kind = SqlColumnKind.DateTime
        Else
            ' For a column with no declared type, the kind is read from the values, where SQL
            ' Server takes it from the expression. If no value is non-null, the column is
            ' nvarchar.
            oColumn.Kind = InferKind(lRows, iIndex)
        End If

        For Each aRow As Object() In lRows
            aRow(iIndex) = oColumn.Convert(aRow(iIndex))
            ' A column becomes nvarchar(max) only when a value is longer than 4000 characters, not
            ' from its declared type as in SQL Server.
            If oColumn.Kind = SqlColumnKind.NVarChar AndAlso aRow(iIndex) IsNot DBNull.Value AndAlso CStr(aRow(iIndex)).Length > 4000 Then oColumn.IsMax = True
        Next
        Return oColumn
    End Function

    Private Shared Function InferKind(ByVal lRows As List(Of Object()), ByVal iIndex As Integer) As SqlColumnKind
        Dim bAny As Boolean = False
        Dim bAllInteger As Boolean = True
        Dim bAllInt32 As Boolean = True
        Dim bAllNumber As Boolean = True
        Dim bAllDate As Boolean = True
        Dim bAllBoolean As Boolean = True
        For Each aRow As Object() In lRows
            Dim oValue As Object = aRow(iIndex)
            If oValue Is DBNull.Value Then Continue For
            bAny = True
            Dim bInteger As Boolean = TypeOf oValue Is Long OrElse TypeOf oValue Is Integer
            bAllInteger = bAllInteger AndAlso bInteger
            bAllInt32 = bAllInt32 AndAlso bInteger AndAlso System.Convert.ToInt64(oValue) >= Integer.MinValue AndAlso System.Convert.ToInt64(oValue) <= Integer.MaxValue
            bAllNumber = bAllNumber AndAlso (bInteger OrElse TypeOf oValue Is Double OrElse TypeOf oValue Is Decimal)
            bAllDate = bAllDate AndAlso (TypeOf oValue Is Date OrElse (TypeOf oValue Is String AndAlso FDateText.IsMatch(CStr(oValue))))
            bAllBoolean = bAllBoolean AndAlso TypeOf oValue Is Boolean
        Next
        If Not bAny Then Return SqlColumnKind.NVarChar
        If bAllInt32 Then Return SqlColumnKind.Int
        If bAllInteger Then Return SqlColumnKind.BigInt
        If bAllNumber Then Return SqlColumnKind.Float
        If bAllDate Then Return SqlColumnKind.DateTime
        If bAllBoolean Then Return SqlColumnKind.Bit
        Return SqlColumnKind.NVarChar
    End Function

    ''' <summary>The value as String, Integer, Long, Double, Decimal, Date or Boolean, or DBNull.</summary>
    Public Function Convert(ByVal oValue As Object) As Object
        If oValue Is Nothing OrElse oValue Is DBNull.Value Then Return DBNull.Value
        Dim oCulture As CultureInfo = CultureInfo.InvariantCulture
        Try
            Select Case Me.Kind
                Case SqlColumnKind.NVarChar
                    If TypeOf oValue Is Date Then Return CDate(oValue).ToString("yyyy-MM-dd HH:mm:ss.fff", oCulture)
                    If TypeOf oValue Is Double Then Return CDbl(oValue).ToString("R", oCulture)
                    Return System.Convert.ToString(oValue, oCulture)
                Case SqlColumnKind.Int
                    Return System.Convert.ToInt32(oValue, oCulture)
                Case SqlColumnKind.BigInt
                    Return System.Convert.ToInt64(oValue, oCulture)
                Case SqlColumnKind.Float
                    Return System.Convert.ToDouble(oValue, oCulture)
                Case SqlColumnKind.Decimal
                    Return Math.Round(System.Convert.ToDecimal(oValue, oCulture), Me.Scale, MidpointRounding.AwayFromZero)
                Case SqlColumnKind.DateTime
                    If TypeOf oValue Is Date Then Return oValue
                    Return Date.Parse(CStr(oValue), oCulture)
                Case Else
                    If TypeOf oValue Is Boolean Then Return oValue
                    Return System.Convert.ToDouble(oValue, oCulture) <> 0
            End Select
        Catch ex As Exception
            Throw New SqlServerError(245, "Conversion failed when converting the value '" & System.Convert.ToString(oValue, oCulture) & "' of column '" & Me.Name & "' to data type " & Me.Kind.ToString().ToLowerInvariant() & ".")
        End Try
    End Function
End Class

Public Class SqlResult
    Private FColumns As List(Of SqlColumn)
    Private FRows As New List(Of Object())
    Private FRowCount As Long
    Private FHasCount As Boolean

    ''' <summary>The result set's columns, or Nothing when the statement gave no result set.</summary>
    Public Property Columns() As List(Of SqlColumn)
        Get
            Return Me.FColumns
        End Get
        Set(ByVal value As List(Of SqlColumn))
            Me.FColumns = value
        End Set
    End Property

    Public Property Rows() As List(Of Object())
        Get
            Return Me.FRows
        End Get
        Set(ByVal value As List(Of Object()))
            Me.FRows = value
        End Set
    End Property

    ''' <summary>Rows affected (INSERT, UPDATE, DELETE) or returned (SELECT).</summary>
    Public Property RowCount() As Long
        Get
            Return Me.FRowCount
        End Get
        Set(ByVal value As Long)
            Me.FRowCount = value
        End Set
    End Property

    ''' <summary>Whether DONE reports the count: not under SET NOCOUNT ON.</summary>
    Public Property HasCount() As Boolean
        Get
            Return Me.FHasCount
        End Get
        Set(ByVal value As Boolean)
            Me.FHasCount = value
        End Set
    End Property
End Class
