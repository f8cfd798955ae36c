' Stand-in for Microsoft SQL Server written for this project: builds the tokens of a TDS 7.4
' response (LOGINACK, ENVCHANGE, COLMETADATA, ROW, DONE, ERROR) into one message.
Imports System.IO
Imports System.Text

Public Class TdsWriter

    Public Const DoneFinal As Integer = &H0
    Public Const DoneMore As Integer = &H1
    Public Const DoneError As Integer = &H2
    Public Const DoneCount As Integer = &H10
    Public Const DoneAttention As Integer = &H20

    ''' <summary>SQL_Latin1_General_CP1_CI_AS: LCID 1033, ignore case/kana/width, sort id 52.</summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private FStream As New MemoryStream
    Private FWriter As BinaryWriter

    Public Sub New()
        Me.FWriter = New BinaryWriter(Me.FStream)
    End Sub

    Public Function ToArray() As Byte()
        Me.FWriter.Flush()
        Return Me.FStream.ToArray()
    End Function

    Public Sub WriteByte(ByVal iValue As Integer)
        Me.FWriter.Write(CByte(iValue))
    End Sub

    Public Sub WriteUInt16(ByVal iValue As Integer)
        Me.FWriter.Write(CUShort(iValue))
    End Sub

    Public Sub WriteInt32(ByVal iValue As Integer)
        Me.FWriter.Write(iValue)
    End Sub

    Public Sub WriteUInt32(ByVal iValue As UInteger)
        Me.FWriter.Write(iValue)
    End Sub

    Public Sub WriteInt64(ByVal lValue As Long)
        Me.FWriter.Write(lValue)
    End Sub

    Public Sub WriteBytes(ByVal aBytes As Byte())
        Me.FWriter.Write(aBytes)
    End Sub

    ''' <summary>B_VARCHAR: a character count byte and UCS-2 text.</summary>
    Public Sub WriteBVarChar(ByVal sText As String)
        Me.WriteByte(sText.Length)
        Me.WriteBytes(Encoding.Unicode.GetBytes(sText))
    End Sub

    ''' <summary>US_VARCHAR: a character count USHORT and UCS-2 text.</summary>
    Public Sub WriteUsVarChar(ByVal sText As String)
        Me.WriteUInt16(sText.Length)
        Me.WriteBytes(Encoding.Unicode.GetBytes(sText))
    End Sub

    ''' <summary>A token whose body is preceded by its USHORT length.</summary>
    Private Sub WriteLengthToken(ByVal iToken As Integer, ByVal oBody As TdsWriter)
        Dim aBody As Byte() = oBody.ToArray()
        Me.WriteByte(iToken)
        Me.WriteUInt16(aBody.Length)
        Me.WriteBytes(aBody)
    End Sub

    Public Sub WriteEnvChange(ByVal iType As Integer, ByVal sNew As String, ByVal sOld As String)
        Dim oBody As New TdsWriter
        oBody.WriteByte(iType)
        oBody.WriteBVarChar(sNew)
        oBody.WriteBVarChar(sOld)
        Me.WriteLengthToken(&HE3, oBody)
    End Sub

    Public Sub WriteEnvChangeBytes(ByVal iType As Integer, ByVal aNew As Byte(), ByVal aOld As Byte())
        Dim oBody As New TdsWriter
        oBody.WriteByte(iType)
        oBody.WriteByte(aNew.Length)
        oBody.WriteBytes(aNew)
        oBody.WriteByte(aOld.Length)
        oBody.WriteBytes(aOld)
        Me.WriteLengthToken(&HE3, oBody)
    End Sub

    ''' <summary>LOGINACK: SQL language interface, TDS 7.4, "Microsoft SQL Server" 12.0.2000.</summary>
    Public Sub WriteLoginAck()
        Dim oBody As New TdsWriter
        oBody.WriteByte(1)
        ' The TDS version is fixed at 7.4, whatever version the client's LOGIN7 asked for, whereas
        ' SQL Server answers with the version it agrees on with the client.
        oBody.WriteBytes(New Byte() {&H74, &H0, &H0, &H4})
        oBody.WriteBVarChar("Microsoft SQL Server")
        oBody.WriteBytes(New Byte() {12, 0, &H7, &HD0})
        Me.WriteLengthToken(&HAD, oBody)
    End Sub

    Public Sub WriteDone(ByVal iStatus As Integer, ByVal iCurrentCommand As Integer, ByVal lCount As Long)
        Me.WriteByte(&HFD)
        Me.WriteUInt16(iStatus)
        Me.WriteUInt16(iCurrentCommand)
        Me.WriteInt64(lCount)
    End Sub

    Public Sub WriteError(ByVal oError As SqlServerError)
        Dim oBody As New TdsWriter
        oBody.WriteInt32(oError.Number)
        ' Every error is sent with state 1, line number 1 and no procedure name. SQL Server sends
        ' the error's own state and the line of the batch that failed.
        oBody.WriteByte(1)
        oBody.WriteByte(oError.Severity)
        oBody.WriteUsVarChar(oError.Message)
        oBody.WriteBVarChar(Environment.MachineName)
        oBody.WriteBVarChar("")
        oBody.WriteInt32(1)
        Me.WriteLengthToken(&HAA, oBody)
    End Sub

    ''' <summary>A result set (COLMETADATA and ROWs) or a count, then its DONE.</summary>
    Public Sub WriteResult(ByVal oResult As SqlResult, ByVal bMore As Boolean)
        Dim iStatus As Integer = If(bMore, DoneMore, DoneFinal) Or If(oResult.HasCount, DoneCount, 0)
        If oResult.Columns Is Nothing Then
            Me.WriteDone(iStatus, 0, oResult.RowCount)
            Return
        End If
        Me.WriteByte(&H81)
        Me.WriteUInt16(oResult.Columns.Count)
        For Each oColumn As SqlColumn In oResult.Columns
            ' Every column is sent with user type 0 and flagged nullable, whereas SQL Server sends
            ' each column's real nullability.
            Me.WriteUInt32(0)
            Me.WriteUInt16(&H1)
            Me.WriteTypeInfo(oColumn)
            Me.WriteBVarChar(oColumn.Name)
        Next
        For Each aRow As Object() In oResult.Rows
            Me.WriteByte(&HD1)
            For i As Integer = 0 To oResult.Columns.Count - 1
                Me.WriteValue(oResult.Columns(i), aRow(i))
            Next
        Next
        Me.WriteDone(iStatus, &HC1, oResult.Rows.Count)
    End Sub

    Private Sub WriteTypeInfo(ByVal oColumn As SqlColumn)
        Select Case oColumn.Kind
            Case SqlColumnKind.NVarChar
                Me.WriteByte(&HE7)
                ' An NVARCHAR column that is not MAX always reports 8000 bytes, whereas SQL Server
                ' reports twice the declared character length.
                Me.WriteUInt16(If(oColumn.IsMax, &HFFFF, 8000))
                Me.WriteBytes(Collation)
            Case SqlColumnKind.Int
                Me.WriteByte(&H26)
                Me.WriteByte(4)
            Case SqlColumnKind.BigInt
                Me.WriteByte(&H26)
                Me.WriteByte(8)
            Case SqlColumnKind.Float
                Me.WriteByte(&H6D)
                Me.WriteByte(8)
            Case SqlColumnKind.Decimal
                Me.WriteByte(&H6A)
                ' DECIMAL columns and values always use the 17-byte form. SQL Server uses 5, 9, 13
                ' or 17 bytes according to the precision.
                Me.WriteByte(17)
                Me.WriteByte(oColumn.Precision)
                Me.WriteByte(oColumn.Scale)
            Case SqlColumnKind.DateTime
                Me.WriteByte(&H6F)
                Me.WriteByte(8)
            Case Else
                Me.WriteByte(&H68)
                Me.WriteByte(1)
        End Select
    End Sub

    ''' <summary>One value in the column's type; oValue is already converted by SqlColumn.</summary>
    Private Sub WriteValue(ByVal oColumn As SqlColumn, ByVal oValue As Object)
        Dim bNull As Boolean = oValue Is DBNull.Value
        Select Case oColumn.Kind
            Case SqlColumnKind.NVarChar
                If oColumn.IsMax Then
                    ' PLP: total length, chunks, and a zero-length terminator.
                    If bNull Then
                        Me.WriteInt64(-1)
                    Else
                        Dim aText As Byte() = Encoding.Unicode.GetBytes(CStr(oValue))
                        Me.WriteInt64(aText.Length)
                        If aText.Length > 0 Then
                            Me.WriteUInt32(CUInt(aText.Length))
                            Me.WriteBytes(aText)
                        End If
                        Me.WriteUInt32(0)
                    End If
                ElseIf bNull Then
                    Me.WriteUInt16(&HFFFF)
                Else
                    Dim aText As Byte() = Encoding.Unicode.GetBytes(CStr(oValue))
                    Me.WriteUInt16(aText.Length)
                    Me.WriteBytes(aText)
                End If
            Case SqlColumnKind.Int
                If bNull Then
                    Me.WriteByte(0)
                Else
                    Me.WriteByte(4)
                    Me.WriteInt32(CInt(oValue))
                End If
            Case SqlColumnKind.BigInt
                If bNull Then
                    Me.WriteByte(0)
                Else
                    Me.WriteByte(8)
                    Me.WriteInt64(CLng(oValue))
                End If
            Case SqlColumnKind.Float
                If bNull Then
                    Me.WriteByte(0)
                Else
                    Me.WriteByte(8)
                    Me.FWriter.Write(CDbl(oValue))
                End If
            Case SqlColumnKind.Decimal
                If bNull Then
                    Me.WriteByte(0)
                Else
                    Me.WriteDecimal(CDec(oValue), oColumn.Scale)
                End If
            Case SqlColumnKind.DateTime
                If bNull Then
                    Me.WriteByte(0)
                Else
                    Me.WriteDateTime(CDate(oValue))
                End If
            Case Else
                If bNull Then
                    Me.WriteByte(0)
                Else
                    Me.WriteByte(1)
                    Me.WriteByte(If(CBool(oValue), 1, 0))
                End If
        End Select
    End Sub

    ''' <summary>DECIMALN value: length 17, sign (1 positive), the unscaled magnitude in 16 bytes.</summary>
    Private Sub WriteDecimal(ByVal dValue As Decimal, ByVal iScale As Integer)
        Me.WriteByte(17)
        Me.WriteByte(If(dValue < 0, 0, 1))
        Dim dMagnitude As Decimal = Math.Abs(dValue)
        For i As Integer = 1 To iScale
            dMagnitude *= 10D
        Next
        dMagnitude = Decimal.Truncate(dMagnitude)
        For i As Integer = 1 To 4
            Dim dQuotient As Decimal = Decimal.Floor(dMagnitude / 4294967296D)
            Dim dRemainder As Decimal = dMagnitude - dQuotient * 4294967296D
            If dRemainder < 0 Then
                dQuotient -= 1D
                dRemainder += 4294967296D
            End If
            Me.WriteUInt32(CUInt(dRemainder))
            dMagnitude = dQuotient
        Next
    End Sub

    ''' <summary>DATETIMN value: days since 1900-01-01 and 1/300 seconds since midnight.</summary>
    Private Sub WriteDateTime(ByVal dtValue As Date)
        Dim iDays As Integer = CInt((dtValue.Date - New Date(1900, 1, 1)).TotalDays)
        Dim lTicks As Long = CLng(Math.Round(dtValue.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
        If lTicks >= 300L * 86400L Then
            iDays += 1
            lTicks = 0
        End If
        Me.WriteByte(8)
        Me.WriteInt32(iDays)
        Me.WriteUInt32(CUInt(lTicks))
    End Sub

End Class
