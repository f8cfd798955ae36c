' Stand-in for the maker's SmartAccLibrary, which cannot be had here: the error list, the
' TripleDES security helper and its keys, with the members that the program calls.
Imports System.Collections.Generic
Imports System.Security.Cryptography
Imports System.Text

Namespace SmartAccLibrary

    ''' <summary>
    ''' The list of error messages that a call fills; Text gives one message a line.
    ''' </summary>
    Public Class SmartAccErrMsgList
        Private FMessages As New List(Of String)

        Public Sub Add(ByVal sMessage As String)
            Me.FMessages.Add(sMessage)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.FMessages.Count
            End Get
        End Property

        Public ReadOnly Property Text() As String
            Get
                Return String.Join(Environment.NewLine, Me.FMessages.ToArray)
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Me.Text
        End Function
    End Class

    ''' <summary>
    ''' The key and IV that the client and the server share (this stand-in's own values).
    ''' </summary>
    Public Class SmartAccSecureKey
        Public Const SmartTripleDesKey As String = "IBankStandInTripleDESKey"
        Public Const SmartTripleDesIV As String = "IBankIV8"
    End Class

    Namespace CommonLib
        Friend Class CommonLibMarker
        End Class
    End Namespace

    Namespace SmartAccLibrary
        Friend Class SmartAccLibraryMarker
        End Class
    End Namespace

    Namespace SmartAcc.Security

        ''' <summary>
        ''' TripleDES (CBC, PKCS7) over UTF-8 text, Base64 on the wire.
        ''' </summary>
        Public Class SmartAccSecurity
            Private FKey() As Byte
            Private FIV() As Byte

            Public Sub New(ByVal sKey As String, ByVal sIV As String)
                Me.FKey = Encoding.ASCII.GetBytes(sKey)
                Me.FIV = Encoding.ASCII.GetBytes(sIV)
            End Sub

            Public Function Encrypt(ByVal sText As String) As String
                Using Des As TripleDES = TripleDES.Create()
                    Dim Data() As Byte = Encoding.UTF8.GetBytes(If(sText, String.Empty))
                    Using Transform As ICryptoTransform = Des.CreateEncryptor(Me.FKey, Me.FIV)
                        Return Convert.ToBase64String(Transform.TransformFinalBlock(Data, 0, Data.Length))
                    End Using
                End Using
            End Function

            Public Function Decrypt(ByVal sText As String) As String
                Using Des As TripleDES = TripleDES.Create()
                    Dim Data() As Byte = Convert.FromBase64String(sText)
                    Using Transform As ICryptoTransform = Des.CreateDecryptor(Me.FKey, Me.FIV)
                        Return Encoding.UTF8.GetString(Transform.TransformFinalBlock(Data, 0, Data.Length))
                    End Using
                End Using
            End Function
        End Class
    End Namespace
End Namespace
