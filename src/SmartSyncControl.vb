''' <summary>
''' Base control that holds the state of a sync process and the hooks that subclasses override to
''' run it. Its properties record whether auto-run is on, the auto-run interval value, the next run
''' time, start and end times, log detail and log list, result status, trigger method, whether
''' everything is downloaded, and a sync ID. SetProcessStart and SetProcessEnd stamp the times.
''' BeforeProcess, StartProcess and AfterProcess are empty here and do nothing unless overridden.
''' The Do...Now methods request an immediate run by setting the next run time to the current moment
''' and recording a manual trigger.
''' </summary>
Public Class SmartSyncControl
    ''' <summary>
    ''' The Do...Now methods set only Manual or ManualDownloadAll; nothing in this class assigns
    ''' Auto, but Auto equals 0, so it is the property's value before any assignment.
    ''' </summary>
    Public Enum ProcessTriggerMethodEnum
        Auto = 0
        Manual = 1
        ManualDownloadAll = 2
    End Enum

    ''' <summary>
    ''' Success is 0, so a new control reports Success in ProcessStatus until Failed is assigned.
    ''' </summary>
    Public Enum ProcessStatusEnum
        Success = 0
        Failed = 1
    End Enum

    Public Enum AcClientSocketSyncIDEnum
        PaymentVoucher = 1
        Supplier = 2
    End Enum

    Private FProcessAutoRunEnabled As Boolean
    Public Property ProcessAutoRunEnabled As Boolean
        Get
            Return FProcessAutoRunEnabled
        End Get
        Set(value As Boolean)
            FProcessAutoRunEnabled = value
        End Set
    End Property

    Private FProcessAutoRunInMinute As Integer
    Public Property ProcessAutoRunInMinute As Integer
        Get
            Return FProcessAutoRunInMinute
        End Get
        Set(value As Integer)
            FProcessAutoRunInMinute = value
        End Set
    End Property

    Private FProcessNextRunTime As Date
    Public Property ProcessNextRunTime As Date
        Get
            Return FProcessNextRunTime
        End Get
        Set(value As Date)
            FProcessNextRunTime = value
        End Set
    End Property

    Private FProcessStartTime As Date
    Public Property ProcessStartTime As Date
        Get
            Return FProcessStartTime
        End Get
        Set(value As Date)
            FProcessStartTime = value
        End Set
    End Property

    Private FProcessEndTime As Date
    Public Property ProcessEndTime As Date
        Get
            Return FProcessEndTime
        End Get
        Set(value As Date)
            FProcessEndTime = value
        End Set
    End Property

    Private FProcessIsDownloadAll As Boolean
    Public Property ProcessIsDownloadAll As Boolean
        Get
            Return FProcessIsDownloadAll
        End Get
        Set(value As Boolean)
            FProcessIsDownloadAll = value
        End Set
    End Property

    Private FProcessLogDetail As String
    Public Property ProcessLogDetail As String
        Get
            Return FProcessLogDetail
        End Get
        Set(value As String)
            FProcessLogDetail = value
        End Set
    End Property

    ''' <summary>
    ''' The class never creates a log list, so ProcessLog stays Nothing until a caller or subclass
    ''' assigns one.
    ''' </summary>
    Private FProcessLog As SmartAccErrMsgList
    Public Property ProcessLog As SmartAccErrMsgList
        Get
            Return FProcessLog
        End Get
        Set(value As SmartAccErrMsgList)
            FProcessLog = value
        End Set
    End Property

    Private FProcessStatus As ProcessStatusEnum
    Public Property ProcessStatus As ProcessStatusEnum
        Get
            Return FProcessStatus
        End Get
        Set(value As ProcessStatusEnum)
            FProcessStatus = value
        End Set
    End Property

    Private FProcessTriggerMethod As ProcessTriggerMethodEnum
    Public Property ProcessTriggerMethod As ProcessTriggerMethodEnum
        Get
            Return FProcessTriggerMethod
        End Get
        Set(value As ProcessTriggerMethodEnum)
            FProcessTriggerMethod = value
        End Set
    End Property

    Private FAcClientSocketSyncID As String
    Public Property AcClientSocketSyncID As String
        Get
            Return FAcClientSocketSyncID
        End Get
        Set(value As String)
            FAcClientSocketSyncID = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Application.DoEvents lets pending window messages run, so the UI can repaint between process
    ''' steps; SetProcessEnd does the same after stamping the end time.
    ''' </summary>
    Protected Overridable Sub SetProcessStart()
        ProcessStartTime = Now()

        Application.DoEvents()
    End Sub

    Protected Overridable Sub SetProcessEnd()
        ProcessEndTime = Now()

        Application.DoEvents()
    End Sub

    Protected Overridable Sub BeforeProcess()
    End Sub

    Protected Overridable Sub StartProcess()
    End Sub

    Protected Overridable Sub AfterProcess()
    End Sub

    ''' <summary>
    ''' DoUploadNow, DoProcessNow and DoUpdateNow make the same three assignments: a normal run
    ''' rather than download-all, due immediately, and triggered manually.
    ''' </summary>
    Protected Overridable Sub DoUploadNow()
        ProcessIsDownloadAll = False
        ProcessNextRunTime = Now()
        ProcessTriggerMethod = ProcessTriggerMethodEnum.Manual
    End Sub

    Protected Overridable Sub DoProcessNow()
        ProcessIsDownloadAll = False
        ProcessNextRunTime = Now()
        ProcessTriggerMethod = ProcessTriggerMethodEnum.Manual
    End Sub

    Protected Overridable Sub DoUpdateNow()
        ProcessIsDownloadAll = False
        ProcessNextRunTime = Now()
        ProcessTriggerMethod = ProcessTriggerMethodEnum.Manual
    End Sub

    ''' <summary>
    ''' Only this request turns ProcessIsDownloadAll on; the other Do...Now methods set it back to
    ''' False, so a later manual request made before the run reads the flag switches it off again.
    ''' </summary>
    Protected Overridable Sub DoDownloadAllNow()
        ProcessIsDownloadAll = True
        ProcessNextRunTime = Now()
        ProcessTriggerMethod = ProcessTriggerMethodEnum.ManualDownloadAll
    End Sub
End Class
