Namespace SmartIMSLibrary
''' <summary>
'''Stores user info after login
''' </summary>
'''<remarks>
'''Stores user info after login
'''</remarks>
<RemObjects.SDK.RemotableAttribute(ActivatorClass:=GetType(TUserInfo_Activator))> _
<System.Reflection.Obfuscation(Exclude:=True)> _
Public Class TUserInfo
    Inherits RemObjects.SDK.Types.ComplexType
      ''' <summary>
    '''Unique SmartIMS User ID
    ''' </summary>
    '''<remarks>
    '''Gets or sets the SmartIMS User ID.
    '''</remarks>
    <RemObjects.SDK.StreamAsAttribute(CType(1, RemObjects.SDK.StreamingFormat))> _
    Public Overridable Property UserID As String
        Get
            Return __UserID
        End Get
        Set(value As String)
            __UserID = value
            ' The literal must match the property name so bound listeners see the change.
            TriggerPropertyChanged("UserID")
        End Set
    End Property
    Private __UserID As String
    ''' <summary>
    '''Session ID
    ''' </summary>
    '''<remarks>
    '''Gets or sets the Session ID.
    '''</remarks>
    <RemObjects.SDK.StreamAsAttribute(CType(1, RemObjects.SDK.StreamingFormat))> _
    Public Overridable Property SessionID As String
        Get
            Return __SessionID
        End Get
        Set(value As String)
            __SessionID = value
            TriggerPropertyChanged("SessionID")
        End Set
    End Property
    Private __SessionID As String


    Public Overrides Sub ReadComplex(aSerializer As RemObjects.SDK.Serializer)
        ' Strict order reads UserID then SessionID, otherwise SessionID first. Each branch must
        ' match its WriteComplex branch, or the two values arrive swapped.
        If aSerializer.RecordStrictOrder Then
            Me.UserID = aSerializer.ReadWideString("UserID")
            Me.SessionID = aSerializer.ReadWideString("SessionID")
        Else
            Me.SessionID = aSerializer.ReadWideString("SessionID")
            Me.UserID = aSerializer.ReadWideString("UserID")
        End If
    End Sub
    ''' <summary>
    ''' Both values are written as wide strings, unlike the ANSI fields of TFileInfo.
    ''' </summary>
    Public Overrides Sub WriteComplex(aSerializer As RemObjects.SDK.Serializer)
        If aSerializer.RecordStrictOrder Then
            aSerializer.WriteWideString("UserID", Me.UserID)
            aSerializer.WriteWideString("SessionID", Me.SessionID)
        Else
            aSerializer.WriteWideString("SessionID", Me.SessionID)
            aSerializer.WriteWideString("UserID", Me.UserID)
        End If
    End Sub
End Class
End Namespace
