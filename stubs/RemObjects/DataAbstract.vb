' Stand-in for the RemObjects Data Abstract client (data streamer, remote data adapter, login
' service interfaces and proxies), written for this project from its callers (SmartConnectionLib,
' sql00000's designer, src/SmartIMSLibrary) and used by the i-Bank server stand-in.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports RemObjects.SDK
Imports RemObjects.SDK.Types

Namespace RemObjects.DataAbstract

    ''' <summary>
    ''' Packs DataTables into a Binary and back. Form: "DAB1", Int32 table count; per table its
    ''' name, Int32 column count, per column name and type code byte (TypeCode; 100 Byte(), 101
    ''' Guid; other types go as String), Int32 row count, then per row per column a byte (0 DBNull,
    ''' 1 value) and the value.
    ''' </summary>
    Public Class Bin2DataStreamer
        ''' <summary>
        ''' Imitates the Data Abstract client pieces this project calls. Bin2DataStreamer moves
        ''' DataTables in a layout of its own. The call descriptors and RemoteDataAdapter only hold
        ''' settings. The login proxy builds each call as a request message, dispatches it through
        ''' the channel, and reads Result and any ByRef value back from that same message before
        ''' clearing it.
        ''' </summary>
        Private Shared ReadOnly Signature As Byte() = Encoding.ASCII.GetBytes("DAB1")
        Private Const TypeBytes As Byte = 100
        Private Const TypeGuid As Byte = 101
        ''' <summary>
        ''' Only stored: nothing here reads it, so WriteDataTable always writes whole tables
        ''' whatever its value.
        ''' </summary>
        Private FSendReducedDelta As Boolean

        Public Property SendReducedDelta As Boolean
            Get
                Return Me.FSendReducedDelta
            End Get
            Set(ByVal value As Boolean)
                Me.FSendReducedDelta = value
            End Set
        End Property

        ''' <summary>Packs the columns and rows of aTable under aTableName.</summary>
        Public Function WriteDataTable(ByVal aTable As DataTable, ByVal aTableName As String) As Binary
            Dim lResult As New Binary()
            Dim lWriter As New BinaryWriter(lResult, Encoding.UTF8)
            lWriter.Write(Bin2DataStreamer.Signature)
            lWriter.Write(1)
            lWriter.Write(aTableName)
            lWriter.Write(aTable.Columns.Count)
            Dim lCodes(aTable.Columns.Count - 1) As Byte
            For i As Integer = 0 To aTable.Columns.Count - 1
                lCodes(i) = Bin2DataStreamer.CodeOf(aTable.Columns(i).DataType)
                lWriter.Write(aTable.Columns(i).ColumnName)
                lWriter.Write(lCodes(i))
            Next
            lWriter.Write(aTable.Rows.Count)
            For Each lRow As DataRow In aTable.Rows
                For i As Integer = 0 To aTable.Columns.Count - 1
                    Bin2DataStreamer.WriteValue(lWriter, lCodes(i), lRow(i))
                Next
            Next
            lWriter.Flush()
            lResult.Position = 0
            Return lResult
        End Function

        ''' <summary>
        ''' Fills aTable from the table named aTableName in aSource: aApplySchema adds the columns
        ''' aTable lacks, aApplyData adds the rows (values of columns aTable lacks are dropped).
        ''' </summary>
        Public Sub ReadDataTable(ByVal aSource As Binary, ByVal aTableName As String, ByVal aTable As DataTable, ByVal aApplySchema As Boolean, ByVal aApplyData As Boolean)
            Dim lReader As New BinaryReader(New MemoryStream(aSource.ToArray()), Encoding.UTF8)
            Dim lSignature As Byte() = lReader.ReadBytes(Bin2DataStreamer.Signature.Length)
            If Encoding.ASCII.GetString(lSignature) <> Encoding.ASCII.GetString(Bin2DataStreamer.Signature) Then Throw New InvalidDataException("The data is not a data stream of this format.")
            Dim lTableCount As Integer = lReader.ReadInt32()
            For t As Integer = 1 To lTableCount
                Dim lName As String = lReader.ReadString()
                Dim lTarget As Boolean = String.Equals(lName, aTableName, StringComparison.OrdinalIgnoreCase)
                Dim lColumnCount As Integer = lReader.ReadInt32()
                Dim lCodes(lColumnCount - 1) As Byte
                Dim lColumns(lColumnCount - 1) As DataColumn
                For i As Integer = 0 To lColumnCount - 1
                    Dim lColumnName As String = lReader.ReadString()
                    lCodes(i) = lReader.ReadByte()
                    If lTarget Then
                        lColumns(i) = If(aTable.Columns.Contains(lColumnName), aTable.Columns(lColumnName), Nothing)
                        If lColumns(i) Is Nothing AndAlso aApplySchema Then lColumns(i) = aTable.Columns.Add(lColumnName, Bin2DataStreamer.TypeFromCode(lCodes(i)))
                    End If
                Next
                Dim lRowCount As Integer = lReader.ReadInt32()
                If lTarget AndAlso aApplyData Then aTable.BeginLoadData()
                For r As Integer = 1 To lRowCount
                    Dim lRow As DataRow = If(lTarget AndAlso aApplyData, aTable.NewRow(), Nothing)
                    For i As Integer = 0 To lColumnCount - 1
                        Dim lValue As Object = Bin2DataStreamer.ReadValue(lReader, lCodes(i))
                        If lRow IsNot Nothing AndAlso lColumns(i) IsNot Nothing Then lRow(lColumns(i)) = lValue
                    Next
                    If lRow IsNot Nothing Then aTable.Rows.Add(lRow)
                Next
                If lTarget Then
                    If aApplyData Then aTable.EndLoadData() : aTable.AcceptChanges()
                    Return
                End If
            Next
            Throw New InvalidDataException(String.Format("Table ""{0}"" is not in the data stream.", aTableName))
        End Sub

        Private Shared Function CodeOf(ByVal aType As Type) As Byte
            If aType Is GetType(Byte()) Then Return TypeBytes
            If aType Is GetType(Guid) Then Return TypeGuid
            Select Case Type.GetTypeCode(aType)
                Case TypeCode.Boolean, TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal, TypeCode.DateTime
                    Return CByte(Type.GetTypeCode(aType))
            End Select
            Return CByte(TypeCode.String)
        End Function

        Private Shared Function TypeFromCode(ByVal aCode As Byte) As Type
            If aCode = TypeBytes Then Return GetType(Byte())
            If aCode = TypeGuid Then Return GetType(Guid)
            Return Type.GetType("System." & CType(aCode, TypeCode).ToString())
        End Function

        Private Shared Sub WriteValue(ByVal aWriter As BinaryWriter, ByVal aCode As Byte, ByVal aValue As Object)
            If aValue Is Nothing OrElse aValue Is DBNull.Value Then
                aWriter.Write(CByte(0))
                Return
            End If
            aWriter.Write(CByte(1))
            Select Case aCode
                Case TypeBytes
                    Dim lBytes As Byte() = CType(aValue, Byte())
                    aWriter.Write(lBytes.Length)
                    aWriter.Write(lBytes)
                Case TypeGuid : aWriter.Write(CType(aValue, Guid).ToByteArray())
                Case TypeCode.Boolean : aWriter.Write(CBool(aValue))
                Case TypeCode.Byte : aWriter.Write(CByte(aValue))
                Case TypeCode.Int16 : aWriter.Write(CShort(aValue))
                Case TypeCode.Int32 : aWriter.Write(CInt(aValue))
                Case TypeCode.Int64 : aWriter.Write(CLng(aValue))
                Case TypeCode.Single : aWriter.Write(CSng(aValue))
                Case TypeCode.Double : aWriter.Write(CDbl(aValue))
                Case TypeCode.Decimal : aWriter.Write(CDec(aValue))
                Case TypeCode.DateTime : aWriter.Write(CDate(aValue).ToBinary())
                Case Else : aWriter.Write(Convert.ToString(aValue, CultureInfo.InvariantCulture))
            End Select
        End Sub

        Private Shared Function ReadValue(ByVal aReader As BinaryReader, ByVal aCode As Byte) As Object
            If aReader.ReadByte() = 0 Then Return DBNull.Value
            Select Case aCode
                Case TypeBytes : Return aReader.ReadBytes(aReader.ReadInt32())
                Case TypeGuid : Return New Guid(aReader.ReadBytes(16))
                Case TypeCode.Boolean : Return aReader.ReadBoolean()
                Case TypeCode.Byte : Return aReader.ReadByte()
                Case TypeCode.Int16 : Return aReader.ReadInt16()
                Case TypeCode.Int32 : Return aReader.ReadInt32()
                Case TypeCode.Int64 : Return aReader.ReadInt64()
                Case TypeCode.Single : Return aReader.ReadSingle()
                Case TypeCode.Double : Return aReader.ReadDouble()
                Case TypeCode.Decimal : Return aReader.ReadDecimal()
                Case TypeCode.DateTime : Return DateTime.FromBinary(aReader.ReadInt64())
                Case Else : Return aReader.ReadString()
            End Select
        End Function
    End Class

    ''' <summary>One parameter of a remote call as the designer declares it.</summary>
    Public Class RequestParameter
        Private FName As String
        Private FTypeName As String
        Private FDirection As RemObjects.SDK.ParameterDirection

        Public Sub New(ByVal aName As String, ByVal aTypeName As String, ByVal aDirection As RemObjects.SDK.ParameterDirection)
            Me.FName = aName
            Me.FTypeName = aTypeName
            Me.FDirection = aDirection
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Me.FName
            End Get
        End Property

        Public ReadOnly Property TypeName As String
            Get
                Return Me.FTypeName
            End Get
        End Property

        Public ReadOnly Property Direction As RemObjects.SDK.ParameterDirection
            Get
                Return Me.FDirection
            End Get
        End Property
    End Class

    Public Class RequestParameterCollection
        Inherits List(Of RequestParameter)

        Public Overloads Function Add(ByVal aName As String, ByVal aTypeName As String, ByVal aDirection As RemObjects.SDK.ParameterDirection) As RequestParameter
            Dim lParameter As New RequestParameter(aName, aTypeName, aDirection)
            MyBase.Add(lParameter)
            Return lParameter
        End Function
    End Class

    ''' <summary>A server method the adapter calls, with its declared parameters.</summary>
    Public Class RemoteCall
        Private FMethodName As String
        Private FParameters As New RequestParameterCollection()

        Public Property MethodName As String
            Get
                Return Me.FMethodName
            End Get
            Set(ByVal value As String)
                Me.FMethodName = value
            End Set
        End Property

        Public ReadOnly Property Parameters As RequestParameterCollection
            Get
                Return Me.FParameters
            End Get
        End Property
    End Class

    Public Class DataRequestCall
        Inherits RemoteCall
        Private FOutgoingTableNamesParameter As String
        Private FIncomingDataParameter As String

        Public Property OutgoingTableNamesParameter As String
            Get
                Return Me.FOutgoingTableNamesParameter
            End Get
            Set(ByVal value As String)
                Me.FOutgoingTableNamesParameter = value
            End Set
        End Property

        Public Property IncomingDataParameter As String
            Get
                Return Me.FIncomingDataParameter
            End Get
            Set(ByVal value As String)
                Me.FIncomingDataParameter = value
            End Set
        End Property
    End Class

    Public Class DataUpdateCall
        Inherits RemoteCall
        Private FOutgoingDeltaParameter As String
        Private FIncomingDeltaParameter As String

        Public Property OutgoingDeltaParameter As String
            Get
                Return Me.FOutgoingDeltaParameter
            End Get
            Set(ByVal value As String)
                Me.FOutgoingDeltaParameter = value
            End Set
        End Property

        Public Property IncomingDeltaParameter As String
            Get
                Return Me.FIncomingDeltaParameter
            End Get
            Set(ByVal value As String)
                Me.FIncomingDeltaParameter = value
            End Set
        End Property
    End Class

    Public Class SchemaCall
        Inherits RemoteCall
        Private FIncomingSchemaParameter As String

        Public Property IncomingSchemaParameter As String
            Get
                Return Me.FIncomingSchemaParameter
            End Get
            Set(ByVal value As String)
                Me.FIncomingSchemaParameter = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds how data would be fetched from and sent to a remote service. The project only
    ''' configures it (its SQL goes through ISmartIMSService), so it has no fetch or update of its own.
    ''' </summary>
    Public Class RemoteDataAdapter
        Implements ISupportInitialize

        Private FRemoteService As IRemoteService
        Private FDataStreamer As Bin2DataStreamer
        Private FDynamicSelect As Boolean
        Private FScriptProvider As Object
        Private FDataRequestCall As New DataRequestCall()
        Private FDataUpdateCall As New DataUpdateCall()
        Private FSchemaCall As New SchemaCall()

        Public Property RemoteService As IRemoteService
            Get
                Return Me.FRemoteService
            End Get
            Set(ByVal value As IRemoteService)
                Me.FRemoteService = value
            End Set
        End Property

        Public Property DataStreamer As Bin2DataStreamer
            Get
                Return Me.FDataStreamer
            End Get
            Set(ByVal value As Bin2DataStreamer)
                Me.FDataStreamer = value
            End Set
        End Property

        Public Property DynamicSelect As Boolean
            Get
                Return Me.FDynamicSelect
            End Get
            Set(ByVal value As Boolean)
                Me.FDynamicSelect = value
            End Set
        End Property

        Public Property ScriptProvider As Object
            Get
                Return Me.FScriptProvider
            End Get
            Set(ByVal value As Object)
                Me.FScriptProvider = value
            End Set
        End Property

        Public ReadOnly Property DataRequestCall As DataRequestCall
            Get
                Return Me.FDataRequestCall
            End Get
        End Property

        Public ReadOnly Property DataUpdateCall As DataUpdateCall
            Get
                Return Me.FDataUpdateCall
            End Get
        End Property

        Public ReadOnly Property SchemaCall As SchemaCall
            Get
                Return Me.FSchemaCall
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace RemObjects.DataAbstract.Server

    ''' <summary>Who is signed in: filled by IMultiDbLoginServiceV5.Login.</summary>
    Public Class UserInfo
        Inherits ComplexType
        Private FUserID As String
        Private FSessionID As String

        Public Property UserID As String
            Get
                Return Me.FUserID
            End Get
            Set(ByVal value As String)
                Me.FUserID = value
                Me.TriggerPropertyChanged("UserID")
            End Set
        End Property

        Public Property SessionID As String
            Get
                Return Me.FSessionID
            End Get
            Set(ByVal value As String)
                Me.FSessionID = value
                Me.TriggerPropertyChanged("SessionID")
            End Set
        End Property

        Public Overrides Sub ReadComplex(ByVal aSerializer As Serializer)
            Me.UserID = aSerializer.ReadWideString("UserID")
            Me.SessionID = aSerializer.ReadWideString("SessionID")
        End Sub

        Public Overrides Sub WriteComplex(ByVal aSerializer As Serializer)
            aSerializer.WriteWideString("UserID", Me.UserID)
            aSerializer.WriteWideString("SessionID", Me.SessionID)
        End Sub
    End Class

    Public Interface IDataAbstractService
        Inherits IROService
    End Interface

    Public Interface IDataAbstractService_Async
        Inherits IROService_Async
    End Interface

    Public Interface IMultiDbLoginServiceV5
        Inherits IROService
        ''' <summary>Signs in to the named connection; on success aUserInfo gets the user and session.</summary>
        Function Login(ByVal aUserID As String, ByVal aPassword As String, ByVal aConnectionName As String, ByRef aUserInfo As UserInfo) As Boolean
        Sub Logout()
        Function GetConnectionNames() As String()
        Function GetDefaultConnectionName() As String
    End Interface

    Public Interface IMultiDbLoginServiceV5_Async
        Inherits IROService_Async
    End Interface

    ''' <summary>Sends the login service's calls through the message and channel.</summary>
    Public Class MultiDbLoginServiceV5_Proxy
        Inherits Proxy
        Implements IMultiDbLoginServiceV5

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

        Protected Overrides Function __GetInterfaceName() As String
            Return "MultiDbLoginService"
        End Function

        Public Overridable Function Login(ByVal aUserID As String, ByVal aPassword As String, ByVal aConnectionName As String, ByRef aUserInfo As UserInfo) As Boolean Implements IMultiDbLoginServiceV5.Login
            Dim lMessage As IMessage = Me.__GetMessage()
            lMessage.InitializeRequestMessage(Me.__ClientChannel, "DataAbstract", Me.__GetActiveInterfaceName(), "Login")
            lMessage.WriteWideString("aUserID", aUserID)
            lMessage.WriteWideString("aPassword", aPassword)
            lMessage.WriteWideString("aConnectionName", aConnectionName)
            lMessage.Write("aUserInfo", aUserInfo, GetType(UserInfo), StreamingFormat.Default)
            lMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(lMessage)
            Dim lResult As Boolean = lMessage.ReadBoolean("Result")
            aUserInfo = CType(lMessage.Read("aUserInfo", GetType(UserInfo), StreamingFormat.Default), UserInfo)
            lMessage.Clear()
            Return lResult
        End Function

        Public Overridable Sub Logout() Implements IMultiDbLoginServiceV5.Logout
            Dim lMessage As IMessage = Me.__GetMessage()
            lMessage.InitializeRequestMessage(Me.__ClientChannel, "DataAbstract", Me.__GetActiveInterfaceName(), "Logout")
            lMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(lMessage)
            lMessage.Clear()
        End Sub

        Public Overridable Function GetConnectionNames() As String() Implements IMultiDbLoginServiceV5.GetConnectionNames
            Dim lMessage As IMessage = Me.__GetMessage()
            lMessage.InitializeRequestMessage(Me.__ClientChannel, "DataAbstract", Me.__GetActiveInterfaceName(), "GetConnectionNames")
            lMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(lMessage)
            Dim lResult As String() = CType(lMessage.Read("Result", GetType(String()), StreamingFormat.Default), String())
            lMessage.Clear()
            Return lResult
        End Function

        Public Overridable Function GetDefaultConnectionName() As String Implements IMultiDbLoginServiceV5.GetDefaultConnectionName
            Dim lMessage As IMessage = Me.__GetMessage()
            lMessage.InitializeRequestMessage(Me.__ClientChannel, "DataAbstract", Me.__GetActiveInterfaceName(), "GetDefaultConnectionName")
            lMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(lMessage)
            Dim lResult As String = lMessage.ReadWideString("Result")
            lMessage.Clear()
            Return lResult
        End Function
    End Class

    ''' <summary>Base of the generated Begin/End proxies of login services.</summary>
    Public Class MultiDbLoginServiceV5_AsyncProxy
        Inherits AsyncProxy
        Implements IMultiDbLoginServiceV5_Async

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

        Protected Overrides Function __GetInterfaceName() As String
            Return "MultiDbLoginService"
        End Function
    End Class

End Namespace
