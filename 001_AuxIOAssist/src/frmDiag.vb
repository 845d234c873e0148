' Diagnostic form for a device reached through DeviceObj. It averages ADC readings and rates them
' against the device's sensor threshold, and it reads and sets four relays through paired radio
' buttons. It also sends a raw command byte and shows the device description. Load reads DeviceObj
' without a Nothing check, so DeviceObj must be set before the form loads. Serial bytes are passed
' from the port's event thread to the UI thread and shown as hex.
Option Strict Off
Option Explicit On
Friend Class frmDiag
    Inherits System.Windows.Forms.Form

    Public DeviceObj As clsIF
    ''' <summary>
    ''' While True, relay radio-button changes made by code are not sent back to the device.
    ''' </summary>
    Dim UpdatingForm As Boolean
    Public DID() As System.Windows.Forms.Label
    Public lblRelay() As System.Windows.Forms.Label
    Public optRelay() As System.Windows.Forms.RadioButton


    Private rdel As MethodInvoker = New MethodInvoker(AddressOf Me.readcominput)
    ''' <summary>
    ''' When enabled by the continuous-read checkbox, each tick runs cmdMeasure_Click again.
    ''' </summary>
    Private tmr As Timer = New Timer With {.Interval = 100, .Enabled = False}
  
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub cmdMeasure_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMeasure.Click
        If DeviceObj Is Nothing Then Exit Sub
        ' Zero or non-numeric text stops here, so the average below never divides by zero.
        If Val(txtAVG.Text) = 0 Then Exit Sub
        cmdMeasure.Enabled = False

        Dim temp As Double
        Dim i As Integer
        ' After the loop i is one past the count, so i - 1 is the number of readings; for "4", i
        ' ends at 5 and the sum is divided by 4.
        For i = 1 To Int32.Parse(txtAVG.Text)
            temp = temp + DeviceObj.gReadADC(CShort(cmbADC.SelectedIndex), CShort(cmbADCMode.SelectedIndex))
        Next
        txtADC.Text = (temp / (i - 1)).ToString("F5")
        ' A mean below SensorThreshold shows OFF; a mean equal to or above it shows ON.
        If (temp / (i - 1)) < DeviceObj.SensorThreshold Then
            txtONOFF.Text = "OFF"
        Else
            txtONOFF.Text = "ON"
        End If

        cmdMeasure.Enabled = True
    End Sub

    Private Sub cmdOut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOut.Click
        If DeviceObj Is Nothing Then Exit Sub
        ' The text must parse as a byte from 0 to 255, which is then cast to a clsIF.Commands
        ' value.
        DeviceObj.SetData(CType(Byte.Parse(txtOut.Text), clsIF.Commands), True, Nothing)
    End Sub

    Public Sub cmdRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRead.Click
        Dim i As Short
        If DeviceObj Is Nothing Then Exit Sub

        UpdatingForm = True

        ' Relay i owns buttons 2i (OFF) and 2i+1 (ON); relay 2 uses buttons 4 and 5.
        For i = 0 To 3
            If DeviceObj.GetRelay(i) Then
                optRelay(i * 2 + 1).Checked = True
            Else
                optRelay(i * 2).Checked = True
            End If
        Next
        UpdatingForm = False
    End Sub

    Private Sub cmdReadDesc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReadDesc.Click
        If DeviceObj Is Nothing Then Exit Sub

        Dim part() As String
        ' The description needs at least five semicolon-separated fields, which fill the DID
        ' labels in order.
        part = DeviceObj.GetDeviceDesc.Split(";")
        Me.DID(0).Text = part(0)
        Me.DID(1).Text = part(1)
        Me.DID(2).Text = part(2)
        Me.DID(3).Text = part(3)
        Me.DID(4).Text = part(4)

    End Sub


    Private Sub frmDiag_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.DID = New System.Windows.Forms.Label(4) {Me._DID_0, Me._DID_1, Me._DID_2, Me._DID_3, Me._DID_4}
        Me.lblRelay = New System.Windows.Forms.Label(3) {Me._lblRelay_0, Me._lblRelay_1, Me._lblRelay_2, Me._lblRelay_3}
        Me.optRelay = New System.Windows.Forms.RadioButton(7) {Me._optRelay_0, Me._optRelay_1, Me._optRelay_2, Me._optRelay_3, Me._optRelay_4, Me._optRelay_5, Me._optRelay_6, Me._optRelay_7}
        AddHandler tmr.Tick, AddressOf cmdMeasure_Click
        For Each rb As System.Windows.Forms.RadioButton In optRelay
            AddHandler rb.CheckedChanged, AddressOf optRelay_CheckedChanged
        Next
        UpdatingForm = True
        lblComm.Text = Str(DeviceObj.CommPort)

        cmbADC.SelectedIndex = 0
        cmbADCMode.SelectedIndex = 0

        ' UpdatingForm is still True from above, so the initial relay read does not write states
        ' back.
        cmdRead_Click(Me.cmdRead, New System.EventArgs())
        AddHandler DeviceObj.myRs232.DataReceived, AddressOf datareceivedHandler
    End Sub

    Private Sub optRelay_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Only the newly checked button acts, so each click in a pair sends one SetRelay.
        If Not CType(eventSender, System.Windows.Forms.RadioButton).Checked Then Exit Sub
        Dim Index As Integer = System.Array.IndexOf(optRelay, eventSender)

        If DeviceObj Is Nothing Or UpdatingForm Then Exit Sub

        'Even are OFF
        If Index Mod 2 = 0 Then
            ' Shifting right by one maps a button to its relay; button 5 gives relay 2, and
            ' because 5 is odd the relay is set ON.
            DeviceObj.SetRelay(CShort(Index >> 1), False)
        Else
            DeviceObj.SetRelay(CShort(Index >> 1), True)
        End If

    End Sub

    Private Sub datareceivedHandler(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        ' DataReceived fires off the UI thread, so readcominput is queued onto the form's thread.
        BeginInvoke(rdel)
    End Sub

    Private Sub frmDiag_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detaching stops later port events from invoking on the closed form.
        RemoveHandler DeviceObj.myRs232.DataReceived, AddressOf datareceivedHandler
        tmr.Dispose()
    End Sub

    Private Sub chkContinousRead_CheckedChanged(sender As Object, e As EventArgs) Handles chkContinousRead.CheckedChanged
        tmr.Enabled = Me.chkContinousRead.Checked
    End Sub
    Private Sub readcominput()
        ' Each event reads at most one byte, so a burst of several bytes shows only the first.
        If DeviceObj.myRs232.BytesToRead > 0 Then txtIn.Text = DeviceObj.myRs232.ReadByte.ToString("X")
    End Sub
End Class
