''' <summary>
''' Points SmartClientEmbeddedDB at a fresh copy of the shipped settings file for one test, and
''' back when disposed.
''' </summary>
Public Class TemporarySettingsFile
    Implements IDisposable

    Private FOldFile As String
    Private FFile As String

    Public Sub New()
        Me.FOldFile = SmartClientEmbeddedDB.Instance.DatasetFile
        Me.FFile = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ibank-test-" & Guid.NewGuid().ToString("N") & ".dat")
        System.IO.File.Copy(System.IO.Path.Combine(StandInServers.TestFolder, "SmartIBankSQLClientSocket.dat"), Me.FFile)
        SmartClientEmbeddedDB.Instance.DatasetFile = Me.FFile
        SmartClientEmbeddedDB.Instance.RefreshProperty()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SmartClientEmbeddedDB.Instance.DatasetFile = Me.FOldFile
        System.IO.File.Delete(Me.FFile)
    End Sub
End Class
