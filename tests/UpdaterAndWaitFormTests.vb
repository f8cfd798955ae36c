''' <summary>
''' Check Updates through SmartUpdaterInfo, and the wait form that SmartWaitProgress runs on its own
''' thread.
''' </summary>
<Collection("Program")>
Public Class UpdaterAndWaitFormTests

    ''' <summary>
    ''' Copies the built stub updater into a temporary folder and stores its path in the settings.
    ''' After OpenSmartUpdater starts it, the test polls for up to 20 seconds for the log it writes,
    ''' which must contain exactly the program command.
    ''' </summary>
    <Fact>
    Public Sub CheckUpdatesStartsTheUpdaterStoredInTheSettings()
        Using Settings As New TemporarySettingsFile()
            Dim Folder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "updater-" & Guid.NewGuid().ToString("N"))
            System.IO.Directory.CreateDirectory(Folder)
            Dim Built As String = System.IO.Path.Combine(StandInServers.RepositoryRoot, "stubs", "SmartUpdater", "bin", "Debug", "net48", "SmartUpdater.exe")
            System.IO.File.Copy(Built, System.IO.Path.Combine(Folder, "SmartUpdater.exe"))
            SmartClientEmbeddedDB.Instance.UpdateSmartUpdaterPath(System.IO.Path.Combine(Folder, "SmartUpdater.exe"))

            SmartUpdaterInfo.OpenSmartUpdater()

            Dim LogFile As String = System.IO.Path.Combine(Folder, "SmartUpdater.log")
            Dim Deadline As DateTime = DateTime.Now.AddSeconds(20)
            ' The loop stops as soon as the log exists or the deadline passes. If the deadline
            ' passes first, the ReadAllText call below throws and the test fails.
            Do Until System.IO.File.Exists(LogFile) OrElse DateTime.Now > Deadline
                Threading.Thread.Sleep(100)
            Loop
            Assert.Equal(SmartUpdaterInfo.Instance.getProgramCommand(), System.IO.File.ReadAllText(LogFile).Trim())
            Assert.StartsWith("ProgramName=IBankSmartBizSQLClientSocket;ProgramVersion=2015.1;ProgramBuild=0003;ProgramPath=", SmartUpdaterInfo.Instance.getProgramCommand())
        End Using
    End Sub

    ''' <summary>
    ''' Records the thread on which the marquee form is shown, so the test can later wait for that
    ''' thread to end.
    ''' </summary>
    Private Class WatchedWaitProgress
        Inherits SmartWaitProgress

        Private FFormThread As Threading.Thread
        Public ReadOnly Property FormThread() As Threading.Thread
            Get
                Return Me.FFormThread
            End Get
        End Property

        Protected Overrides Sub ShowMarqueeForm()
            Me.FFormThread = Threading.Thread.CurrentThread
            MyBase.ShowMarqueeForm()
        End Sub
    End Class

    <Fact>
    Public Sub WaitFormShowsTheTextAndItsThreadEndsOnHide()
        Dim Progress As New WatchedWaitProgress
        Progress.ProgressShow("Connecting")
        Progress.ProgressUpdate("Downloading suppliers")
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(20)
        Dim WaitForm As SmartWaitProgressForm = Nothing
        ' The wait form runs on its own thread and the text update may arrive after the form
        ' opens, so the test polls the open forms every 50 ms for up to 20 seconds.
        Do Until (WaitForm IsNot Nothing AndAlso WaitForm.Marquee.Text = "Downloading suppliers") OrElse DateTime.Now > Deadline
            WaitForm = Application.OpenForms.OfType(Of SmartWaitProgressForm)().FirstOrDefault()
            Threading.Thread.Sleep(50)
        Loop
        Assert.NotNull(WaitForm)
        Assert.Equal("Downloading suppliers", WaitForm.Marquee.Text)
        Progress.ProgressHide()
        ' Join returns false if the form's thread is still alive after 20 seconds, so hiding the
        ' form must also end its thread.
        Assert.True(Progress.FormThread.Join(TimeSpan.FromSeconds(20)))
    End Sub
End Class
