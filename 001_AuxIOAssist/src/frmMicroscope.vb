''' <summary>
''' Form with Open and Close buttons that set OpenShutter on DeviceObj to True or False. At load,
''' both buttons are enabled only if the device's Intrf reports Present.
''' </summary>
Friend Class frmMicroscope

    Public DeviceObj As clsMicroscopePS
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        If DeviceObj IsNot Nothing Then DeviceObj.OpenShutter = False
    End Sub

    Private Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click
        If DeviceObj IsNot Nothing Then DeviceObj.OpenShutter = True
    End Sub

    Private Sub frmMicroscope_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Load uses DeviceObj without a Nothing check, so DeviceObj must be assigned before the
        ' form loads. The click handlers skip the call when it is Nothing.
        cmdClose.Enabled = DeviceObj.Intrf.Present()
        cmdOpen.Enabled = cmdClose.Enabled
    End Sub


End Class
