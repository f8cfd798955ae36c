' Stand-in for the i-Bank application server (a RemObjects SDK / Data Abstract server), written for
' this project from its client's calls: start-up, settings and the HTTP listener.
' Usage: mono IBankServer.exe [--port N] [--sqlport N]
Imports System.Collections.Generic
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Threading
Imports RemObjects.SDK

Namespace IBankServer

    ''' <summary>What the server offers: its HTTP port and its named connections, in settings order.</summary>
    Public Class ServerSettings
        Private Const ConnectionPrefix As String = "Connection."
        Private FPort As Integer
        Private FConnections As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private FConnectionNames As New List(Of String)
        Private FDefaultConnection As String

        Public ReadOnly Property Port As Integer
            Get
                Return Me.FPort
            End Get
        End Property

        Public ReadOnly Property ConnectionNames As String()
            Get
                Return Me.FConnectionNames.ToArray()
            End Get
        End Property

        Public ReadOnly Property DefaultConnection As String
            Get
                Return Me.FDefaultConnection
            End Get
        End Property

        ''' <summary>The connection string of a named connection, or Nothing.</summary>
        Public Function ConnectionString(ByVal aName As String) As String
            Dim lValue As String = Nothing
            If aName IsNot Nothing AndAlso Me.FConnections.TryGetValue(aName, lValue) Then Return lValue
            Return Nothing
        End Function

        ''' <summary>Reads appSettings, then lets --port and --sqlport override them.</summary>
        Public Shared Function Load(ByVal aArgs As String()) As ServerSettings
            Dim lSettings As New ServerSettings()
            Dim lAppSettings = ConfigurationManager.AppSettings
            lSettings.FPort = If(String.IsNullOrEmpty(lAppSettings("Port")), 8000, Integer.Parse(lAppSettings("Port")))
            lSettings.FDefaultConnection = lAppSettings("DefaultConnection")
            For Each lKey As String In lAppSettings.AllKeys
                If lKey.StartsWith(ConnectionPrefix, StringComparison.OrdinalIgnoreCase) Then
                    Dim lName As String = lKey.Substring(ConnectionPrefix.Length)
                    lSettings.FConnectionNames.Add(lName)
                    lSettings.FConnections(lName) = lAppSettings(lKey)
                End If
            Next
            Dim i As Integer = 0
            While i < aArgs.Length
                Select Case aArgs(i).ToLowerInvariant()
                    Case "--port"
                        i += 1
                        lSettings.FPort = Integer.Parse(aArgs(i))
                    Case "--sqlport"
                        i += 1
                        For Each lName As String In lSettings.FConnectionNames
                            lSettings.FConnections(lName) = ServerSettings.WithSqlPort(lSettings.FConnections(lName), Integer.Parse(aArgs(i)))
                        Next
                    Case Else
                        Throw New ArgumentException("Unknown option " & aArgs(i) & ". Usage: IBankServer.exe [--port N] [--sqlport N]")
                End Select
                i += 1
            End While
            If String.IsNullOrEmpty(lSettings.FDefaultConnection) AndAlso lSettings.FConnectionNames.Count > 0 Then lSettings.FDefaultConnection = lSettings.FConnectionNames(0)
            Return lSettings
        End Function

        Private Shared Function WithSqlPort(ByVal aConnectionString As String, ByVal aPort As Integer) As String
            Dim lBuilder As New SqlConnectionStringBuilder(aConnectionString)
            Dim lHost As String = lBuilder.DataSource
            If lHost.Contains(",") Then lHost = lHost.Substring(0, lHost.IndexOf(","c))
            lBuilder.DataSource = lHost & "," & aPort.ToString()
            Return lBuilder.ConnectionString
        End Function
    End Class

    Public Module Program

        Public Function Main(ByVal aArgs As String()) As Integer
            Dim lSettings As ServerSettings
            Try
                lSettings = ServerSettings.Load(aArgs)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
                Return 2
            End Try

            Dim lServices As New IBankServices(lSettings)
            Dim lListener As New HttpListener()
            lListener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/bin/", lSettings.Port))
            lListener.Prefixes.Add(String.Format("http://localhost:{0}/bin/", lSettings.Port))
            lListener.Start()
            Console.WriteLine("IBankServer listening on http://127.0.0.1:{0}/bin", lSettings.Port)
            Console.Out.Flush()

            While True
                Dim lContext As HttpListenerContext = lListener.GetContext()
                ThreadPool.QueueUserWorkItem(Sub(state) Program.Serve(lServices, lContext))
            End While
            Return 0
        End Function

        ''' <summary>One request: read the message, run the call, answer with the reply or the error.</summary>
        Private Sub Serve(ByVal aServices As IBankServices, ByVal aContext As HttpListenerContext)
            Try
                Dim lMessage As New BinMessage()
                lMessage.EnforceMaxMessageSize = False
                lMessage.UseCompression = True
                Try
                    If aContext.Request.HttpMethod <> "POST" Then Throw New InvalidDataException("POST a message here.")
                    lMessage.ReadFromStream(aContext.Request.InputStream)
                Catch ex As Exception
                    Program.Answer(aContext, 400, "text/plain", Text.Encoding.UTF8.GetBytes("IBankServer: " & ex.Message))
                    Return
                End Try

                Dim lStatus As Integer = 200
                Try
                    aServices.Invoke(lMessage)
                    Console.WriteLine("{0:HH:mm:ss} {1}.{2}", DateTime.Now, lMessage.InterfaceName, lMessage.MessageName)
                Catch ex As Exception
                    Dim lText As String = Program.ErrorText(ex)
                    Console.WriteLine("{0:HH:mm:ss} {1}.{2} failed: {3}", DateTime.Now, lMessage.InterfaceName, lMessage.MessageName, lText)
                    lMessage.InitializeErrorMessage(lText)
                    lStatus = 500
                End Try
                Using lBody As New MemoryStream()
                    lMessage.FinalizeMessage()
                    lMessage.WriteToStream(lBody)
                    Program.Answer(aContext, lStatus, lMessage.ContentType, lBody.ToArray())
                End Using
            Catch ex As Exception
                Console.Error.WriteLine("IBankServer: {0}", ex)
                Try
                    aContext.Response.Abort()
                Catch
                End Try
            End Try
        End Sub

        ''' <summary>SQL Server's own messages for a SQL error (Mono's SqlException.Message repeats them), else the exception's.</summary>
        Private Function ErrorText(ByVal aException As Exception) As String
            Dim lSqlException As SqlException = TryCast(aException, SqlException)
            If lSqlException Is Nothing OrElse lSqlException.Errors.Count = 0 Then Return aException.Message
            Dim lLines As New List(Of String)
            For Each lError As SqlError In lSqlException.Errors
                lLines.Add(lError.Message)
            Next
            Return String.Join(Environment.NewLine, lLines)
        End Function

        Private Sub Answer(ByVal aContext As HttpListenerContext, ByVal aStatus As Integer, ByVal aContentType As String, ByVal aBody As Byte())
            aContext.Response.StatusCode = aStatus
            aContext.Response.ContentType = aContentType
            aContext.Response.ContentLength64 = aBody.Length
            aContext.Response.OutputStream.Write(aBody, 0, aBody.Length)
            aContext.Response.OutputStream.Close()
        End Sub

    End Module

End Namespace
