' Lets a user work a cls12xControl device by hand: one button reads the air-pressure, ambient and
' humidity sensors into the form, and two buttons switch the thermoelectric chiller on or off.
' Each handler disables all three buttons while it calls the device and enables them again
' afterwards.
Option Strict Off
Option Explicit On
Friend Class frm12xControl
    Inherits System.Windows.Forms.Form
    Private Const errModID As String = "frm12xControl:"
    ''' <summary>
    ''' The caller assigns this; while it is Nothing, every button handler returns without doing
    ''' anything.
    ''' </summary>
    Public DeviceObj As cls12xControl

    Private Sub cmdReadSensors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReadSensors.Click
        If DeviceObj Is Nothing Then Exit Sub
        Me.enableButtons(False)
        ' Green means the air-pressure check returned True; any other result shows black.
        If DeviceObj.GetAirPressure = True Then
            shpPresent.ForeColor = System.Drawing.Color.Green
        Else
            shpPresent.ForeColor = System.Drawing.Color.Black
        End If
        ' Ambient is shown to one decimal place (21.46 becomes 21.5) and humidity to two.
        lblAmbient.Text = CStr(Math.Round(DeviceObj.GetAmbient, 1))
        lblHumidity.Text = CStr(Math.Round(DeviceObj.GetHumidity, 2))
        Me.enableButtons(True)
    End Sub

    Private Sub cmdteChiller_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdteChiller.Click
        If DeviceObj Is Nothing Then Exit Sub
        Me.enableButtons(False)
        DeviceObj.tEChiller = True
        Me.enableButtons(True)
    End Sub

    Private Sub cmdTEChillerOFF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTEChillerOFF.Click
        If DeviceObj Is Nothing Then Exit Sub
        Me.enableButtons(False)
        DeviceObj.tEChiller = False
        Me.enableButtons(True)
    End Sub
    Public Sub enableButtons(ByRef doenab As Boolean)
        cmdteChiller.Enabled = doenab
        cmdTEChillerOFF.Enabled = doenab
        cmdReadSensors.Enabled = doenab
    End Sub

End Class
