' Edits the settings of a twelve-channel constant stress test held in OwnerTest, and starts or
' stops that stress. Load restores the test's parameters and gathers the per-channel designer
' controls into twelve-element arrays. It wires one shared handler per array, fills the two mode
' combo boxes from DataTables and copies every stored value into the controls. After that, each
' handler writes a single edit straight back into OwnerTest, finding the channel from the sender's
' position in its array. Activate is assigned only at the end of Load, so the mode handlers that
' test it do nothing while Load is filling the combo boxes.
Imports System.Math
Imports Quasi97.clsQSTTestNET
Imports Quasi97.cls2xBarG3

Partial Public Class uc12xConstant
  Inherits System.Windows.Forms.UserControl
  Implements Quasi97.iQSTUserControl

  ''' <summary>
  ''' Load shows OwnerTest.StressOn here as SelectedIndex StressOn - 1, so a StressOn of 1 selects
  ''' the first item.
  ''' </summary>
  Public WithEvents cmbStressON As System.Windows.Forms.ComboBox
  Public WithEvents lblStressWhatCap As System.Windows.Forms.Label
  Protected WithEvents grdStats As System.Windows.Forms.DataGridView
  Public WithEvents chkAuxRes As System.Windows.Forms.CheckBox
  Public WithEvents chkRetuneV As System.Windows.Forms.CheckBox
  ''' <summary>
  ''' Every handler reads and writes this object. It must be set before Load, which calls
  ''' RestoreParameters on it first, and the Disposed handler clears it after storing the
  ''' parameters.
  ''' </summary>
  Public WithEvents OwnerTest As cls12xConstant

  Private Sub chkMeasureRes_checkedchanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMeasureRes.CheckedChanged
    Me.OwnerTest.MeasureStressRes = chkMeasureRes.Checked
  End Sub

  ''' <summary>
  ''' Attached to every aux check box in Load rather than by Handles. The sender's position in
  ''' chkAuxStress, from 0 to 11, is the channel index used in AuxOn.
  ''' </summary>
  Private Sub chkAuxStress_checkedchanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    Dim Index As Short = Array.IndexOf(chkAuxStress, eventSender)
    Me.OwnerTest.AuxOn(Index) = chkAuxStress(Index).Checked
  End Sub

  ''' <summary>
  ''' Same pattern as chkAuxStress_checkedchanged: the sender's position in chkReadStress selects
  ''' the StressBiasON entry.
  ''' </summary>
  Private Sub chkReadStress_checkedchanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    Dim Index As Short = Array.IndexOf(chkReadStress, eventSender)
    Me.OwnerTest.StressBiasON(Index) = chkReadStress(Index).Checked
  End Sub
  ''' <summary>
  ''' Same pattern: the sender's position in chkWriteStress selects the WriteOn entry.
  ''' </summary>
  Private Sub chkWriteStress_checkedchanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    Dim Index As Short = Array.IndexOf(chkWriteStress, eventSender)
    Me.OwnerTest.WriteOn(Index) = chkWriteStress(Index).Checked
  End Sub
  Private Sub cmbAuxMode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAuxMode.SelectedIndexChanged
    ' Activate is still Nothing while Load binds the DataSource and sets SelectedValue, so
    ' selection changes during loading are not written back.
    If Me.Activate IsNot Nothing Then

      ' SelectedItem is a row of dtAuxBiasModes, and ("V") reads its EAuxMode column. Mode element
      ' 0 governs all twelve channels, as RefreshBiasUnits shows.
      Me.OwnerTest.AuxMode(0) = cmbAuxMode.SelectedItem("V")
      RefreshBiasUnits(False)
      updateMaxVWarning()
    End If
  End Sub
  Private Sub cmbAuxUnits_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    Dim Index As Short = Array.IndexOf(cmbAuxUnits, eventSender)
    ' In VMode, RefreshBiasUnits forces every aux unit box to mV, which fires this handler.
    ' Skipping the store then keeps each channel's own AuxUnit, so switching back to a current
    ' mode shows the earlier units again.
    If Me.OwnerTest.AuxMode(0) <> EAuxMode.VMode Then
      Me.OwnerTest.AuxUnit(Index) = cmbAuxUnits(Index).SelectedIndex
    End If
  End Sub
  Private Sub cmbBiasMode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbBiasMode.SelectedIndexChanged
    ' The SelectedItem check also skips the moments when the bound list has no selected row.
    If Me.Activate IsNot Nothing AndAlso cmbBiasMode.SelectedItem IsNot Nothing Then
      Me.OwnerTest.ReadMode(0) = cmbBiasMode.SelectedItem("V")
      RefreshBiasUnits(True)
      updateMaxVWarning()
      ' When stress runs on the read pins in voltage mode, retuning is forced on and the box is
      ' locked. Any other combination unlocks the box but leaves its checked state as it was.
      If Me.OwnerTest.StressOn = Quasi97.cls2xBarG3.eELGPins.ReadPins And Me.OwnerTest.ReadMode(0) = Quasi97.cls2xBarG3.EAuxMode.VMode Then
        chkRetuneV.Checked = True
        chkRetuneV.Enabled = False
      Else
        chkRetuneV.Enabled = True
      End If
    End If
  End Sub
  ''' <summary>
  ''' True refreshes the read bias unit boxes from ReadMode(0), and False refreshes the aux unit
  ''' boxes from AuxMode(0). In VMode each box shows mV and is disabled; otherwise it shows that
  ''' channel's stored unit and is enabled.
  ''' </summary>
  Private Sub RefreshBiasUnits(ByRef readnotaux As Boolean)
    ' Index counts alongside For Each, starting at 0, so it depends on the arrays holding channels
    ' 0 to 11 in order, as Load builds them.
    Dim Index As Short
    If Not readnotaux Then
      For Each t As ComboBox In Me.cmbAuxUnits
        If Me.OwnerTest.AuxMode(0) = cls2xBarG3.EAuxMode.VMode Then
          t.SelectedIndex = cls12xConstant.eBiasUnits.mV
          t.Enabled = False
        Else
          t.SelectedIndex = Me.OwnerTest.AuxUnit(Index)
          t.Enabled = True
        End If
        Index += 1
      Next
    Else
      For Each t As ComboBox In Me.cmbBiasUnits
        If Me.OwnerTest.ReadMode(0) = cls2xBarG3.EAuxMode.VMode Then
          ' Unlike the aux side, cmbBiasUnits_SelectedIndexChanged stores any index change without
          ' a mode check. Forcing mV here therefore also writes mV into StressBiasUnit for each
          ' channel whose index changes.
          t.SelectedIndex = cls12xConstant.eBiasUnits.mV
          t.Enabled = False
        Else
          t.SelectedIndex = Me.OwnerTest.StressBiasUnit(Index)
          t.Enabled = True
        End If
        Index += 1
      Next
    End If
  End Sub


  ''' <summary>
  ''' Attached to every read bias unit box in Load. Every selection change, including one made by
  ''' code, goes straight into StressBiasUnit of the sender's channel.
  ''' </summary>
  Private Sub cmbBiasUnits_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    Dim Index As Short = Array.IndexOf(cmbBiasUnits, eventSender)
    Me.OwnerTest.StressBiasUnit(Index) = cmbBiasUnits(Index).SelectedIndex
  End Sub
  ''' <summary>
  ''' Copies all seven per-channel settings of the clicked button's channel to the other eleven
  ''' channels, then repaints every row from OwnerTest.
  ''' </summary>
  Private Sub cmdApplytoAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    Dim CH, Savech, Index As Short
    Savech = Array.IndexOf(cmdApplytoAll, eventSender)

    With Me.OwnerTest
      For CH = 1 To 11
        ' Offsets 1 to 11 reach every channel except the source. For example, Savech = 10 visits
        ' 11, 0, 1 and so on up to 9.
        Index = (Savech + CH) Mod 12 'wrap-around
        .WriteOn(Index) = .WriteOn(Savech)
        .StressBiasON(Index) = .StressBiasON(Savech)
        .AuxOn(Index) = .AuxOn(Savech)
        .AuxUnit(Index) = .AuxUnit(Savech)
        .StressBiasUnit(Index) = .StressBiasUnit(Savech)
        .StressBias(Index) = .StressBias(Savech)
        .AuxBias(Index) = .AuxBias(Savech)
      Next

      ' Repainting fires the per-channel handlers, which write back the values just copied.
      For CH = 0 To 11
        chkWriteStress(CH).Checked = .WriteOn(CH)
        chkReadStress(CH).Checked = .StressBiasON(CH)
        chkAuxStress(CH).Checked = .AuxOn(CH)
        cmbAuxUnits(CH).SelectedIndex = .AuxUnit(CH)
        cmbBiasUnits(CH).SelectedIndex = .StressBiasUnit(CH)
        txtReadBias(CH).Text = .StressBias(CH)
        txtAuxBias(CH).Text = .AuxBias(CH)
      Next
    End With

  End Sub

  Private Sub cmdRunStress_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRunStress.Click
    ' The buttons are toggled first, so only the stop button is available during a run.
    Me.cmdRunStress.Enabled = False
    Me.cmdStressOff.Enabled = True

    OwnerTest.StartDate = Now
    ' AbortTest is cleared so that an abort left from an earlier run does not end this one at
    ' once.
    qst.QuasiParameters.AbortTest = False
    ' RunStress is called with 1 here and with -1 from cmdStressOff_Click.
    Me.OwnerTest.RunStress(1)
  End Sub

  Private Sub cmdStressOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStressOff.Click
    Me.OwnerTest.RunStress(-1)
    Me.cmdStressOff.Enabled = False
    Me.cmdRunStress.Enabled = True
  End Sub
  Private Sub uc12xConstant_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    ' Storing before clearing OwnerTest keeps the edits made in this control. A later Disposed
    ' call then finds Nothing and does no more.
    If OwnerTest IsNot Nothing Then
      Me.OwnerTest.StoreParameters()
      OwnerTest = Nothing
    End If
  End Sub
  Private Sub uc12xConstant_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
  End Sub

  ''' <summary>
  ''' The order matters. Parameters are restored before any value is read, and the arrays are built
  ''' before handlers are wired and values copied. Columns exist before rows are filled, and
  ''' Activate is assigned last. Any exception goes to ExceptionHandler and skips the rest, which
  ''' leaves Activate as Nothing.
  ''' </summary>
  Private Sub frmSettings6x_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    Try
      Me.OwnerTest.RestoreParameters()

      ' In each of these arrays, the position is the channel number that the shared handlers
      ' recover with Array.IndexOf.
      shpPower = New LEDIndicator() {_shpPower_0, _shpPower_1, _shpPower_2, _shpPower_3, _
                                     _shpPower_4, _shpPower_5, _shpPower_6, _shpPower_7, _
                                     _shpPower_8, _shpPower_9, _shpPower_10, _shpPower_11}

      Me.chkAuxStress = New CheckBox() {Me._chkAuxStress_0, Me._chkAuxStress_1, Me._chkAuxStress_2, Me._chkAuxStress_3, _
                       Me._chkAuxStress_4, Me._chkAuxStress_5, Me._chkAuxStress_6, Me._chkAuxStress_7, _
                       Me._chkAuxStress_8, Me._chkAuxStress_9, Me._chkAuxStress_10, Me._chkAuxStress_11}

      Me.chkReadStress = New CheckBox() {Me._chkReadStress_0, Me._chkReadStress_1, Me._chkReadStress_2, Me._chkReadStress_3, _
                       Me._chkReadStress_4, Me._chkReadStress_5, Me._chkReadStress_6, Me._chkReadStress_7, _
                       Me._chkReadStress_8, Me._chkReadStress_9, Me._chkReadStress_10, Me._chkReadStress_11}

      Me.chkWriteStress = New CheckBox() {Me._chkWriteStress_0, Me._chkWriteStress_1, Me._chkWriteStress_2, Me._chkWriteStress_3, _
                       Me._chkWriteStress_4, Me._chkWriteStress_5, Me._chkWriteStress_6, Me._chkWriteStress_7, _
                       Me._chkWriteStress_8, Me._chkWriteStress_9, Me._chkWriteStress_10, Me._chkWriteStress_11}

      Me.cmbAuxUnits = New ComboBox() {Me._cmbAuxUnits_0, Me._cmbAuxUnits_1, Me._cmbAuxUnits_2, Me._cmbAuxUnits_3, _
                       Me._cmbAuxUnits_4, Me._cmbAuxUnits_5, Me._cmbAuxUnits_6, Me._cmbAuxUnits_7, _
                       Me._cmbAuxUnits_8, Me._cmbAuxUnits_9, Me._cmbAuxUnits_10, Me._cmbAuxUnits_11}

      Me.cmbBiasUnits = New ComboBox() {Me._cmbBiasUnits_0, Me._cmbBiasUnits_1, Me._cmbBiasUnits_2, Me._cmbBiasUnits_3, _
                       Me._cmbBiasUnits_4, Me._cmbBiasUnits_5, Me._cmbBiasUnits_6, Me._cmbBiasUnits_7, _
                       Me._cmbBiasUnits_8, Me._cmbBiasUnits_9, Me._cmbBiasUnits_10, Me._cmbBiasUnits_11}

      Me.cmdApplytoAll = New Button() {Me._cmdApplytoAll_0, Me._cmdApplytoAll_1, Me._cmdApplytoAll_2, Me._cmdApplytoAll_3, _
                       Me._cmdApplytoAll_4, Me._cmdApplytoAll_5, Me._cmdApplytoAll_6, Me._cmdApplytoAll_7, _
                       Me._cmdApplytoAll_8, Me._cmdApplytoAll_9, Me._cmdApplytoAll_10, Me._cmdApplytoAll_11}

      Me.fmeCHNum = New GroupBox() {Me._fmeCHNum_0, Me._fmeCHNum_1, Me._fmeCHNum_2, Me._fmeCHNum_3, _
                       Me._fmeCHNum_4, Me._fmeCHNum_5, Me._fmeCHNum_6, Me._fmeCHNum_7, _
                       Me._fmeCHNum_8, Me._fmeCHNum_9, Me._fmeCHNum_10, Me._fmeCHNum_11}

      Me.txtAuxBias = New TextBox() {Me._txtAuxBias_0, Me._txtAuxBias_1, Me._txtAuxBias_2, Me._txtAuxBias_3, _
                       Me._txtAuxBias_4, Me._txtAuxBias_5, Me._txtAuxBias_6, Me._txtAuxBias_7, _
                       Me._txtAuxBias_8, Me._txtAuxBias_9, Me._txtAuxBias_10, Me._txtAuxBias_11}

      Me.txtReadBias = New TextBox() {Me._txtReadBias_0, Me._txtReadBias_1, Me._txtReadBias_2, Me._txtReadBias_3, _
                       Me._txtReadBias_4, Me._txtReadBias_5, Me._txtReadBias_6, Me._txtReadBias_7, _
                       Me._txtReadBias_8, Me._txtReadBias_9, Me._txtReadBias_10, Me._txtReadBias_11}

      ' Handlers are wired before the values are copied in below, so loading fires them. They only
      ' store the values that were just read.
      For Each t In Me.chkAuxStress
        AddHandler t.CheckedChanged, AddressOf chkAuxStress_checkedchanged
      Next
      For Each t In Me.chkReadStress
        AddHandler t.CheckedChanged, AddressOf chkReadStress_checkedchanged
      Next
      For Each t In Me.chkWriteStress
        AddHandler t.CheckedChanged, AddressOf chkWriteStress_checkedchanged
      Next


      For Each t In Me.cmbAuxUnits
        AddHandler t.SelectedIndexChanged, AddressOf cmbAuxUnits_SelectedIndexChanged
      Next
      For Each t In Me.cmbBiasUnits
        AddHandler t.SelectedIndexChanged, AddressOf cmbBiasUnits_SelectedIndexChanged
      Next
      For Each t In Me.cmdApplytoAll
        AddHandler t.Click, AddressOf cmdApplytoAll_Click
      Next

      For Each t In Me.txtAuxBias
        AddHandler t.Leave, AddressOf txtAuxBias_Leave
      Next
      For Each t In Me.txtReadBias
        AddHandler t.Leave, AddressOf txtReadBias_Leave
      Next

      ' D holds the displayed range text and V holds the EAuxMode value, matching the
      ' DisplayMember and ValueMember set below.
      For Each t As DataTable In New DataTable() {dtStressBiasModes, dtAuxBiasModes}
        With t.Columns
          .Add("D", GetType(String))
          .Add("V", GetType(EAuxMode))
        End With
      Next

      cmbBiasMode.ValueMember = "V"
      cmbBiasMode.DisplayMember = "D"
      cmbAuxMode.ValueMember = "V"
      cmbAuxMode.DisplayMember = "D"

      ' The read list leaves out IMode when stress is on the read pins, and the aux list always
      ' includes it.
      FillBiasModeCMB(dtStressBiasModes, (OwnerTest.StressOn = eELGPins.ReadPins))
      FillBiasModeCMB(dtAuxBiasModes, False)
      cmbBiasMode.DataSource = dtStressBiasModes
      cmbAuxMode.DataSource = dtAuxBiasModes

      Me.txtInterval.Text = Me.OwnerTest.StressTime
      Me.txtWriteCurrent.Text = Me.OwnerTest.WriteCurrent
      Me.txtWriteFreq.Text = Me.OwnerTest.WriteFrequency
      Me.txtClampingVoltage.Text = Me.OwnerTest.ClampingV
      cmbAuxMode.SelectedValue = CInt(Me.OwnerTest.AuxMode(0))
      cmbBiasMode.SelectedValue = CInt(Me.OwnerTest.ReadMode(0))

      txtReadBiasMin.Text = Me.OwnerTest.ReadBiasMin(0)
      txtReadBiasMax.Text = Me.OwnerTest.ReadBiasMax(0)
      txtAuxBiasMin.Text = Me.OwnerTest.AuxBiasMin(0)
      txtAuxBiasMax.Text = Me.OwnerTest.AuxBiasMax(0)
      Me.txtReadBiasPercent.Text = Me.OwnerTest.BiasPercent
      Me.txtAuxBiasPercent.Text = Me.OwnerTest.AuxBiasPercent
      Me.txtField.Text = Me.OwnerTest.MagneticField
      Me.chkMeasureRes.Checked = Me.OwnerTest.MeasureStressRes
      Me.chkAuxRes.Checked = Me.OwnerTest.MeasureAuxR
      Me.cmbStressON.SelectedIndex = Me.OwnerTest.StressOn - 1
      Me.chkRetuneV.Checked = Me.OwnerTest.ReAdjustStressVBias
      Dim CH As Short

      ' Each row's seven controls are set from that channel's stored settings, in the same layout
      ' as cmdApplytoAll_Click repaints them.
      For CH = 0 To 11
        Me.chkWriteStress(CH).Checked = Me.OwnerTest.WriteOn(CH)
        Me.chkReadStress(CH).Checked = Me.OwnerTest.StressBiasON(CH)
        Me.chkAuxStress(CH).Checked = Me.OwnerTest.AuxOn(CH)
        Me.cmbAuxUnits(CH).SelectedIndex = Me.OwnerTest.AuxUnit(CH)
        Me.cmbBiasUnits(CH).SelectedIndex = Me.OwnerTest.StressBiasUnit(CH)
        Me.txtReadBias(CH).Text = Me.OwnerTest.StressBias(CH)
        Me.txtAuxBias(CH).Text = Me.OwnerTest.AuxBias(CH)
      Next
      Me.Text = OwnerTest.TestID & "." & OwnerTest.UserName
      updateStressOutlabels()

      ' These run after the loop, so VMode overrides the unit selections just loaded and disables
      ' those boxes.
      RefreshBiasUnits(True)
      RefreshBiasUnits(False)

      updateMaxVWarning()

      ' From here on the mode handlers act on changes. The call right after it sets the LEDs once
      ' at load.
      Activate = New MethodInvoker(AddressOf myActivate)
      myActivate()
    Catch ex As Exception
      ExceptionHandler("Load", ex, ErrModID)
    End Try

  End Sub

  ''' <summary>
  ''' Clears and refills one mode list. The feature bit chooses the alternate set of range labels:
  ''' for example, IsatMode shows 20mA without the bit and 40mA with it, while VMode is 5000mV in
  ''' both. With forRead True the list has four rows; otherwise it has five.
  ''' </summary>
  Sub FillBiasModeCMB(ByVal ds As DataTable, ByVal forRead As Boolean)
    With ds.Rows
      .Clear()
      If Not qst.Barx2G3Parameters.CheckFeatureBit(16) Then
        If Not forRead Then
          .Add("50mA", EAuxMode.IMode)
        End If
        .Add("5000mV", EAuxMode.VMode)
        .Add("20mA", EAuxMode.IsatMode)
        .Add("5mA", EAuxMode.IsenseMode)
        .Add("2mA", EAuxMode.BiasCurrentMode)
      Else
        If Not forRead Then
          .Add("100mA", EAuxMode.IMode)
        End If
        .Add("5000mV", EAuxMode.VMode)
        .Add("40mA", EAuxMode.IsatMode)
        .Add("10mA", EAuxMode.IsenseMode)
        .Add("4mA", EAuxMode.BiasCurrentMode)
      End If
    End With

  End Sub

  ''' <summary>
  ''' Copies each head's enable flag from hdSelect into its power LED. It stops at hdSelect's upper
  ''' bound in dimension 1, so with an upper bound of 5 only LEDs 0 to 5 are updated and 6 to 11
  ''' keep their state.
  ''' </summary>
  Private Sub myActivate()
    Try
      Dim CH As Short

      For CH = 0 To 11
        If CH > qst.OptionsParameters.hdSelect.Upperbound(1) Then Exit For
        shpPower(CH).Checked = qst.OptionsParameters.hdSelect.Value(CH, HDSEnum.HDEnab)
      Next
    Catch ex As Exception
      ExceptionHandler("Activate", ex, ErrModID)
    End Try

  End Sub

  ''' <summary>
  ''' Attached to the Leave event of all twelve aux bias boxes in Load. The sender's position
  ''' selects the channel.
  ''' </summary>
  Private Sub txtAuxBias_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    Dim Index As Short = Array.IndexOf(txtAuxBias, eventSender)
    ' Single.TryParse uses the current culture and rejects empty or non-numeric text, so the
    ' stored value is then left as it was. Writing the text back from OwnerTest shows the value
    ' the property now holds.
    Dim NewValue As Single
    If Single.TryParse(txtAuxBias(Index).Text, NewValue) Then OwnerTest.AuxBias(Index) = NewValue
    txtAuxBias(Index).Text = OwnerTest.AuxBias(Index)
  End Sub
  ''' <summary>
  ''' Same parse-and-echo pattern as txtAuxBias_Leave. Only element 0 of AuxBiasMax is shown or
  ''' edited by this control.
  ''' </summary>
  Private Sub txtAuxBiasMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAuxBiasMax.Leave
    Dim NewValue As Single
    If Single.TryParse(txtAuxBiasMax.Text, NewValue) Then OwnerTest.AuxBiasMax(0) = NewValue
    txtAuxBiasMax.Text = OwnerTest.AuxBiasMax(0)
  End Sub
  ''' <summary>
  ''' Element 0 of AuxBiasMin, with the same parse-and-echo pattern.
  ''' </summary>
  Private Sub txtAuxBiasMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAuxBiasMin.Leave
    Dim NewValue As Single
    If Single.TryParse(txtAuxBiasMin.Text, NewValue) Then OwnerTest.AuxBiasMin(0) = NewValue
    txtAuxBiasMin.Text = OwnerTest.AuxBiasMin(0)
  End Sub
  ''' <summary>
  ''' Scalar property. Unparsable text restores the previous percentage.
  ''' </summary>
  Private Sub txtAuxBiasPercent_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAuxBiasPercent.Leave
    Dim NewValue As Single
    If Single.TryParse(txtAuxBiasPercent.Text, NewValue) Then OwnerTest.AuxBiasPercent = NewValue
    txtAuxBiasPercent.Text = OwnerTest.AuxBiasPercent
  End Sub

  ''' <summary>
  ''' Unparsable text in the clamping voltage box restores the previous ClampingV.
  ''' </summary>
  Private Sub txtClampingVoltage_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtClampingVoltage.Leave
    Dim NewValue As Single
    If Single.TryParse(txtClampingVoltage.Text, NewValue) Then OwnerTest.ClampingV = NewValue
    txtClampingVoltage.Text = OwnerTest.ClampingV
  End Sub
  ''' <summary>
  ''' The MagneticField property is edited through the same parse-and-echo pattern.
  ''' </summary>
  Private Sub txtField_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtField.Leave
    Dim NewValue As Single
    If Single.TryParse(txtField.Text, NewValue) Then OwnerTest.MagneticField = NewValue
    txtField.Text = OwnerTest.MagneticField
  End Sub

  ''' <summary>
  ''' The interval box edits StressTime, with the same parse-and-echo pattern.
  ''' </summary>
  Private Sub txtInterval_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInterval.Leave
    Dim NewValue As Single
    If Single.TryParse(txtInterval.Text, NewValue) Then OwnerTest.StressTime = NewValue
    txtInterval.Text = OwnerTest.StressTime
  End Sub

  ''' <summary>
  ''' Per-channel read bias, edited like txtAuxBias_Leave. The sender's position in txtReadBias
  ''' selects the StressBias entry.
  ''' </summary>
  Private Sub txtReadBias_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    Dim Index As Short = Array.IndexOf(txtReadBias, eventSender)
    Dim NewValue As Single
    If Single.TryParse(txtReadBias(Index).Text, NewValue) Then OwnerTest.StressBias(Index) = NewValue
    txtReadBias(Index).Text = OwnerTest.StressBias(Index)
  End Sub
  ''' <summary>
  ''' Only element 0 of ReadBiasMax is shown or edited.
  ''' </summary>
  Private Sub txtReadBiasMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReadBiasMax.Leave
    Dim NewValue As Single
    If Single.TryParse(txtReadBiasMax.Text, NewValue) Then OwnerTest.ReadBiasMax(0) = NewValue
    txtReadBiasMax.Text = OwnerTest.ReadBiasMax(0)
  End Sub
  ''' <summary>
  ''' Only element 0 of ReadBiasMin is shown or edited.
  ''' </summary>
  Private Sub txtReadBiasMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReadBiasMin.Leave
    Dim NewValue As Single
    If Single.TryParse(txtReadBiasMin.Text, NewValue) Then OwnerTest.ReadBiasMin(0) = NewValue
    txtReadBiasMin.Text = OwnerTest.ReadBiasMin(0)
  End Sub
  ''' <summary>
  ''' The read percentage box maps to BiasPercent.
  ''' </summary>
  Private Sub txtReadBiasPercent_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReadBiasPercent.Leave
    Dim NewValue As Single
    If Single.TryParse(txtReadBiasPercent.Text, NewValue) Then OwnerTest.BiasPercent = NewValue
    txtReadBiasPercent.Text = OwnerTest.BiasPercent
  End Sub

  ''' <summary>
  ''' The write current box uses the same parse-and-echo pattern.
  ''' </summary>
  Private Sub txtWriteCurrent_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWriteCurrent.Leave
    Dim NewValue As Single
    If Single.TryParse(txtWriteCurrent.Text, NewValue) Then OwnerTest.WriteCurrent = NewValue
    txtWriteCurrent.Text = OwnerTest.WriteCurrent
  End Sub

  ''' <summary>
  ''' The write frequency box uses the same parse-and-echo pattern.
  ''' </summary>
  Private Sub txtWriteFreq_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWriteFreq.Leave
    Dim NewValue As Single
    If Single.TryParse(txtWriteFreq.Text, NewValue) Then OwnerTest.WriteFrequency = NewValue
    txtWriteFreq.Text = OwnerTest.WriteFrequency
  End Sub

#Region "iQSTUserControl interface members"
  ''' <summary>
  ''' Nothing until the end of Load. The mode handlers test it as the sign that loading has
  ''' finished.
  ''' </summary>
  Public Property Activate() As System.Windows.Forms.MethodInvoker Implements Quasi97.iQSTUserControl.Activate
  ''' <summary>
  ''' This control supplies no chart image, whatever size is asked for.
  ''' </summary>
  Public Function GetChart(ByVal SizeXmm As Integer, ByVal SizeYmm As Integer) As System.Drawing.Image Implements Quasi97.iQSTUserControl.GetChart
    Return Nothing
  End Function
#End Region

End Class
