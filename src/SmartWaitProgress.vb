' Shows a marquee wait form on a separate thread while the calling thread keeps working.
' ProgressShow resets the shared text and hide flag, then starts the thread. ProgressUpdate
' changes the text, and ProgressHide sets the hide flag and waits for the thread to close the
' form. The two threads pass state only through SharedData, which the display loop reads under a
' lock.
Imports System.Threading
Imports System

Public Class SmartWaitProgress
    Private Shared FInstance As SmartWaitProgress

    ''' <summary>
    ''' SharedData is shared by all instances and is also the lock object, so the text and the hide
    ''' flag are read together in one locked step.
    ''' </summary>
    Private Shared SharedData As New SharedObject
    Private FMarqueeThread As Thread

    Private Class SharedObject
        Public ReadyToHideMarquee As Boolean
        Public ProgressText As String
    End Class

    Public Shared Function Instance() As SmartWaitProgress
        If FInstance Is Nothing Then
            FInstance = New SmartWaitProgress
        End If
        Return SmartWaitProgress.FInstance
    End Function

    Public Sub ProgressShow(Optional ProgressText As String = "")
        SharedData.ReadyToHideMarquee = False
        SharedData.ProgressText = ProgressText
        StartMarqueeThread()
    End Sub

    Public Sub ProgressUpdate(ProgressText As String)
        SyncLock SharedData
            SharedData.ProgressText = ProgressText
        End SyncLock
        Application.DoEvents()
    End Sub

    Public Sub ProgressHide()
        SyncLock SharedData
            SharedData.ProgressText = String.Empty
            SharedData.ReadyToHideMarquee = True
        End SyncLock
        ' Waits for that loop to end, so a ProgressShow that follows cannot reset the flag first.
        If FMarqueeThread IsNot Nothing Then FMarqueeThread.Join()
        Application.DoEvents()
    End Sub

    Protected Overridable Sub StartMarqueeThread()
        Dim newThread As New Thread( _
            New ThreadStart(AddressOf ShowMarqueeForm))
        FMarqueeThread = newThread
        newThread.Start()
    End Sub


    ''' <summary>
    ''' Runs on the marquee thread, which creates, shows and closes the form. Its own DoEvents loop
    ''' keeps the form painting, since this thread has no Application.Run.
    ''' </summary>
    Protected Overridable Sub ShowMarqueeForm()
        Dim waitForm As New SmartWaitProgressForm
        waitForm.Show()
        waitForm.Update()

        Do
            SyncLock SharedData
                If SharedData.ProgressText = String.Empty Then
                    waitForm.mpBar.Text = String.Empty
                Else
                    waitForm.mpBar.Text = SharedData.ProgressText
                End If

                If SharedData.ReadyToHideMarquee Then
                    Exit Do
                End If
            End SyncLock
            Application.DoEvents()
        Loop
        waitForm.Close()
    End Sub

End Class
