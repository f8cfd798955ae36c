' Stand-in for the RemObjects SDK client (serializers), written for this project from its callers
' (the generated ReadComplex/WriteComplex in src/SmartIMSLibrary, sql00000's BinSerializer).
' Values are kept as named fields and found by name, so write and read order need not match.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports RemObjects.SDK.Types

Namespace RemObjects.SDK

    ''' <summary>What a field carries; the number is its tag on the wire.</summary>
    Friend Enum FieldKind As Byte
        Nil = 0
        WideString = 1
        AnsiString = 2
        Utf8String = 3
        Int32 = 4
        [Boolean] = 5
        DateTime = 6
        Binary = 7
        Complex = 8
        Array = 9
    End Enum

    ''' <summary>One named value. Complex and Array values are lists of fields.</summary>
    Friend Class SerializerField
        Private FName As String
        Private FKind As FieldKind
        Private FValue As Object

        Public Sub New(ByVal aName As String, ByVal aKind As FieldKind, ByVal aValue As Object)
            Me.FName = If(aName, String.Empty)
            Me.FKind = If(aValue Is Nothing, FieldKind.Nil, aKind)
            Me.FValue = aValue
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Me.FName
            End Get
        End Property

        Public ReadOnly Property Kind As FieldKind
            Get
                Return Me.FKind
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return Me.FValue
            End Get
        End Property
    End Class

    Public MustInherit Class Serializer
        Private FFields As New List(Of SerializerField)
        Private FRecordStrictOrder As Boolean = True

        ''' <summary>
        ''' In this stub the flag is only stored and copied to child serializers, and no write or
        ''' read consults it, because fields are matched by name. In RemObjects it decides in which
        ''' order a structure's fields are streamed.
        ''' </summary>
        Public Property RecordStrictOrder As Boolean
            Get
                Return Me.FRecordStrictOrder
            End Get
            Set(ByVal value As Boolean)
                Me.FRecordStrictOrder = value
            End Set
        End Property

        Friend Property Fields As List(Of SerializerField)
            Get
                Return Me.FFields
            End Get
            Set(ByVal value As List(Of SerializerField))
                Me.FFields = value
            End Set
        End Property

        ''' <summary>A new empty serializer of the same kind, for a complex value's fields.</summary>
        Protected MustOverride Function CreateChild() As Serializer
        Public MustOverride Sub WriteToStream(ByVal aStream As Stream)
        Public MustOverride Sub ReadFromStream(ByVal aStream As Stream)

        Public Sub Clear()
            Me.FFields.Clear()
        End Sub

        Public Sub WriteWideString(ByVal aName As String, ByVal aValue As String)
            Me.FFields.Add(New SerializerField(aName, FieldKind.WideString, aValue))
        End Sub

        Public Sub WriteAnsiString(ByVal aName As String, ByVal aValue As String)
            Me.FFields.Add(New SerializerField(aName, FieldKind.AnsiString, aValue))
        End Sub

        Public Sub WriteUtf8String(ByVal aName As String, ByVal aValue As String)
            Me.FFields.Add(New SerializerField(aName, FieldKind.Utf8String, aValue))
        End Sub

        Public Sub WriteInt32(ByVal aName As String, ByVal aValue As Integer)
            Me.FFields.Add(New SerializerField(aName, FieldKind.Int32, aValue))
        End Sub

        Public Sub WriteBoolean(ByVal aName As String, ByVal aValue As Boolean)
            Me.FFields.Add(New SerializerField(aName, FieldKind.Boolean, aValue))
        End Sub

        Public Sub WriteDateTime(ByVal aName As String, ByVal aValue As DateTime)
            Me.FFields.Add(New SerializerField(aName, FieldKind.DateTime, aValue))
        End Sub

        Public Sub WriteBinary(ByVal aName As String, ByVal aValue As Binary)
            Me.FFields.Add(New SerializerField(aName, FieldKind.Binary, If(aValue Is Nothing, Nothing, aValue.ToArray())))
        End Sub

        ''' <summary>Writes a value of any supported type: strings, Int32, Boolean, DateTime, Binary, complex types and arrays of these.</summary>
        Public Sub Write(ByVal aName As String, ByVal aValue As Object, ByVal aType As Type, ByVal aFormat As StreamingFormat)
            Me.FFields.Add(Me.ToField(aName, aValue, aType, aFormat))
        End Sub

        Public Function ReadWideString(ByVal aName As String) As String
            Return CType(Me.Find(aName).Value, String)
        End Function

        Public Function ReadAnsiString(ByVal aName As String) As String
            Return CType(Me.Find(aName).Value, String)
        End Function

        Public Function ReadUtf8String(ByVal aName As String) As String
            Return CType(Me.Find(aName).Value, String)
        End Function

        Public Function ReadInt32(ByVal aName As String) As Integer
            Return CType(Me.FromField(Me.Find(aName), GetType(Integer)), Integer)
        End Function

        Public Function ReadBoolean(ByVal aName As String) As Boolean
            Return CType(Me.FromField(Me.Find(aName), GetType(Boolean)), Boolean)
        End Function

        Public Function ReadDateTime(ByVal aName As String) As DateTime
            Return CType(Me.FromField(Me.Find(aName), GetType(DateTime)), DateTime)
        End Function

        Public Function ReadBinary(ByVal aName As String) As Binary
            Return CType(Me.FromField(Me.Find(aName), GetType(Binary)), Binary)
        End Function

        ''' <summary>
        ''' aFormat is ignored when reading. The kind stored with the field already chose how its
        ''' bytes were decoded, whereas RemObjects' binary reader needs the format to decode a
        ''' string that carries no kind tag.
        ''' </summary>
        Public Function Read(ByVal aName As String, ByVal aType As Type, ByVal aFormat As StreamingFormat) As Object
            Return Me.FromField(Me.Find(aName), aType)
        End Function

        ''' <summary>
        ''' Values are found by name here, ignoring case, and the first field with a matching name
        ''' wins if a name occurs twice. A missing name throws InvalidDataException. RemObjects' own
        ''' binary message carries no names and reads values back in the order they were written, so
        ''' a read order that differs from the write order works only in this stub.
        ''' </summary>
        Private Function Find(ByVal aName As String) As SerializerField
            For Each lField As SerializerField In Me.FFields
                If String.Equals(lField.Name, aName, StringComparison.OrdinalIgnoreCase) Then Return lField
            Next
            Throw New InvalidDataException(String.Format("Value ""{0}"" is not in the message.", aName))
        End Function

        Private Function ToField(ByVal aName As String, ByVal aValue As Object, ByVal aType As Type, ByVal aFormat As StreamingFormat) As SerializerField
            If aValue Is Nothing Then Return New SerializerField(aName, FieldKind.Nil, Nothing)
            If aType Is Nothing OrElse aType Is GetType(Object) Then aType = aValue.GetType()
            If aType Is GetType(String) Then
                Select Case aFormat
                    Case StreamingFormat.AnsiString : Return New SerializerField(aName, FieldKind.AnsiString, aValue)
                    Case StreamingFormat.Utf8String : Return New SerializerField(aName, FieldKind.Utf8String, aValue)
                    Case Else : Return New SerializerField(aName, FieldKind.WideString, aValue)
                End Select
            ElseIf aType Is GetType(Integer) Then
                Return New SerializerField(aName, FieldKind.Int32, CInt(aValue))
            ElseIf aType Is GetType(Boolean) Then
                Return New SerializerField(aName, FieldKind.Boolean, CBool(aValue))
            ElseIf aType Is GetType(DateTime) Then
                Return New SerializerField(aName, FieldKind.DateTime, CDate(aValue))
            ElseIf GetType(Binary).IsAssignableFrom(aType) Then
                Return New SerializerField(aName, FieldKind.Binary, CType(aValue, Binary).ToArray())
            ElseIf aType.IsArray Then
                Dim lItems As New List(Of SerializerField)
                For Each lItem As Object In CType(aValue, Array)
                    lItems.Add(Me.ToField(String.Empty, lItem, aType.GetElementType(), aFormat))
                Next
                Return New SerializerField(aName, FieldKind.Array, lItems)
            ElseIf GetType(ComplexType).IsAssignableFrom(aType) Then
                Dim lChild As Serializer = Me.CreateChild()
                lChild.RecordStrictOrder = Me.RecordStrictOrder
                CType(aValue, ComplexType).WriteComplex(lChild)
                Return New SerializerField(aName, FieldKind.Complex, lChild.Fields)
            End If
            Throw New NotSupportedException(String.Format("Type {0} of value ""{1}"" cannot be serialized.", aType.FullName, aName))
        End Function

        Private Function FromField(ByVal aField As SerializerField, ByVal aType As Type) As Object
            If aField.Kind = FieldKind.Nil Then
                If aType.IsValueType Then Return Activator.CreateInstance(aType)
                Return Nothing
            End If
            If aType Is GetType(Binary) Then
                If aField.Kind <> FieldKind.Binary Then Throw Me.WrongKind(aField, aType)
                Return New Binary(CType(aField.Value, Byte()))
            ElseIf aType.IsArray Then
                If aField.Kind <> FieldKind.Array Then Throw Me.WrongKind(aField, aType)
                Dim lItems As List(Of SerializerField) = CType(aField.Value, List(Of SerializerField))
                Dim lArray As Array = Array.CreateInstance(aType.GetElementType(), lItems.Count)
                For i As Integer = 0 To lItems.Count - 1
                    lArray.SetValue(Me.FromField(lItems(i), aType.GetElementType()), i)
                Next
                Return lArray
            ElseIf GetType(ComplexType).IsAssignableFrom(aType) Then
                If aField.Kind <> FieldKind.Complex Then Throw Me.WrongKind(aField, aType)
                Dim lValue As ComplexType = CType(Serializer.CreateInstance(aType), ComplexType)
                Dim lChild As Serializer = Me.CreateChild()
                lChild.RecordStrictOrder = Me.RecordStrictOrder
                lChild.Fields = CType(aField.Value, List(Of SerializerField))
                lValue.ReadComplex(lChild)
                Return lValue
            ElseIf aField.Kind = FieldKind.Complex OrElse aField.Kind = FieldKind.Array OrElse aField.Kind = FieldKind.Binary Then
                Throw Me.WrongKind(aField, aType)
            End If
            Return Convert.ChangeType(aField.Value, aType, Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Function WrongKind(ByVal aField As SerializerField, ByVal aType As Type) As Exception
            Return New InvalidDataException(String.Format("Value ""{0}"" is {1}, not {2}.", aField.Name, aField.Kind, aType.Name))
        End Function

        ''' <summary>Uses the activator named by the type's RemotableAttribute, else its default constructor.</summary>
        Private Shared Function CreateInstance(ByVal aType As Type) As Object
            For Each lAttribute As RemotableAttribute In aType.GetCustomAttributes(GetType(RemotableAttribute), True)
                If lAttribute.ActivatorClass IsNot Nothing Then
                    Return CType(Activator.CreateInstance(lAttribute.ActivatorClass), TypeActivator).CreateInstance()
                End If
            Next
            Return Activator.CreateInstance(aType)
        End Function
    End Class

    ''' <summary>
    ''' Binary form of the fields: per field its name (BinaryWriter string), a kind byte, then the
    ''' value: strings as Int32 byte count and bytes (UTF-16, the system ANSI code page, UTF-8),
    ''' Int32, Boolean, DateTime as Int64 (ToBinary), Binary as Int32 count and bytes, Complex and
    ''' Array as Int32 field count and the fields; Nil has no value.
    ''' </summary>
    Public Class BinSerializer
        Inherits Serializer
        Private FTypeFactory As Object

        Public Property TypeFactory As Object
            Get
                Return Me.FTypeFactory
            End Get
            Set(ByVal value As Object)
                Me.FTypeFactory = value
            End Set
        End Property

        Protected Overrides Function CreateChild() As Serializer
            Return New BinSerializer()
        End Function

        Public Overrides Sub WriteToStream(ByVal aStream As Stream)
            Dim lWriter As New BinaryWriter(aStream, Encoding.UTF8)
            BinSerializer.WriteFields(lWriter, Me.Fields)
            lWriter.Flush()
        End Sub

        Public Overrides Sub ReadFromStream(ByVal aStream As Stream)
            Me.Fields = BinSerializer.ReadFields(New BinaryReader(aStream, Encoding.UTF8))
        End Sub

        Private Shared Sub WriteFields(ByVal aWriter As BinaryWriter, ByVal aFields As List(Of SerializerField))
            aWriter.Write(aFields.Count)
            For Each lField As SerializerField In aFields
                aWriter.Write(lField.Name)
                aWriter.Write(CByte(lField.Kind))
                Select Case lField.Kind
                    Case FieldKind.WideString : BinSerializer.WriteBytes(aWriter, Encoding.Unicode.GetBytes(CStr(lField.Value)))
                    Case FieldKind.AnsiString : BinSerializer.WriteBytes(aWriter, Encoding.Default.GetBytes(CStr(lField.Value)))
                    Case FieldKind.Utf8String : BinSerializer.WriteBytes(aWriter, Encoding.UTF8.GetBytes(CStr(lField.Value)))
                    Case FieldKind.Int32 : aWriter.Write(CInt(lField.Value))
                    Case FieldKind.Boolean : aWriter.Write(CBool(lField.Value))
                    Case FieldKind.DateTime : aWriter.Write(CDate(lField.Value).ToBinary())
                    Case FieldKind.Binary : BinSerializer.WriteBytes(aWriter, CType(lField.Value, Byte()))
                    Case FieldKind.Complex, FieldKind.Array : BinSerializer.WriteFields(aWriter, CType(lField.Value, List(Of SerializerField)))
                End Select
            Next
        End Sub

        Private Shared Function ReadFields(ByVal aReader As BinaryReader) As List(Of SerializerField)
            Dim lCount As Integer = aReader.ReadInt32()
            Dim lFields As New List(Of SerializerField)(Math.Min(Math.Max(lCount, 0), 4096))
            For i As Integer = 1 To lCount
                Dim lName As String = aReader.ReadString()
                Dim lKind As FieldKind = CType(aReader.ReadByte(), FieldKind)
                Dim lValue As Object
                Select Case lKind
                    Case FieldKind.Nil : lValue = Nothing
                    Case FieldKind.WideString : lValue = Encoding.Unicode.GetString(BinSerializer.ReadBytes(aReader))
                    Case FieldKind.AnsiString : lValue = Encoding.Default.GetString(BinSerializer.ReadBytes(aReader))
                    Case FieldKind.Utf8String : lValue = Encoding.UTF8.GetString(BinSerializer.ReadBytes(aReader))
                    Case FieldKind.Int32 : lValue = aReader.ReadInt32()
                    Case FieldKind.Boolean : lValue = aReader.ReadBoolean()
                    Case FieldKind.DateTime : lValue = DateTime.FromBinary(aReader.ReadInt64())
                    Case FieldKind.Binary : lValue = BinSerializer.ReadBytes(aReader)
                    Case FieldKind.Complex, FieldKind.Array : lValue = BinSerializer.ReadFields(aReader)
                    Case Else : Throw New InvalidDataException(String.Format("Unknown value kind {0} for ""{1}"".", CInt(lKind), lName))
                End Select
                lFields.Add(New SerializerField(lName, lKind, lValue))
            Next
            Return lFields
        End Function

        Private Shared Sub WriteBytes(ByVal aWriter As BinaryWriter, ByVal aBytes As Byte())
            aWriter.Write(aBytes.Length)
            aWriter.Write(aBytes)
        End Sub

        Private Shared Function ReadBytes(ByVal aReader As BinaryReader) As Byte()
            Dim lLength As Integer = aReader.ReadInt32()
            Dim lBytes As Byte() = aReader.ReadBytes(lLength)
            If lBytes.Length <> lLength Then Throw New EndOfStreamException("The message ends inside a value.")
            Return lBytes
        End Function
    End Class

End Namespace
