' Stand-in for the RemObjects SDK client (binary message), written for this project from its
' callers (SmartConnectionLib, sql00000's designer, the proxies in src/SmartIMSLibrary) and used
' by the i-Bank server stand-in to read requests and write replies.
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports RemObjects.SDK.Types

Namespace RemObjects.SDK

    ''' <summary>
    ''' Wire form: "ROB1", message type byte, ClientID (16 bytes), library, interface and message
    ''' names (BinaryWriter strings), a compressed flag byte, Int32 body length, body (the
    ''' serializer's fields, deflated when flagged). An error reply carries its text as "Message".
    ''' The ClientID is made once and kept for the message's life and its clones: the server keys
    ''' its session on it.
    ''' </summary>
    Public Class BinMessage
        Implements IMessage

        ''' <summary>
        ''' Stands in for the RemObjects binary message with its own wire layout. Values are written
        ''' by name into the serializer. FinalizeMessage packs the body, deflated when
        ''' UseCompression is set. WriteToStream puts the header and body on the stream, finalizing
        ''' first if that was not done. ReadFromStream checks the signature and size limits,
        ''' inflates the body if it was flagged, and loads the body back into the serializer before
        ''' any Read call.
        ''' </summary>
        Private Shared ReadOnly Signature As Byte() = Encoding.ASCII.GetBytes("ROB1")
        Private FClientID As Guid = Guid.NewGuid()
        Private FMessageType As MessageType = MessageType.Request
        Private FLibraryName As String = String.Empty
        Private FInterfaceName As String = String.Empty
        Private FMessageName As String = String.Empty
        Private FContentType As String = "application/octet-stream"
        Private FSerializer As Serializer = New BinSerializer()
        Private FFinalizedBody As Byte()
        Private FUseCompression As Boolean
        Private FEnforceMaxMessageSize As Boolean = True
        Private FMaxMessageSize As Integer = 100 * 1024 * 1024
        Private FMaxDecompressedMessageSize As Integer = 100 * 1024 * 1024

        Public ReadOnly Property ClientID As Guid
            Get
                Return Me.FClientID
            End Get
        End Property

        Public Property InterfaceName As String
            Get
                Return Me.FInterfaceName
            End Get
            Set(ByVal value As String)
                Me.FInterfaceName = If(value, String.Empty)
            End Set
        End Property

        Public Property MessageName As String
            Get
                Return Me.FMessageName
            End Get
            Set(ByVal value As String)
                Me.FMessageName = If(value, String.Empty)
            End Set
        End Property

        Public Property ContentType As String Implements IMessage.ContentType
            Get
                Return Me.FContentType
            End Get
            Set(ByVal value As String)
                Me.FContentType = value
            End Set
        End Property

        Public Property SerializerInstance As Serializer
            Get
                Return Me.FSerializer
            End Get
            Set(ByVal value As Serializer)
                Me.FSerializer = value
            End Set
        End Property

        ''' <summary>Deflate the body of what this message writes.</summary>
        Public Property UseCompression As Boolean
            Get
                Return Me.FUseCompression
            End Get
            Set(ByVal value As Boolean)
                Me.FUseCompression = value
            End Set
        End Property

        ''' <summary>Refuse incoming messages over MaxMessageSize, or bodies inflating past MaxDecompressedMessageSize.</summary>
        Public Property EnforceMaxMessageSize As Boolean
            Get
                Return Me.FEnforceMaxMessageSize
            End Get
            Set(ByVal value As Boolean)
                Me.FEnforceMaxMessageSize = value
            End Set
        End Property

        Public Property MaxMessageSize As Integer
            Get
                Return Me.FMaxMessageSize
            End Get
            Set(ByVal value As Integer)
                Me.FMaxMessageSize = value
            End Set
        End Property

        Public Property MaxDecompressedMessageSize As Integer
            Get
                Return Me.FMaxDecompressedMessageSize
            End Get
            Set(ByVal value As Integer)
                Me.FMaxDecompressedMessageSize = value
            End Set
        End Property

        Public Sub InitializeRequestMessage(ByVal aChannel As IClientChannel, ByVal aLibraryName As String, ByVal aInterfaceName As String, ByVal aMessageName As String) Implements IMessage.InitializeRequestMessage
            Me.Clear()
            Me.FMessageType = MessageType.Request
            Me.FLibraryName = If(aLibraryName, String.Empty)
            Me.InterfaceName = aInterfaceName
            Me.MessageName = aMessageName
        End Sub

        ''' <summary>Server side: turns a read request into its (empty) reply, same names and ClientID.</summary>
        Public Sub InitializeResponseMessage()
            Me.Clear()
            Me.FMessageType = MessageType.Response
        End Sub

        ''' <summary>Server side: turns a read request into an error reply carrying aText.</summary>
        Public Sub InitializeErrorMessage(ByVal aText As String)
            Me.Clear()
            Me.FMessageType = MessageType.Exception
            Me.FSerializer.WriteWideString("Message", aText)
        End Sub

        ''' <summary>Encodes the body written so far; WriteToStream sends it.</summary>
        Public Sub FinalizeMessage() Implements IMessage.FinalizeMessage
            Using lBody As New MemoryStream()
                If Me.FUseCompression Then
                    Using lDeflate As New DeflateStream(lBody, CompressionMode.Compress, True)
                        Me.FSerializer.WriteToStream(lDeflate)
                    End Using
                Else
                    Me.FSerializer.WriteToStream(lBody)
                End If
                Me.FFinalizedBody = lBody.ToArray()
            End Using
        End Sub

        ''' <summary>Empties the body; names, settings and ClientID stay.</summary>
        Public Sub Clear() Implements IMessage.Clear
            Me.FSerializer.Clear()
            Me.FFinalizedBody = Nothing
        End Sub

        Public Function Clone() As IMessage Implements IMessage.Clone
            Dim lClone As BinMessage = CType(Me.MemberwiseClone(), BinMessage)
            lClone.FSerializer = CType(Activator.CreateInstance(Me.FSerializer.GetType()), Serializer)
            lClone.FSerializer.RecordStrictOrder = Me.FSerializer.RecordStrictOrder
            lClone.FFinalizedBody = Nothing
            Return lClone
        End Function

        Public Sub WriteToStream(ByVal aStream As Stream) Implements IMessage.WriteToStream
            If Me.FFinalizedBody Is Nothing Then Me.FinalizeMessage()
            Dim lWriter As New BinaryWriter(aStream, Encoding.UTF8)
            lWriter.Write(BinMessage.Signature)
            lWriter.Write(CByte(Me.FMessageType))
            lWriter.Write(Me.FClientID.ToByteArray())
            lWriter.Write(Me.FLibraryName)
            lWriter.Write(Me.FInterfaceName)
            lWriter.Write(Me.FMessageName)
            lWriter.Write(Me.FUseCompression)
            lWriter.Write(Me.FFinalizedBody.Length)
            lWriter.Write(Me.FFinalizedBody)
            lWriter.Flush()
        End Sub

        ''' <summary>Reads a whole message; an error reply raises ServerException with the server's text.</summary>
        Public Sub ReadFromStream(ByVal aStream As Stream) Implements IMessage.ReadFromStream
            Dim lReader As New BinaryReader(aStream, Encoding.UTF8)
            Dim lSignature As Byte() = lReader.ReadBytes(BinMessage.Signature.Length)
            If Not BinMessage.SameBytes(lSignature, BinMessage.Signature) Then Throw New InvalidDataException("The data is not a message of this format.")
            Me.FMessageType = CType(lReader.ReadByte(), MessageType)
            Me.FClientID = New Guid(lReader.ReadBytes(16))
            Me.FLibraryName = lReader.ReadString()
            Me.FInterfaceName = lReader.ReadString()
            Me.FMessageName = lReader.ReadString()
            Dim lCompressed As Boolean = lReader.ReadBoolean()
            Dim lLength As Integer = lReader.ReadInt32()
            If lLength < 0 OrElse (Me.FEnforceMaxMessageSize AndAlso lLength > Me.FMaxMessageSize) Then
                Throw New InvalidDataException(String.Format("Message size {0} exceeds the maximum of {1}.", lLength, Me.FMaxMessageSize))
            End If
            Dim lBody As Byte() = lReader.ReadBytes(lLength)
            If lBody.Length <> lLength Then Throw New EndOfStreamException("The message is cut short.")
            If lCompressed Then lBody = Me.Inflate(lBody)
            Me.FFinalizedBody = Nothing
            Using lBodyStream As New MemoryStream(lBody)
                Me.FSerializer.ReadFromStream(lBodyStream)
            End Using
            If Me.FMessageType = MessageType.Exception Then Throw New ServerException(Me.FSerializer.ReadWideString("Message"))
        End Sub

        Private Function Inflate(ByVal aBody As Byte()) As Byte()
            Using lSource As New MemoryStream(aBody), lDeflate As New DeflateStream(lSource, CompressionMode.Decompress), lTarget As New MemoryStream()
                Dim lBuffer(65535) As Byte
                Dim lRead As Integer = lDeflate.Read(lBuffer, 0, lBuffer.Length)
                While lRead > 0
                    lTarget.Write(lBuffer, 0, lRead)
                    If Me.FEnforceMaxMessageSize AndAlso lTarget.Length > Me.FMaxDecompressedMessageSize Then
                        Throw New InvalidDataException(String.Format("Decompressed message exceeds the maximum of {0}.", Me.FMaxDecompressedMessageSize))
                    End If
                    lRead = lDeflate.Read(lBuffer, 0, lBuffer.Length)
                End While
                Return lTarget.ToArray()
            End Using
        End Function

        Private Shared Function SameBytes(ByVal a As Byte(), ByVal b As Byte()) As Boolean
            If a.Length <> b.Length Then Return False
            For i As Integer = 0 To a.Length - 1
                If a(i) <> b(i) Then Return False
            Next
            Return True
        End Function

        Public Sub WriteWideString(ByVal aName As String, ByVal aValue As String) Implements IMessage.WriteWideString
            Me.FSerializer.WriteWideString(aName, aValue)
        End Sub

        Public Sub WriteAnsiString(ByVal aName As String, ByVal aValue As String) Implements IMessage.WriteAnsiString
            Me.FSerializer.WriteAnsiString(aName, aValue)
        End Sub

        Public Sub WriteUtf8String(ByVal aName As String, ByVal aValue As String) Implements IMessage.WriteUtf8String
            Me.FSerializer.WriteUtf8String(aName, aValue)
        End Sub

        Public Sub WriteInt32(ByVal aName As String, ByVal aValue As Integer) Implements IMessage.WriteInt32
            Me.FSerializer.WriteInt32(aName, aValue)
        End Sub

        Public Sub WriteBoolean(ByVal aName As String, ByVal aValue As Boolean) Implements IMessage.WriteBoolean
            Me.FSerializer.WriteBoolean(aName, aValue)
        End Sub

        Public Sub WriteDateTime(ByVal aName As String, ByVal aValue As DateTime) Implements IMessage.WriteDateTime
            Me.FSerializer.WriteDateTime(aName, aValue)
        End Sub

        Public Sub WriteBinary(ByVal aName As String, ByVal aValue As Binary) Implements IMessage.WriteBinary
            Me.FSerializer.WriteBinary(aName, aValue)
        End Sub

        Public Sub Write(ByVal aName As String, ByVal aValue As Object, ByVal aType As Type, ByVal aFormat As StreamingFormat) Implements IMessage.Write
            Me.FSerializer.Write(aName, aValue, aType, aFormat)
        End Sub

        Public Function ReadWideString(ByVal aName As String) As String Implements IMessage.ReadWideString
            Return Me.FSerializer.ReadWideString(aName)
        End Function

        Public Function ReadAnsiString(ByVal aName As String) As String Implements IMessage.ReadAnsiString
            Return Me.FSerializer.ReadAnsiString(aName)
        End Function

        Public Function ReadUtf8String(ByVal aName As String) As String Implements IMessage.ReadUtf8String
            Return Me.FSerializer.ReadUtf8String(aName)
        End Function

        Public Function ReadInt32(ByVal aName As String) As Integer Implements IMessage.ReadInt32
            Return Me.FSerializer.ReadInt32(aName)
        End Function

        Public Function ReadBoolean(ByVal aName As String) As Boolean Implements IMessage.ReadBoolean
            Return Me.FSerializer.ReadBoolean(aName)
        End Function

        Public Function ReadDateTime(ByVal aName As String) As DateTime Implements IMessage.ReadDateTime
            Return Me.FSerializer.ReadDateTime(aName)
        End Function

        Public Function ReadBinary(ByVal aName As String) As Binary Implements IMessage.ReadBinary
            Return Me.FSerializer.ReadBinary(aName)
        End Function

        Public Function Read(ByVal aName As String, ByVal aType As Type, ByVal aFormat As StreamingFormat) As Object Implements IMessage.Read
            Return Me.FSerializer.Read(aName, aType, aFormat)
        End Function
    End Class

End Namespace
