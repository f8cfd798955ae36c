' Stand-in for Microsoft SQL Server written for this project: one client connection speaking TDS.
' PRELOGIN is answered with encryption not supported, LOGIN7 is checked against the SQL logins and
' the database asked for, SQL batches run on that database, and an attention gets its DONE.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Class TdsSession

    Private Const PacketSize As Integer = 4096
    Private Const TypeSqlBatch As Byte = &H1
    Private Const TypeResponse As Byte = &H4
    Private Const TypeAttention As Byte = &H6
    Private Const TypeLogin7 As Byte = &H10
    Private Const TypePreLogin As Byte = &H12

    Private FHost As SqlServerHost
    Private FClient As TcpClient
    Private FStream As NetworkStream
    Private FSpid As Integer
    Private FPacketId As Integer
    Private FDatabase As SqlDatabase
    Private FNoCount As Boolean

    ''' <summary>The database chosen at login, Nothing before it.</summary>
    Public Property Database() As SqlDatabase
        Get
            Return Me.FDatabase
        End Get
        Set(ByVal value As SqlDatabase)
            Me.FDatabase = value
        End Set
    End Property

    ''' <summary>SET NOCOUNT of this connection.</summary>
    Public Property NoCount() As Boolean
        Get
            Return Me.FNoCount
        End Get
        Set(ByVal value As Boolean)
            Me.FNoCount = value
        End Set
    End Property

    Public Sub New(ByVal oHost As SqlServerHost, ByVal oClient As TcpClient, ByVal iSpid As Integer)
        Me.FHost = oHost
        Me.FClient = oClient
        Me.FSpid = iSpid
    End Sub

    Public Sub Run()
        Try
            Me.FStream = Me.FClient.GetStream()
            Dim iType As Byte
            Dim iStatus As Byte
            Dim aPayload As Byte() = Nothing
            While Me.ReadMessage(iType, iStatus, aPayload)
                If iType = TypePreLogin Then
                    Me.SendPreLoginResponse()
                ElseIf iType = TypeLogin7 Then
                    If Not Me.Login(aPayload) Then Exit While
                ElseIf Me.Database Is Nothing Then
                    Exit While
                ElseIf iType = TypeSqlBatch Then
                    Me.RunBatch(aPayload, iStatus)
                ElseIf iType = TypeAttention Then
                    Dim oWriter As New TdsWriter
                    ' The attention is only answered with a DONE, because each batch here runs to
                    ' its end before the next message is read. SQL Server instead stops the batch
                    ' that is still running.
                    oWriter.WriteDone(TdsWriter.DoneAttention, 0, 0)
                    Me.SendMessage(oWriter.ToArray())
                Else
                    ' RPC calls (SqlCommand parameters, stored procedure commands) and transaction
                    ' manager requests are not used by the project.
                    Dim oWriter As New TdsWriter
                    oWriter.WriteError(New SqlServerError(50000, "The SQL Server stand-in handles SQL batches only, not TDS message type " & iType.ToString() & "."))
                    oWriter.WriteDone(TdsWriter.DoneError, 0, 0)
                    Me.SendMessage(oWriter.ToArray())
                End If
            End While
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Finally
            Me.FClient.Close()
        End Try
    End Sub

    ''' <summary>Reads one message, which may span several packets. False at the end of the stream.</summary>
    Private Function ReadMessage(ByRef iType As Byte, ByRef iStatus As Byte, ByRef aPayload As Byte()) As Boolean
        Dim oBuffer As New MemoryStream
        Dim aHeader(7) As Byte
        Dim bFirst As Boolean = True
        Do
            If Not Me.ReadExactly(aHeader, 8) Then Return False
            Dim iLength As Integer = (CInt(aHeader(2)) << 8) Or aHeader(3)
            If iLength < 8 Then Return False
            Dim aData(iLength - 9) As Byte
            If Not Me.ReadExactly(aData, iLength - 8) Then Return False
            oBuffer.Write(aData, 0, aData.Length)
            If bFirst Then
                iType = aHeader(0)
                iStatus = aHeader(1)
                bFirst = False
            End If
            If (aHeader(1) And &H1) <> 0 Then Exit Do
        Loop
        aPayload = oBuffer.ToArray()
        Return True
    End Function

    Private Function ReadExactly(ByVal aBuffer As Byte(), ByVal iCount As Integer) As Boolean
        Dim iRead As Integer = 0
        While iRead < iCount
            Dim n As Integer = Me.FStream.Read(aBuffer, iRead, iCount - iRead)
            If n <= 0 Then Return False
            iRead += n
        End While
        Return True
    End Function

    ''' <summary>Sends a response message in packets of at most PacketSize bytes.</summary>
    Private Sub SendMessage(ByVal aData As Byte())
        Dim iOffset As Integer = 0
        Do
            Dim iChunk As Integer = Math.Min(PacketSize - 8, aData.Length - iOffset)
            Dim bLast As Boolean = iOffset + iChunk >= aData.Length
            Dim aPacket(iChunk + 7) As Byte
            aPacket(0) = TypeResponse
            aPacket(1) = CByte(If(bLast, 1, 0))
            aPacket(2) = CByte((iChunk + 8) >> 8)
            aPacket(3) = CByte((iChunk + 8) And &HFF)
            aPacket(4) = CByte((Me.FSpid >> 8) And &HFF)
            aPacket(5) = CByte(Me.FSpid And &HFF)
            aPacket(6) = CByte(Me.FPacketId)
            Me.FPacketId = (Me.FPacketId + 1) And &HFF
            Buffer.BlockCopy(aData, iOffset, aPacket, 8, iChunk)
            Me.FStream.Write(aPacket, 0, aPacket.Length)
            iOffset += iChunk
            If bLast Then Exit Do
        Loop
        Me.FStream.Flush()
    End Sub

    ''' <summary>PRELOGIN answer: version 12.0.2000, encryption not supported, default instance,
    ''' no MARS.</summary>
    Private Sub SendPreLoginResponse()
        Me.SendMessage(New Byte() {
            &H0, &H0, 21, &H0, 6,
            &H1, &H0, 27, &H0, 1,
            &H2, &H0, 28, &H0, 1,
            &H4, &H0, 29, &H0, 1,
            &HFF,
            12, 0, &H7, &HD0, 0, 0,
            &H2,
            &H0,
            &H0})
    End Sub

    ''' <summary>A LOGIN7 string: its offset and character count are at iField.</summary>
    Private Shared Function LoginString(ByVal aLogin As Byte(), ByVal iField As Integer) As String
        Dim iOffset As Integer = BitConverter.ToUInt16(aLogin, iField)
        Dim iLength As Integer = BitConverter.ToUInt16(aLogin, iField + 2)
        If iLength = 0 OrElse iOffset + iLength * 2 > aLogin.Length Then Return ""
        Return Encoding.Unicode.GetString(aLogin, iOffset, iLength * 2)
    End Function

    ''' <summary>The password field, undoing the client's nibble swap and XOR with A5.</summary>
    Private Shared Function LoginPassword(ByVal aLogin As Byte(), ByVal iField As Integer) As String
        Dim iOffset As Integer = BitConverter.ToUInt16(aLogin, iField)
        Dim iLength As Integer = BitConverter.ToUInt16(aLogin, iField + 2) * 2
        If iLength = 0 OrElse iOffset + iLength > aLogin.Length Then Return ""
        Dim aPassword(iLength - 1) As Byte
        For i As Integer = 0 To iLength - 1
            Dim b As Integer = aLogin(iOffset + i) Xor &HA5
            aPassword(i) = CByte(((b << 4) And &HF0) Or (b >> 4))
        Next
        Return Encoding.Unicode.GetString(aPassword)
    End Function

    Private Function Login(ByVal aLogin As Byte()) As Boolean
        If aLogin.Length < 94 Then Return False
        ' Only the SQL user name and password are checked, and the LOGIN7 fields for Windows
        ' authentication, the requested packet size and the TDS version are never read. SQL Server
        ' also accepts Windows (SSPI) logins and negotiates the packet size and version from these
        ' fields.
        Dim sUser As String = LoginString(aLogin, 40)
        Dim sPassword As String = LoginPassword(aLogin, 44)
        Dim sDatabase As String = LoginString(aLogin, 68)
        Dim oWriter As New TdsWriter

        If Not Me.FHost.CheckLogin(sUser, sPassword) Then
            oWriter.WriteError(New SqlServerError(18456, 14, "Login failed for user '" & sUser & "'."))
            oWriter.WriteDone(TdsWriter.DoneError, 0, 0)
            Me.SendMessage(oWriter.ToArray())
            Return False
        End If
        If sDatabase = "" Then sDatabase = "master"
        Dim oDatabase As SqlDatabase = Me.FHost.FindDatabase(sDatabase)
        If oDatabase Is Nothing Then
            oWriter.WriteError(New SqlServerError(4060, 11, "Cannot open database """ & sDatabase & """ requested by the login. The login failed."))
            oWriter.WriteDone(TdsWriter.DoneError, 0, 0)
            Me.SendMessage(oWriter.ToArray())
            Return False
        End If

        Me.Database = oDatabase
        oWriter.WriteEnvChange(1, oDatabase.Name, "master")
        oWriter.WriteEnvChangeBytes(7, TdsWriter.Collation, New Byte() {})
        oWriter.WriteLoginAck()
        ' The packet size reported here is always PacketSize, whatever the client asked for,
        ' whereas SQL Server answers with the size it agrees on from the client's LOGIN7 request.
        oWriter.WriteEnvChange(4, PacketSize.ToString(), PacketSize.ToString())
        oWriter.WriteDone(TdsWriter.DoneFinal, 0, 0)
        Me.SendMessage(oWriter.ToArray())
        Return True
    End Function

    Private Sub RunBatch(ByVal aPayload As Byte(), ByVal iStatus As Byte)
        Dim oWriter As New TdsWriter
        ' A pooled connection taken again asks for a reset in its next request's header.
        If (iStatus And &H18) <> 0 Then
            ' Only NoCount is put back when the reset bits are set. SQL Server's connection reset
            ' also restores the other SET options, drops temporary tables and ends open
            ' transactions.
            Me.NoCount = False
            oWriter.WriteEnvChangeBytes(18, New Byte() {}, New Byte() {})
        End If
        ' TDS 7.2 and later put ALL_HEADERS (its total length first) before the SQL text.
        Dim iStart As Integer = 0
        If aPayload.Length >= 4 Then
            Dim iHeaders As Integer = BitConverter.ToInt32(aPayload, 0)
            If iHeaders >= 4 AndAlso iHeaders <= aPayload.Length Then iStart = iHeaders
        End If
        Dim sSql As String = Encoding.Unicode.GetString(aPayload, iStart, aPayload.Length - iStart)

        Dim lResults As New List(Of SqlResult)
        Dim oError As SqlServerError = Nothing
        Try
            Me.Database.ExecuteBatch(sSql, Me.FNoCount, lResults)
        Catch ex As SqlServerError
            oError = ex
        End Try
        For i As Integer = 0 To lResults.Count - 1
            oWriter.WriteResult(lResults(i), i < lResults.Count - 1 OrElse oError IsNot Nothing)
        Next
        If oError IsNot Nothing Then
            oWriter.WriteError(oError)
            oWriter.WriteDone(TdsWriter.DoneError, 0, 0)
        ElseIf lResults.Count = 0 Then
            oWriter.WriteDone(TdsWriter.DoneFinal, 0, 0)
        End If
        Me.SendMessage(oWriter.ToArray())
    End Sub

End Class
