' A remotable description of a file: its name, size and type name. Each setter stores the value
' and then raises a property-changed notification. ReadComplex and WriteComplex move the three
' fields through the serializer as two ANSI strings and one 32-bit integer. When the SDK
' deserializes, TFileInfo_Activator supplies the empty instance that ReadComplex then fills.
Option Explicit On

Namespace SmartIMSLibrary
''' <summary>
'''Structure with information about a file
''' </summary>
'''<remarks>
'''Structure with information about a file
'''</remarks>
<System.Reflection.Obfuscation(Exclude:=True)> _
<RemObjects.SDK.RemotableAttribute(ActivatorClass:=GetType(TFileInfo_Activator))> _
Public Class TFileInfo
    Inherits RemObjects.SDK.Types.ComplexType
    <RemObjects.SDK.StreamAsAttribute(CType(2, RemObjects.SDK.StreamingFormat))> _
    Public Overridable Property FileName As String
        Get
            Return __FileName
        End Get
        Set(value As String)
            __FileName = value
            TriggerPropertyChanged("FileName")
        End Set
    End Property
    Private __FileName As String

    ''' <summary>
    ''' Size is a 32-bit Integer, so it cannot hold a value above 2,147,483,647.
    ''' </summary>
    Public Overridable Property Size As Integer
        Get
            Return __Size
        End Get
        Set(value As Integer)
            __Size = value
            TriggerPropertyChanged("Size")
        End Set
    End Property
    Private __Size As Integer

    <RemObjects.SDK.StreamAsAttribute(CType(2, RemObjects.SDK.StreamingFormat))> _
    Public Overridable Property TypeName As String
        Get
            Return __TypeName
        End Get
        Set(value As String)
            __TypeName = value
            TriggerPropertyChanged("TypeName")
        End Set
    End Property
    Private __TypeName As String

    ''' <summary>
    ''' Reading goes through the property setters, so listeners receive three change notifications
    ''' for each deserialized object, in the order FileName, Size, TypeName.
    ''' </summary>
    Public Overrides Sub ReadComplex(aSerializer As RemObjects.SDK.Serializer)
        ' Both branches read in the same order. If one branch is reordered and its matching
        ' WriteComplex branch is not, a strict-order serializer will assign values to the wrong
        ' fields.
        If aSerializer.RecordStrictOrder Then
            Me.FileName = aSerializer.ReadAnsiString("FileName")
            Me.Size = aSerializer.ReadInt32("Size")
            Me.TypeName = aSerializer.ReadAnsiString("TypeName")

        Else
            Me.FileName = aSerializer.ReadAnsiString("FileName")
            Me.Size = aSerializer.ReadInt32("Size")
            Me.TypeName = aSerializer.ReadAnsiString("TypeName")

        End If
    End Sub
    ''' <summary>
    ''' The write order must match ReadComplex field for field, because a strict-order serializer
    ''' reads back by position.
    ''' </summary>
    Public Overrides Sub WriteComplex(aSerializer As RemObjects.SDK.Serializer)
        If aSerializer.RecordStrictOrder Then
            aSerializer.WriteAnsiString("FileName", Me.FileName)
            aSerializer.WriteInt32("Size", Me.Size)
            aSerializer.WriteAnsiString("TypeName", Me.TypeName)

        Else
            aSerializer.WriteAnsiString("FileName", Me.FileName)
            aSerializer.WriteInt32("Size", Me.Size)
            aSerializer.WriteAnsiString("TypeName", Me.TypeName)

        End If
    End Sub
End Class
End Namespace
