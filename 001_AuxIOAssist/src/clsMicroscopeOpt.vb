Option Strict Off
Option Explicit On
Public Class clsMicroscopeOpt

    ''' <summary>
    ''' Listeners are late-bound and must expose writable Message and Progress properties. With
    ''' Option Strict Off, a listener without them fails only when UpdateUserFeedback runs.
    ''' </summary>
    Private Notifier As New List(Of Object)

    Public Sub AddNotifier(ByRef n As Object)
        ' A listener added twice is kept once, so it gets each message only once.
        If Notifier.Contains(n) Then Exit Sub
        Notifier.Add(n)
    End Sub
    Public Sub RemoveNotifier(ByRef n As Object)
        ' Removing a listener that was never added does nothing.
        If Notifier.Contains(n) Then Notifier.Remove(n)
    End Sub

    Private Const ErrModId As String = "clsMicroscope: "
    'These routines can be called from class to communicate with SMV2000
    Private curhdw As clsMicroscopePS 'hardware parameters

    Private WithEvents curIntrf As clsIF
    Private objfrmUser As New frmMicroscope
    Private objfrmDiag As New frmDiag

    ''' <summary>
    ''' Adds curhdw to colObjects and stores the five details in the propDetails column numbered by
    ''' the new count. The first entry goes in column 1, so column 0 is never filled here.
    ''' </summary>
    Private Sub AddEvent(ByRef UsrName As String, ByRef PropName As String, ByRef RestrChoice As Boolean, ByRef availlist As String, ByRef seqstress As Boolean, ByRef colObjects As Object, ByRef propDetails As String(,))
        colObjects.Add(curhdw)
        Dim indxitem As Short
        indxitem = colObjects.Count
        ' ReDim Preserve can only grow the last dimension, so the five rows (0 to 4) stay fixed
        ' and each call adds one column.
        ReDim Preserve propDetails(4, colObjects.Count)
        propDetails(0, indxitem) = UsrName
        propDetails(1, indxitem) = PropName
        propDetails(2, indxitem) = RestrChoice
        propDetails(3, indxitem) = availlist
        propDetails(4, indxitem) = seqstress
    End Sub

    Public Function GetUserControlClass() As String
        'Return name of control class and place in SmartControl panel
        'Optional method
        GetUserControlClass = ""
    End Function

    Public Sub ShowDiagnostics()
        'Display a form containing diagnostic information
        'Optional method
        If objfrmDiag.IsDisposed Then objfrmDiag = New frmDiag
        ' The diagnostics form gets the interface object, while the user form gets the whole
        ' parameter object.
        objfrmDiag.DeviceObj = curhdw.Intrf
        objfrmDiag.Show()
        objfrmDiag.BringToFront()
    End Sub

    Public Sub ShowUserMenu()
        'Display a form to allow user control of instrument
        'This should be same as UserControl as used in
        'SmartSolverV2000/SmartViewV2000
        'Optional method but recommended
        If objfrmUser.IsDisposed Then objfrmUser = New frmMicroscope
        objfrmUser.DeviceObj = curhdw
        objfrmUser.Show()
        objfrmUser.BringToFront()
    End Sub
    Public ReadOnly Property Present() As Boolean
        Get
            Present = True
        End Get

    End Property


    Public ReadOnly Property EventInterests() As Integer
        Get
            'this property must return number of events optical microscope and
            'other potential uses
            'needs to be supported
            EventInterests = eEventInt.eStartStop
        End Get
    End Property

    Public Sub UpdateUserFeedback(ByRef lastUserFeeback As String, ByRef prg As Single)
        Dim n As Object
        ' One Try covers the whole loop, so if one listener throws, the listeners after it miss
        ' that update.
        Try
            'Update all "listeners" of events for multicast functionality
            For Each n In Notifier
                n.Message = lastUserFeeback
                n.Progress = prg
            Next
        Catch Except As Exception
            ExceptionHandler(Except, ErrModId, "UpdateUserFeedback")
        End Try
    End Sub


    ''' <summary>
    ''' Must run before Status, StartStop, ShowDiagnostics or ShowUserMenu, because they
    ''' dereference curhdw or curIntrf. qs is ignored.
    ''' </summary>
    Public Sub Initialize3(ByVal currentapp As String, ByRef qs As Object)
        curhdw = New clsMicroscopePS
        ' curIntrf is assigned before Initialize is called, so any UserFeedback raised during
        ' Initialize already reaches the listeners.
        curIntrf = New clsIF
        curIntrf.Initialize(currentapp)
        curhdw.Intrf = curIntrf
        'qSettings is no longer need for Microscope option.
        'MsgQueue is no longer need for Microscope option
    End Sub
    Public Sub DetectAllNew(ByRef DevAr() As String)
        ' Uses a separate clsIF, so detection does not depend on Initialize3. Errors are reported
        ' under the name "DetectAll".
        Dim lastIf As New clsIF
        Try
            lastIf.DetectAll(DevAr)
        Catch Except As Exception
            ExceptionHandler(Except, ErrModId, "DetectAll")
        End Try
    End Sub

    Public Function ID() As String
        'Return a unique identifier for this object
        'Used for instance counting and to uniquely identify the underlying
        '  control to a hardware driver or other interface for identification
        ID = "AuxIOAssist.clsMicroscope"
    End Function

    Public Function CheckHealth(ByRef usrDescr As String, ByVal PartLoadedState As Byte) As Short
        CheckHealth = 0
    End Function

    Public Function Recover(ByRef usrDescr As String) As Short
        Recover = 0
    End Function

    Public ReadOnly Property Status() As Short
        Get
            'Bitwise status
            'htAvail 1 = all requisite hardware is accessible and functional
            'htStarted 2 = first half of instrument control (i.e. Initialization) complete
            Dim Sv As Short
            ' Only bit 1 is ever set here, so Status is always 0 or 1.
            If Not (curIntrf.Present) Then Sv = Sv Or HDWOptStat.Missing
            Status = Sv
        End Get
    End Property
    Public Sub NotifyOptionsUpdated()
        'app is doing cancel with regards to recipie
    End Sub
    Public Sub StartStop(ByRef doStart As Boolean)
        'need to turn on or off the ttl shutter
        curhdw.OpenShutter = doStart
    End Sub
    Public Sub ConnectHead(ByRef doconnect As Byte)
    End Sub
    Sub SetupOpenClose(ByVal DoOpen As Boolean)
    End Sub
    Public Sub Terminate()
        'clean-up link to hardware (e.g. Send shutdown command
        '     to turn off laser, filament, etc.)
        If Not (curhdw Is Nothing) Then curhdw.Intrf = Nothing
        objfrmDiag.Close()
        objfrmUser.DeviceObj = Nothing
        curhdw = Nothing
        objfrmDiag.DeviceObj = Nothing
        objfrmUser.Close()
        If Not (curIntrf Is Nothing) Then curIntrf.myRs232.Close()
        ' Clearing the WithEvents field detaches curIntrf_UserFeedback. Calls that use curhdw fail
        ' until Initialize3 runs again.
        curIntrf = Nothing
    End Sub
    Private Sub curIntrf_UserFeedback(ByRef stat As String, ByRef prg As Single) Handles curIntrf.UserFeedback
        'This occurs when user feedback from hardware control or lower level
        'dll occurs
        UpdateUserFeedback(stat, prg)
    End Sub

    Public Sub CurrentHeadInitiate(ByRef hdnum As Short)

        'Called before initialization and any other head specific options
        'this option does not need to be active for microscope option
    End Sub
    Public Sub CurrentHeadTerminate(ByVal hdNum As Short)
    End Sub
    Public Sub GetChannels(ByRef Channels() As Short)

        'this option does not need to be active for microscope option
    End Sub
    Public Function GetNewProperties2(ByRef propDetails As String(,)) As Object
        'Return arraylist containing properties that can be
        'set by user but which are not accessible to default system
        'These properties may be common to all probes in head or unique
        'to particular probe
        Return New ArrayList
    End Function


    Public WriteOnly Property NetHostCallBack() As Object
        Set(ByVal Value As Object)
        End Set
    End Property
    Public Sub SetChannels(ByRef Channels() As Short)
        'this option does not need to be active for microscope option

    End Sub
    Public ReadOnly Property UserControl() As String
        Get
            UserControl = ""
        End Get
    End Property
End Class
