' A WinForms user control that edits the settings of a twelve-head pulsed-bias stress test and
' starts or stops the stress run. Load builds per-head arrays of checkboxes, unit combos,
' apply-to-all buttons, bias boxes and LED indicators from designer fields, and attaches shared
' handlers to them. It then restores the owner test's stored parameters and shows them. Each Leave
' handler writes its parsed value to the owner test only when parsing succeeds, then refills the
' box from the owner test. RunTimeInit must set OwnerTest before Load, since Load and every
' handler go through it; on disposal the parameters are stored and the reference is dropped.
Option Strict Off
Option Explicit On
Imports Quasi97
Imports Quasi97.General.MathFunctions
Partial Public Class ucPulsedBias
    Implements Quasi97.iQSTUserControl 'iQSTUserControl interface

    ''' <summary>
    ''' Passed as the module tag to ExceptionHandler in Load and myActivate.
    ''' </summary>
    Const ErrModID As String = "ucPulsedBias: "

    ''' <summary>
    ''' Control arrays indexed 0 to 11 by head number. The shared handlers find the sender's head
    ''' with Array.IndexOf, so the order set in Load must match head numbering. They stay Nothing
    ''' until Load runs.
    ''' </summary>
    Dim chkReadStress() As System.Windows.Forms.CheckBox
    Dim cmbBiasUnits() As System.Windows.Forms.ComboBox
    Dim cmdApplytoAll() As System.Windows.Forms.Button
    Dim txtReadBias() As System.Windows.Forms.TextBox
    Dim shpPower() As LEDIndicator

    ''' <summary>
    ''' Two columns, D for the display text and V for the eAuxMode value, bound to cmbBiasMode in
    ''' Load.
    ''' </summary>
    Dim dtStressBiasModes As New DataTable

    ''' <summary>MethodInvoker used to Activate this control. 
    ''' Set by the calling control.</summary>
    Public Property Activate() As System.Windows.Forms.MethodInvoker Implements iQSTUserControl.Activate

    ''' <summary> Returns a chart image at indicateb size (in mm units) </summary>
    ''' <remarks> no chart to provide.</remarks>
    Function GetChart(ByVal SizeXmm As Integer, ByVal SizeYmm As Integer) As System.Drawing.Image Implements Quasi97.iQSTUserControl.GetChart
        Return Nothing
    End Function

    ''' <summary> Gets the long control name (i.e. userControlText.ShortName will define descriptive text for MTV menu)
    ''' </summary>
    Public ReadOnly Property LongLabel() As String Implements iQSTUserControl.LongLabel
        Get
            ' LongLabel and ShortLabel return the same string.
            Return OwnerTest.TestIDandSetup
        End Get
    End Property

    ''' <summary> Gets the long control name (i.e. userControlText.LongName will define descriptive text for documents header)
    ''' </summary>
    Public ReadOnly Property ShortLabel() As String Implements iQSTUserControl.ShortLabel
        Get
            Return OwnerTest.TestIDandSetup
        End Get
    End Property


    ''' <summary>Gets reference to the MenuPTR control (i This case Me </summary>
    Public ReadOnly Property MenuPTR() As System.Windows.Forms.UserControl Implements iQSTUserControl.MenuPTR
        Get
            Return Me
        End Get
    End Property

    ''' <summary>Method used to Pick Result </summary>
    Public Sub PickResult(ByVal rsidx As Short) Implements iQSTUserControl.PickResult
        'No implementation, this is not a report, 
    End Sub

    ''' <summary>Returns the key of the associated test</summary>
    Public Property OwnerTestKey() As String Implements iQSTUserControl.OwnerTestKey

    ''' <summary>Called by the test framework to Initialize the control </summary>
    Public Sub RunTimeInit(ByRef lOwnerTest As Quasi97.clsQSTTestNET) Implements Quasi97.iQSTUserControl.RunTimeInit
        Me.OwnerTestKey = lOwnerTest.Key
        ' Option Strict Off lets this narrow from clsQSTTestNET to cls12xPulsed, which throws at
        ' run time if the object is another type. Assigning the WithEvents field also attaches the
        ' event handlers below.
        Me.OwnerTest = lOwnerTest
    End Sub

    ''' <summary>
    ''' Setting this to Nothing, as Disposed does, detaches UpdateElapsedTime and NewInfoAvailable.
    ''' </summary>
    Public WithEvents OwnerTest As cls12xPulsed
    Private Sub OwnerTest_UpdateElapsedTime(ByVal ElapsedTime As String) Handles OwnerTest.UpdateElapsedTime
        lblElapsedTime.Text = ElapsedTime
    End Sub

    Private Sub Ownertest_NewInfoAvailable() Handles OwnerTest.NewInfoAvailable
        'Set the Fields
        If Me.InvokeRequired Then
            ' The event may arrive on another thread, so the handler re-runs itself on the UI
            ' thread and Invoke waits for it before this call exits.
            Me.Invoke(New Windows.Forms.MethodInvoker(AddressOf Ownertest_NewInfoAvailable))
            Exit Sub
        End If

        ' Only the first result set's Results table is bound to the grid.
        Me.grdStats.DataSource = OwnerTest.colResults(0).Results

    End Sub

    Private Sub txtField_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtField.Leave

        ' Empty or non-numeric text is not taken. The box is then refilled from the property, so
        ' it shows the value actually held.
        Dim NewValue As Single
        If Single.TryParse(txtField.Text, NewValue) Then OwnerTest.MagneticField = NewValue
        txtField.Text = CStr(OwnerTest.MagneticField)

    End Sub


    ''' <summary>Handles the Read Stress State for each of the Mux6 Heads </summary>
    Private Sub chkReadStress_checkedchanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The sender's position in the array is the head number. This also fires when Load or
        ' apply-to-all sets Checked, which writes the same value back.
        Dim Index As Integer = Array.IndexOf(chkReadStress, eventSender)
        OwnerTest.HeadSelect(CShort(Index)) = chkReadStress(Index).Checked
    End Sub

    ''' <summary>
    ''' Every head uses the mode in ReadMode(0). In voltage mode all twelve combos are forced to
    ''' index 1 and disabled. Otherwise each combo shows its head's stored ReadUnit and can be
    ''' edited.
    ''' </summary>
    Private Sub RefreshBiasUnits(ByRef readnotaux As Boolean)
        For indx As Short = 0 To 11
            If OwnerTest.ReadMode(0) = cls2xBarG3.eAuxMode.aux_Voltage Then


                'set mV
                cmbBiasUnits(indx).SelectedIndex = 1
                ' This SelectedIndex change raises cmbBiasUnits_SelectedIndexChanged, whose
                ' voltage-mode guard keeps the stored ReadUnit from being overwritten by the
                ' forced 1. The stored unit therefore reappears once a current mode is chosen.
                cmbBiasUnits(indx).Enabled = False
            Else
                cmbBiasUnits(indx).SelectedIndex = OwnerTest.ReadUnit(indx)
                cmbBiasUnits(indx).Enabled = True
            End If
        Next indx
    End Sub

    Private Sub cmbBiasUnits_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim Index As Short = CShort(Array.IndexOf(cmbBiasUnits, eventSender))

        ' In voltage mode, changes to the combo are ignored for storage.
        If OwnerTest.ReadMode(0) <> cls2xBarG3.eAuxMode.aux_Voltage Then OwnerTest.ReadUnit(Index) = cmbBiasUnits(Index).SelectedIndex


    End Sub

    Private Sub cmdApplytoAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        'Applies the Selected cmbBiasUnits to the whole array
        Dim Index As Short = CShort(Array.IndexOf(cmdApplytoAll, eventSender))
        Dim x As Short

        With OwnerTest
            For sidx As Short = 1 To 11
                ' The source head is left out and every other head is visited once. For Index 3,
                ' sidx 1 to 11 gives x = 4, 5, …, 11, 0, 1, 2.
                x = (Index + sidx) Mod 12
                .HeadSelect(x) = .HeadSelect(Index)
                .ReadUnit(x) = .ReadUnit(Index)
                .ReadBias(x) = .ReadBias(Index)
            Next

            ' All twelve rows are redrawn from the owner test. Setting Checked and SelectedIndex
            ' fires the row handlers, which store the same values again, or nothing for units in
            ' voltage mode.
            For indx As Short = 0 To 11
                Me.chkReadStress(indx).Checked = OwnerTest.HeadSelect(indx)
                Me.cmbBiasUnits(indx).SelectedIndex = OwnerTest.ReadUnit(indx)
                Me.txtReadBias(indx).Text = CStr(OwnerTest.ReadBias(indx))
            Next indx
        End With


    End Sub


    ''' <summary> Turns STRESS ON (runs the Base Resistance Test for all selected heads) </summary>
    Private Sub cmdRunStress_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRunStress.Click

        ' The buttons are toggled so that only one of run and stop is enabled at a time.
        cmdRunStress.Enabled = False
        cmdStressOff.Enabled = True
        OwnerTest.StartDate = Now
        ' Clears any abort flag still set before RunStress(1) starts.
        qst.QuasiParameters.AbortTest = False

        ' The argument 1 here starts the stress, and -1 in cmdStressOff_Click stops it.
        OwnerTest.RunStress(1)


    End Sub


    Private Sub cmdStressOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStressOff.Click
        ' Stop is requested before the run button is re-enabled.
        OwnerTest.RunStress(-1)
        cmdStressOff.Enabled = False
        cmdRunStress.Enabled = True

    End Sub

    Private Sub ucPulsedBias_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Skipped when RunTimeInit never ran. Otherwise the settings are saved once, and clearing
        ' the field detaches the WithEvents handlers so later events cannot reach the disposed
        ' control.
        If Not OwnerTest Is Nothing Then
            OwnerTest.StoreParameters()
            OwnerTest = Nothing
        End If
    End Sub

    ''' <summary>Form Load </summary>
    Private Sub frmPulsedBias6x_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Short

        'Set up Control Array
        '!!!Set up Control Array regardless!
        chkReadStress = New System.Windows.Forms.CheckBox() {_chkReadStress_0, _chkReadStress_1, _chkReadStress_2, _chkReadStress_3, _chkReadStress_4, _chkReadStress_5, _chkReadStress_6, _chkReadStress_7, _chkReadStress_8, _chkReadStress_9, _chkReadStress_10, _chkReadStress_11}
        ' The arrays are built and the handlers attached outside the Try. The rows still get their
        ' handlers even if restoring the settings throws.
        cmbBiasUnits = New System.Windows.Forms.ComboBox() {_cmbBiasUnits_0, _cmbBiasUnits_1, _cmbBiasUnits_2, _cmbBiasUnits_3, _cmbBiasUnits_4, _cmbBiasUnits_5, _cmbBiasUnits_6, _cmbBiasUnits_7, _cmbBiasUnits_8, _cmbBiasUnits_9, _cmbBiasUnits_10, _cmbBiasUnits_11}
        cmdApplytoAll = New System.Windows.Forms.Button() {_cmdApplytoAll_0, _cmdApplytoAll_1, _cmdApplytoAll_2, _cmdApplytoAll_3, _cmdApplytoAll_4, _cmdApplytoAll_5, _cmdApplytoAll_6, _cmdApplytoAll_7, _cmdApplytoAll_8, _cmdApplytoAll_9, _cmdApplytoAll_10, _cmdApplytoAll_11}
        txtReadBias = New System.Windows.Forms.TextBox() {_txtReadBias_0, _txtReadBias_1, _txtReadBias_2, _txtReadBias_3, _txtReadBias_4, _txtReadBias_5, _txtReadBias_6, _txtReadBias_7, _txtReadBias_8, _txtReadBias_9, _txtReadBias_10, _txtReadBias_11}
        shpPower = New Mux6xBarG3.LEDIndicator() {_shpPower_0, _shpPower_1, _shpPower_2, _shpPower_3, _shpPower_4, _shpPower_5, _shpPower_6, _shpPower_7, _shpPower_8, _shpPower_9, _shpPower_10, _shpPower_11}

        ' The handlers are attached before values are loaded, so the loading assignments below
        ' already run through them.
        For Each t As CheckBox In chkReadStress
            AddHandler t.CheckedChanged, AddressOf chkReadStress_checkedchanged
        Next

        For Each t As ComboBox In cmbBiasUnits
            AddHandler t.SelectedIndexChanged, AddressOf cmbBiasUnits_SelectedIndexChanged
        Next


        For Each t As Button In cmdApplytoAll
            AddHandler t.Click, AddressOf cmdApplytoAll_Click
        Next

        For Each t As TextBox In txtReadBias
            AddHandler t.Leave, AddressOf txtReadBias_Leave
        Next


        ' Must run first so that every field filled below shows the stored settings.
        Try
            'Retrieve STored Settings
            OwnerTest.RestoreParameters()


            For Each t As DataTable In {dtStressBiasModes}
                With t.Columns
                    .Add("D", GetType(String))
                    .Add("V", GetType(cls2xBarG3.eAuxMode))
                End With
            Next
            ' ValueMember and DisplayMember are set before DataSource, so SelectedValue yields the
            ' eAuxMode in column V.
            Me.cmbBiasMode.ValueMember = "V"
            Me.cmbBiasMode.DisplayMember = "D"
            FillBiasModeCMB(dtStressBiasModes)
            ' Binding can select the first row and raise SelectedValueChanged, writing that mode
            ' into ReadMode(0). The stored mode is read back into the combo a few lines below.
            Me.cmbBiasMode.DataSource = dtStressBiasModes

            txtClampingVoltage.Text = CStr(OwnerTest.ClampingV)
            ' Selects the row whose V matches the stored mode. Its handler stores the mode again
            ' and refreshes the unit combos.
            Me.cmbBiasMode.SelectedValue = OwnerTest.ReadMode(0)
            ' REads are in mA or mV
            txtReadBiasMin.Text = CStr(OwnerTest.ReadBiasMin(0))
            txtReadBiasMax.Text = CStr(OwnerTest.ReadBiasMax(0))

            txtCycles.Text = CStr(OwnerTest.Cycles)
            txtOnTime.Text = CStr(OwnerTest.OnTime)
            txtOffTime.Text = CStr(OwnerTest.OffTime)
            txtField.Text = CStr(OwnerTest.MagneticField)


            For i = 0 To 11


                chkReadStress(i).Checked = OwnerTest.HeadSelect(i)
                cmbBiasUnits(i).SelectedIndex = OwnerTest.ReadUnit(i)
                txtReadBias(i).Text = CStr(OwnerTest.ReadBias(i))

            Next i

            Me.Text = OwnerTest.TestID & "." & OwnerTest.UserName
            ' These calls run after the per-head units are loaded, so in voltage mode they replace
            ' the loaded unit indices with a disabled mV selection.
            RefreshBiasUnits(True)
            RefreshBiasUnits(False)

            ' Exposes myActivate so the caller can re-run it later, and runs it once now.
            Activate = AddressOf myActivate
            myActivate()

        Catch ex As Exception
            ExceptionHandler("Load", ex, ErrModID)

        End Try

    End Sub

    ''' <summary>
    ''' Clears the rows, then adds the voltage row and three current rows. The eAuxMode values are
    ''' the same in both branches; only the labels change with feature bit 16. For example,
    ''' aux_Current16mA shows "10mA" when the bit is set and "5mA" when it is not.
    ''' </summary>
    Public Sub FillBiasModeCMB(ByVal ds As DataTable)

        With ds.Rows
            .Clear()
            .Add("5000mV", cls2xBarG3.eAuxMode.aux_Voltage)
            'check if feature bit for heavy bar is set.
            If qst.Barx2G3Parameters.CheckFeatureBit(16) Then
                .Add("40mA", cls2xBarG3.eAuxMode.aux_Current64mA)
                .Add("10mA", cls2xBarG3.eAuxMode.aux_Current16mA)
                .Add("4mA", cls2xBarG3.eAuxMode.aux_Current4mA)
            Else
                .Add("20mA", cls2xBarG3.eAuxMode.aux_Current64mA)
                .Add("5mA", cls2xBarG3.eAuxMode.aux_Current16mA)
                .Add("2mA", cls2xBarG3.eAuxMode.aux_Current4mA)
            End If


        End With

    End Sub

    Private Sub myActivate()
        Try
            Me.Text = OwnerTest.TestID & "." & OwnerTest.UserName
            'draw controls for available Heads /modify on availabe heades feature

            For i As Short = 0 To 11
                ' The loop stops at hdSelect's upper bound in dimension 1. With an upper bound of
                ' 5, heads 0 to 5 are updated and heads 6 to 11 keep their earlier LED state.
                If i > qst.OptionsParameters.hdSelect.Upperbound(1) Then Exit For
                ' The LED follows the head's enable flag in hdSelect.
                shpPower(i).Checked = CBool(qst.OptionsParameters.hdSelect.Value(i, HDSEnum.HDEnab))
            Next i
        Catch ex As Exception
            ExceptionHandler("Activate", ex, ErrModID)
        End Try

    End Sub

    Private Sub txtClampingVoltage_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtClampingVoltage.Leave

        Dim NewValue As Single
        ' Same parse-then-refill pattern as txtField_Leave. Unparsable text is replaced by the
        ' current ClampingV.
        If Single.TryParse(txtClampingVoltage.Text, NewValue) Then OwnerTest.ClampingV = NewValue
        txtClampingVoltage.Text = CStr(OwnerTest.ClampingV)

    End Sub

    Private Sub txtCycles_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCycles.Leave

        ' Integer.TryParse rejects decimals such as "10.5", so cycle counts must be whole numbers.
        Dim NewValue As Integer
        If Integer.TryParse(txtCycles.Text, NewValue) Then OwnerTest.Cycles = NewValue
        txtCycles.Text = CStr(OwnerTest.Cycles)

    End Sub

    Private Sub txtOffTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOffTime.Leave

        Dim NewValue As Single
        If Single.TryParse(txtOffTime.Text, NewValue) Then OwnerTest.OffTime = NewValue
        txtOffTime.Text = CStr(OwnerTest.OffTime)

    End Sub

    Private Sub txtOnTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOnTime.Leave

        Dim NewValue As Single
        If Single.TryParse(txtOnTime.Text, NewValue) Then OwnerTest.OnTime = NewValue
        txtOnTime.Text = CStr(OwnerTest.OnTime)

    End Sub

    Private Sub txtReadBias_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Short = CShort(Array.IndexOf(txtReadBias, eventSender))
        Dim NewValue As Single
        ' Only the head whose box lost focus is updated. Use the apply-to-all button to copy a
        ' bias to every head.
        If Single.TryParse(txtReadBias(Index).Text, NewValue) Then OwnerTest.ReadBias(Index) = NewValue
        txtReadBias(Index).Text = CStr(OwnerTest.ReadBias(Index))
    End Sub

    Private Sub txtReadBiasMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReadBiasMax.Leave

        Dim NewValue As Single
        ' The minimum and maximum are kept at index 0 only, not per head.
        If Single.TryParse(txtReadBiasMax.Text, NewValue) Then OwnerTest.ReadBiasMax(0) = NewValue
        txtReadBiasMax.Text = CStr(OwnerTest.ReadBiasMax(0))

    End Sub

    Private Sub txtReadBiasMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReadBiasMin.Leave

        Dim NewValue As Single
        If Single.TryParse(txtReadBiasMin.Text, NewValue) Then OwnerTest.ReadBiasMin(0) = NewValue
        txtReadBiasMin.Text = CStr(OwnerTest.ReadBiasMin(0))

    End Sub

    Private Sub txtReadBiasPercent_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtReadBiasPercent.Leave

        Dim NewValue As Single
        ' Load does not fill this box. It shows BiasPercent only after the first Leave.
        If Single.TryParse(txtReadBiasPercent.Text, NewValue) Then OwnerTest.BiasPercent = NewValue
        txtReadBiasPercent.Text = CStr(OwnerTest.BiasPercent)

    End Sub

    Private Sub cmbBiasMode_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBiasMode.SelectedValueChanged
        ' SelectedValue is an Object holding an eAuxMode. Option Strict Off lets it be assigned
        ' without a cast. The unit combos are refreshed afterwards so voltage mode locks them.
        OwnerTest.ReadMode(0) = Me.cmbBiasMode.SelectedValue
        RefreshBiasUnits(True)
    End Sub
End Class
