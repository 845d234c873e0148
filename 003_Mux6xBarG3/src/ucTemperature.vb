' Provides the settings and control panel for a temperature stress test object, which must be
' handed in through RunTimeInit before the control loads, because Load and every handler read
' OwnerTest. Load restores the stored settings into the text boxes, and each box writes a parsed
' value back when it loses focus. Run Stress sets the target temperature, then starts a timer that
' shows elapsed soak seconds. Disposal stops the timer and stores the settings again.
Option Strict Off
Option Explicit On

Imports Quasi97

Public Class ucTemperature
    Implements iQSTUserControl

    Public OwnerTest As clsTemperature
    Private SoakStartTime As Date
    Private Const ErrModId As String = "ucTemperature: "

    Public Property Activate() As System.Windows.Forms.MethodInvoker Implements iQSTUserControl.Activate

    ''' <summary>
    ''' Always returns Nothing, so this control supplies no chart image.
    ''' </summary>
    Public Function GetChart(SizeXmm As Integer, SizeYmm As Integer) As System.Drawing.Image Implements iQSTUserControl.GetChart
        Return Nothing
    End Function

    ''' <summary>
    ''' The long and short labels both return the same test ID and setup text.
    ''' </summary>
    Public ReadOnly Property LongLabel() As String Implements iQSTUserControl.LongLabel
        Get
            Return OwnerTest.TestIDandSetup
        End Get
    End Property

    Public ReadOnly Property MenuPTR() As System.Windows.Forms.UserControl Implements iQSTUserControl.MenuPTR
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property ShortLabel() As String Implements iQSTUserControl.ShortLabel
        Get
            Return OwnerTest.TestIDandSetup
        End Get
    End Property

    Public Property OwnerTestKey As String Implements iQSTUserControl.OwnerTestKey

    ''' <summary>
    ''' Picking a result has no effect on this control.
    ''' </summary>
    Public Sub PickResult(rsidx As Short) Implements iQSTUserControl.PickResult
    End Sub

    Public Sub RunTimeInit(ByRef lOwnerTest As Quasi97.clsQSTTestNET) Implements iQSTUserControl.RunTimeInit
        OwnerTestKey = lOwnerTest.Key
        OwnerTest = lOwnerTest
    End Sub

    Private Sub chkHeaterOff_checkedchanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles chkHeaterOff.CheckedChanged
        OwnerTest.HeaterOffAtTheEnd = chkHeaterOff.Checked
    End Sub

    Private Sub cmdCheck_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdCheck.Click
        ' "F1" keeps one decimal place, so a reading of 85.27 shows as "85.3".
        lblTemperature.Text = OwnerTest.GetTemperature().ToString("F1")
    End Sub

    Private Sub cmdHeaterOff_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdHeaterOff.Click
        ' Switches the heater off on ExTemperature directly, without touching the status timer or
        ' the abort flag.
        ExTemperature.HeaterOff()
    End Sub

    Private Sub cmdRunStress_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdRunStress.Click
        qst.QuasiParameters.AbortTest = False
        SoakStartTime = Date.FromOADate(0)
        lblSoakTime.Text = "-"
        OwnerTest.StartDate = Now
        ' The parentheses pass a copy of Timeout, so a ByRef parameter cannot write back to the
        ' property. Soak time is counted from when this call returns, not from the button press.
        OwnerTest.SetTemperature(OwnerTest.Temperature, (OwnerTest.Timeout))
        tmrStatus.Enabled = True
        SoakStartTime = Now
    End Sub

    Private Sub cmdShowTemp_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdShowTemp.Click
        If TempHOption IsNot Nothing Then
            TempHOption.ShowUserMenu()
        End If
    End Sub

    Private Sub cmdStressOff_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdStressOff.Click
        ' The abort flag is set, but the soak start time is kept; only the stopped timer keeps the
        ' label from changing.
        qst.QuasiParameters.AbortTest = True
        lblTemperature.Text = "-"
        lblSoakTime.Text = "-"
        lblTimeOut.Text = "-"
        tmrStatus.Enabled = False
    End Sub

    Private Sub myActivate()

    End Sub

    Private Sub ucTemperature_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' The guard makes a second Disposed event, or one on a control that was never initialized,
        ' skip StoreParameters.
        If OwnerTest IsNot Nothing Then
            tmrStatus.Enabled = False
            OwnerTest.StoreParameters()
            OwnerTest = Nothing
        End If
    End Sub

    Private Sub frmTemperature_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            OwnerTest.RestoreParameters()
            ' With Option Strict Off, the numeric settings convert to text implicitly here.
            txtTemperature.Text = OwnerTest.Temperature
            txtSoakTime.Text = OwnerTest.SoakTime
            txtTimeout.Text = OwnerTest.Timeout
            chkHeaterOff.Checked = OwnerTest.HeaterOffAtTheEnd
            tmrStatus.Interval = 200
            ' Activate is assigned only if every step above succeeds; after an exception it stays
            ' unset.
            Activate = AddressOf myActivate
        Catch ex As Exception
            ExceptionHandler("Load", ex, ErrModId)
        End Try
    End Sub

    Private Sub tmrStatus_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles tmrStatus.Tick
        If SoakStartTime <> Date.FromOADate(0) Then
            ' DateDiff counts whole-second boundaries, so a start at 10:00:00 read at 10:01:30.4
            ' shows 90. At the 200 ms interval, the same value repeats for about five ticks.
            lblSoakTime.Text = DateDiff(DateInterval.Second, SoakStartTime, Now)
        End If
    End Sub

    Private Sub txtSoakTime_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtSoakTime.Leave
        Dim NewSoakTime As Single
        ' Empty or non-numeric text is not stored; the box is then rewritten from the stored
        ' value, so "025" shows as "25".
        If Single.TryParse(txtSoakTime.Text, NewSoakTime) Then OwnerTest.SoakTime = NewSoakTime
        txtSoakTime.Text = OwnerTest.SoakTime
    End Sub

    Private Sub txtTemperature_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtTemperature.Leave
        Dim NewTemperature As Single
        ' As with soak time, invalid text keeps the previous temperature and is overwritten by it.
        If Single.TryParse(txtTemperature.Text, NewTemperature) Then OwnerTest.Temperature = NewTemperature
        txtTemperature.Text = OwnerTest.Temperature
    End Sub

    Private Sub txtTimeout_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtTimeout.Leave
        Dim NewTimeout As Integer
        ' Int32.TryParse accepts only whole numbers, so "3600.5" is not stored either.
        If Int32.TryParse(txtTimeout.Text, NewTimeout) Then OwnerTest.Timeout = NewTimeout
        txtTimeout.Text = OwnerTest.Timeout
    End Sub

End Class
