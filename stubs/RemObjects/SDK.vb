' Stand-in for the RemObjects SDK client (interfaces, attributes, base types), written for this
' project from its callers in src/ (SmartConnectionLib, src/SmartIMSLibrary, sql00000). Not the
' RemObjects code: only the members the project calls, over this stand-in's own wire format.
Imports System.Collections.Generic
Imports System.IO

Namespace RemObjects.SDK

    ''' <summary>How a string travels; the number is what the generated code casts (1, 2).</summary>
    Public Enum StreamingFormat
        [Default] = 0
        WideString = 1
        AnsiString = 2
        Utf8String = 3
    End Enum

    Public Enum ParameterDirection
        Input = 0
        Result = 1
    End Enum

    ''' <summary>Request, reply, or a reply carrying a server error.</summary>
    Friend Enum MessageType As Byte
        Request = 0
        Response = 1
        [Exception] = 2
    End Enum

    ''' <summary>A message as proxies and channels see it: named values in, named values out.</summary>
    Public Interface IMessage
        Property ContentType As String
        Sub InitializeRequestMessage(ByVal aChannel As IClientChannel, ByVal aLibraryName As String, ByVal aInterfaceName As String, ByVal aMessageName As String)
        Sub FinalizeMessage()
        Sub Clear()
        Function Clone() As IMessage
        Sub WriteToStream(ByVal aStream As Stream)
        Sub ReadFromStream(ByVal aStream As Stream)
        Sub WriteWideString(ByVal aName As String, ByVal aValue As String)
        Sub WriteAnsiString(ByVal aName As String, ByVal aValue As String)
        Sub WriteUtf8String(ByVal aName As String, ByVal aValue As String)
        Sub WriteInt32(ByVal aName As String, ByVal aValue As Integer)
        Sub WriteBoolean(ByVal aName As String, ByVal aValue As Boolean)
        Sub WriteDateTime(ByVal aName As String, ByVal aValue As DateTime)
        Sub WriteBinary(ByVal aName As String, ByVal aValue As Types.Binary)
        Sub Write(ByVal aName As String, ByVal aValue As Object, ByVal aType As Type, ByVal aFormat As StreamingFormat)
        Function ReadWideString(ByVal aName As String) As String
        Function ReadAnsiString(ByVal aName As String) As String
        Function ReadUtf8String(ByVal aName As String) As String
        Function ReadInt32(ByVal aName As String) As Integer
        Function ReadBoolean(ByVal aName As String) As Boolean
        Function ReadDateTime(ByVal aName As String) As DateTime
        Function ReadBinary(ByVal aName As String) As Types.Binary
        Function Read(ByVal aName As String, ByVal aType As Type, ByVal aFormat As StreamingFormat) As Object
    End Interface

    Public Interface IClientChannel
        ''' <summary>Sends the message and reads the reply into the same message.</summary>
        Sub Dispatch(ByVal aMessage As IMessage)
        Function AsyncDispatch(ByVal aMessage As IMessage, ByVal aCallback As AsyncCallback, ByVal aUserData As Object) As IAsyncResult
    End Interface

    Public Interface IClientAsyncResult
        Inherits IAsyncResult
        ''' <summary>Waits for the reply; rethrows the dispatch's failure.</summary>
        ReadOnly Property Message As IMessage
    End Interface

    Public Interface IRemoteService
        Property ServiceName As String
        Property Channel As IClientChannel
        Property Message As IMessage
    End Interface

    Public Interface IROService
    End Interface

    Public Interface IROService_Async
    End Interface

    Public Interface IROEventSink
    End Interface

    Public Interface IROEventSinkHandlers
        ReadOnly Property Count As Integer
        Default ReadOnly Property Item(ByVal aIndex As Integer) As IROEventSink
    End Interface

    ''' <summary>Raised on the client when the server's reply carries an error; Message is the server's text.</summary>
    Public Class ServerException
        Inherits Exception
        Public Sub New(ByVal aMessage As String)
            MyBase.New(aMessage)
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class RemotableAttribute
        Inherits Attribute
        Private FActivatorClass As Type
        Public Property ActivatorClass As Type
            Get
                Return Me.FActivatorClass
            End Get
            Set(ByVal value As Type)
                Me.FActivatorClass = value
            End Set
        End Property
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class ActivatorAttribute
        Inherits Attribute
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field Or AttributeTargets.Parameter)>
    Public Class StreamAsAttribute
        Inherits Attribute
        Private FFormat As StreamingFormat
        Public Sub New(ByVal aFormat As StreamingFormat)
            Me.FFormat = aFormat
        End Sub
        Public ReadOnly Property Format As StreamingFormat
            Get
                Return Me.FFormat
            End Get
        End Property
    End Class

    <AttributeUsage(AttributeTargets.Interface)>
    Public Class EventSinkAttribute
        Inherits Attribute
        Private FName As String
        Private FInvokerClass As Type
        Public Property Name As String
            Get
                Return Me.FName
            End Get
            Set(ByVal value As String)
                Me.FName = value
            End Set
        End Property
        Public Property InvokerClass As Type
            Get
                Return Me.FInvokerClass
            End Get
            Set(ByVal value As Type)
                Me.FInvokerClass = value
            End Set
        End Property
    End Class

    ''' <summary>Makes the instances a serializer fills for a complex type.</summary>
    Public MustInherit Class TypeActivator
        Public MustOverride Function CreateInstance() As Object
    End Class

    ''' <summary>Base of the generated classes that hand incoming events to their sinks.</summary>
    Public MustInherit Class EventSinkInvoker
    End Class

    ''' <summary>Disposes what was added to it, in order, when it is disposed.</summary>
    Public Class ObjectDisposer
        Implements IDisposable
        Private FObjects As List(Of Object)

        Public Sub New(ByVal aCapacity As Integer)
            Me.FObjects = New List(Of Object)(aCapacity)
        End Sub

        Public Sub Add(ByVal aObject As Object)
            Me.FObjects.Add(aObject)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each lObject As Object In Me.FObjects
                If TypeOf lObject Is IDisposable Then CType(lObject, IDisposable).Dispose()
            Next
            Me.FObjects.Clear()
        End Sub
    End Class

    ''' <summary>Names a server service with the channel and message its calls use.</summary>
    Public Class RemoteService
        Implements IRemoteService
        Private FServiceName As String
        Private FChannel As IClientChannel
        Private FMessage As IMessage

        Public Property ServiceName As String Implements IRemoteService.ServiceName
            Get
                Return Me.FServiceName
            End Get
            Set(ByVal value As String)
                Me.FServiceName = value
            End Set
        End Property

        Public Property Channel As IClientChannel Implements IRemoteService.Channel
            Get
                Return Me.FChannel
            End Get
            Set(ByVal value As IClientChannel)
                Me.FChannel = value
            End Set
        End Property

        Public Property Message As IMessage Implements IRemoteService.Message
            Get
                Return Me.FMessage
            End Get
            Set(ByVal value As IMessage)
                Me.FMessage = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Base of the generated proxies. Each call works on its own copy of the message (same
    ''' ClientID, so the same server session), so calls from several threads do not mix.
    ''' </summary>
    Public MustInherit Class Proxy
        Private FMessage As IMessage
        Private FClientChannel As IClientChannel
        Private FOverrideInterfaceName As String

        Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel)
            Me.New(aMessage, aClientChannel, Nothing)
        End Sub

        Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel, ByVal aOverrideInterfaceName As String)
            Me.FMessage = aMessage
            Me.FClientChannel = aClientChannel
            Me.FOverrideInterfaceName = aOverrideInterfaceName
        End Sub

        Public Sub New(ByVal aRemoteService As IRemoteService)
            Me.New(aRemoteService.Message, aRemoteService.Channel, Nothing)
        End Sub

        Public Sub New(ByVal aRemoteService As IRemoteService, ByVal aOverrideInterfaceName As String)
            Me.New(aRemoteService.Message, aRemoteService.Channel, aOverrideInterfaceName)
        End Sub

        Protected MustOverride Function __GetInterfaceName() As String

        Protected Function __GetActiveInterfaceName() As String
            If String.IsNullOrEmpty(Me.FOverrideInterfaceName) Then Return Me.__GetInterfaceName()
            Return Me.FOverrideInterfaceName
        End Function

        Protected Function __GetMessage() As IMessage
            Return Me.FMessage.Clone()
        End Function

        Protected ReadOnly Property __ClientChannel As IClientChannel
            Get
                Return Me.FClientChannel
            End Get
        End Property
    End Class

    ''' <summary>Base of the generated Begin/End proxies.</summary>
    Public MustInherit Class AsyncProxy
        Inherits Proxy

        Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel)
            MyBase.New(aMessage, aClientChannel)
        End Sub

        Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel, ByVal aOverrideInterfaceName As String)
            MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
        End Sub

        Public Sub New(ByVal aRemoteService As IRemoteService)
            MyBase.New(aRemoteService)
        End Sub

        Public Sub New(ByVal aRemoteService As IRemoteService, ByVal aOverrideInterfaceName As String)
            MyBase.New(aRemoteService, aOverrideInterfaceName)
        End Sub
    End Class

End Namespace

Namespace RemObjects.SDK.Types

    ''' <summary>A block of bytes passed as one value.</summary>
    Public Class Binary
        Inherits MemoryStream

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal aBytes As Byte())
            MyBase.New()
            Me.Write(aBytes, 0, aBytes.Length)
            Me.Position = 0
        End Sub
    End Class

    ''' <summary>Base of the generated structures; they write and read their own fields.</summary>
    Public MustInherit Class ComplexType
        Implements System.ComponentModel.INotifyPropertyChanged

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub TriggerPropertyChanged(ByVal aPropertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(aPropertyName))
        End Sub

        Public MustOverride Sub ReadComplex(ByVal aSerializer As Serializer)
        Public MustOverride Sub WriteComplex(ByVal aSerializer As Serializer)
    End Class

End Namespace
