' Binds this user control to a host-supplied test object and keeps the two in step. The host calls
' RunTimeInit first, which stores the test's key and casts it to cls12xConstant; every other
' member reads or writes OwnerTest, so they depend on that call. The check box and combo handlers
' write settings straight into OwnerTest and refresh the dependent labels. Events from OwnerTest
' flow back to refresh the results grid and the elapsed-time label.
Imports System.Windows.Forms
Imports Quasi97

Partial Public Class uc12xConstant
    Inherits System.Windows.Forms.UserControl
    Implements Quasi97.iQSTUserControl

    Public WithEvents lblElapsedTime As System.Windows.Forms.Label

    Public Property OwnerTestKey() As String Implements iQSTUserControl.OwnerTestKey
        Get
            Return _OwnerTestKey
        End Get
        Set(ByVal value As String)
            _OwnerTestKey = value
        End Set
    End Property

    Public ReadOnly Property LongLabel() As String Implements iQSTUserControl.LongLabel
        Get
            Return OwnerTest.TestIDandSetup
        End Get
    End Property

    Public ReadOnly Property ShortLabel() As String Implements iQSTUserControl.ShortLabel
        Get
            Return OwnerTest.TestIDandSetup
        End Get
    End Property


    Public ReadOnly Property MenuPTR() As Windows.Forms.UserControl Implements iQSTUserControl.MenuPTR
        Get
            Return Me
        End Get
    End Property


    ''' <summary>
    ''' Selecting a result index has no effect on this control.
    ''' </summary>
    Public Sub PickResult(rsidx As Short) Implements iQSTUserControl.PickResult

    End Sub

    Public Sub RunTimeInit(ByRef lOwnerTest As clsQSTTestNET) Implements iQSTUserControl.RunTimeInit
        Me.OwnerTestKey = lOwnerTest.Key
        ' CType throws if the supplied test is not a cls12xConstant.
        OwnerTest = CType(lOwnerTest, cls12xConstant)


    End Sub


    Private Sub cmbStressON_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbStressON.SelectedIndexChanged
        ' Returns before anything is written while Activate is Nothing.
        If Me.Activate Is Nothing Then Exit Sub

        ' The combo index is zero-based and StressOn is offset by one, so index 0 stores 1.
        OwnerTest.StressOn = cmbStressON.SelectedIndex + 1
        updateStressOutlabels()
        ' The bias-mode list is refilled with a flag that is True only when stress is on the Read
        ' pins.
        FillBiasModeCMB(dtStressBiasModes, OwnerTest.StressOn = cls2xBarG3.eELGPins.Read)
        updateMaxVWarning()

    End Sub


    Private Sub Ownertest_NewInfoAvailable() Handles OwnerTest.NewInfoAvailable
        ' The event can arrive off the UI thread, so Invoke re-enters this method on the UI thread
        ' before the grid is touched.
        If Me.InvokeRequired = True Then
            Me.Invoke(New MethodInvoker(AddressOf Ownertest_NewInfoAvailable))
        Else
            grdStats.DataSource = OwnerTest.colResults(0).Results
        End If
    End Sub

    Private Sub OwnerTest_UpdateElapsedTime(ByVal ElapsedTime As String) Handles OwnerTest.UpdateElapsedTime
        lblElapsedTime.Text = ElapsedTime
    End Sub

    Private Sub updateStressOutlabels()
        Dim s As String = ""
        If OwnerTest.StressOn = cls2xBarG3.eELGPins.Read Then
            s = "Read Bias"
        Else
            s = "ELG Bias"
        End If
        For Each chk As CheckBox In chkReadStress
            chk.Text = s
        Next
    End Sub

    Private Sub updateMaxVWarning()
        ' Each warning shows only when the channel 0 mode is something other than Bias.
        lblStressVWarning.Visible = (OwnerTest.ReadMode(0) <> cls2xBarG3.EAuxMode.Bias)
        lblMaxVWarning.Visible = (OwnerTest.AuxMode(0) <> cls2xBarG3.EAuxMode.Bias)

        ' The stress limit is 2V for Read, otherwise 7.5V when feature bit 16 is set and 5V when
        ' it is not.
        If OwnerTest.StressOn = cls2xBarG3.eELGPins.Read Then
            lblStressVWarning.Text = "(Max 2V)"
        Else
            If qst.Barx2G3Parameters.CheckFeatureBit(16) Then
                lblStressVWarning.Text = "(Max 7.5V)"
            Else
                lblStressVWarning.Text = "(Max 5V)"
            End If
        End If

        If qst.Barx2G3Parameters.CheckFeatureBit(16) Then
            lblMaxVWarning.Text = "(Max 7.5V)"
        Else
            lblMaxVWarning.Text = "(Max 5V)"
        End If
    End Sub

    Private Sub chkAuxRes_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAuxRes.CheckedChanged
        OwnerTest.MeasureAuxR = chkAuxRes.Checked
    End Sub

    Private Sub chkRetuneV_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRetuneV.CheckedChanged
        OwnerTest.ReAdjustStressVBias = chkRetuneV.Checked
    End Sub

End Class
