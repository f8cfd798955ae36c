' Stand-in for Microsoft SQL Server written for this project: the console entry point.
' Usage: mono SqlServer.exe --data <folder> [--port N]
' It opens (or seeds) the databases in the data folder, listens on 127.0.0.1 and runs until killed.
Imports System.Configuration
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Threading

Module Program

    Function Main(ByVal args As String()) As Integer
        ' All numbers and dates the stand-in writes into SQL text use the invariant culture.
        CultureInfo.DefaultThreadCurrentCulture = CultureInfo.InvariantCulture
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture

        Dim sDataFolder As String = Nothing
        Dim iPort As Integer = 1433
        Dim sPort As String = ConfigurationManager.AppSettings("Port")
        If Not String.IsNullOrEmpty(sPort) Then iPort = Integer.Parse(sPort)

        Dim i As Integer = 0
        While i < args.Length
            Select Case args(i)
                Case "--data"
                    i += 1
                    If i < args.Length Then sDataFolder = args(i)
                Case "--port"
                    i += 1
                    If i < args.Length Then iPort = Integer.Parse(args(i))
                Case Else
                    Console.Error.WriteLine("Unknown argument: " & args(i))
                    Return 2
            End Select
            i += 1
        End While
        If String.IsNullOrEmpty(sDataFolder) Then
            Console.Error.WriteLine("Usage: mono SqlServer.exe --data <folder> [--port N]")
            Return 2
        End If

        ' Each "Login:<name>" setting is one SQL login, its value the password.
        Dim dLogins As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each sKey As String In ConfigurationManager.AppSettings.AllKeys
            If sKey.StartsWith("Login:", StringComparison.OrdinalIgnoreCase) Then
                dLogins(sKey.Substring(6)) = ConfigurationManager.AppSettings(sKey)
            End If
        Next

        Try
            Dim oHost As New SqlServerHost(sDataFolder, iPort, dLogins)
            oHost.Run()
        Catch ex As Exception
            Console.Error.WriteLine("SqlServer stopped: " & ex.ToString())
            Return 1
        End Try
        Return 0
    End Function

End Module
