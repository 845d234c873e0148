<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPulsedBias
    Inherits System.Windows.Forms.UserControl
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtField As System.Windows.Forms.TextBox
	Public WithEvents txtOffTime As System.Windows.Forms.TextBox
	Public WithEvents txtOnTime As System.Windows.Forms.TextBox
	Public WithEvents txtCycles As System.Windows.Forms.TextBox
	Public WithEvents _cmdApplytoAll_0 As System.Windows.Forms.Button
	Public WithEvents _chkReadStress_0 As System.Windows.Forms.CheckBox
	Public WithEvents _cmbBiasUnits_0 As System.Windows.Forms.ComboBox
	Public WithEvents _txtReadBias_0 As System.Windows.Forms.TextBox
	Public WithEvents _shpPower_0 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_0 As System.Windows.Forms.GroupBox
	Public WithEvents cmdStressOff As System.Windows.Forms.Button
	Public WithEvents cmdRunStress As System.Windows.Forms.Button
	Public WithEvents txtReadBiasPercent As System.Windows.Forms.TextBox
	Public WithEvents _cmdApplytoAll_7 As System.Windows.Forms.Button
	Public WithEvents _chkReadStress_7 As System.Windows.Forms.CheckBox
	Public WithEvents _cmbBiasUnits_7 As System.Windows.Forms.ComboBox
	Public WithEvents _txtReadBias_7 As System.Windows.Forms.TextBox
	Public WithEvents _shpPower_7 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_7 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdApplytoAll_11 As System.Windows.Forms.Button
	Public WithEvents _txtReadBias_11 As System.Windows.Forms.TextBox
	Public WithEvents _cmbBiasUnits_11 As System.Windows.Forms.ComboBox
	Public WithEvents _chkReadStress_11 As System.Windows.Forms.CheckBox
	Public WithEvents _shpPower_11 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_11 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdApplytoAll_10 As System.Windows.Forms.Button
	Public WithEvents _txtReadBias_10 As System.Windows.Forms.TextBox
	Public WithEvents _cmbBiasUnits_10 As System.Windows.Forms.ComboBox
	Public WithEvents _chkReadStress_10 As System.Windows.Forms.CheckBox
	Public WithEvents _shpPower_10 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_10 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdApplytoAll_9 As System.Windows.Forms.Button
	Public WithEvents _txtReadBias_9 As System.Windows.Forms.TextBox
	Public WithEvents _cmbBiasUnits_9 As System.Windows.Forms.ComboBox
	Public WithEvents _chkReadStress_9 As System.Windows.Forms.CheckBox
	Public WithEvents _shpPower_9 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_9 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdApplytoAll_5 As System.Windows.Forms.Button
	Public WithEvents _chkReadStress_5 As System.Windows.Forms.CheckBox
	Public WithEvents _cmbBiasUnits_5 As System.Windows.Forms.ComboBox
	Public WithEvents _txtReadBias_5 As System.Windows.Forms.TextBox
	Public WithEvents _shpPower_5 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_5 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdApplytoAll_4 As System.Windows.Forms.Button
	Public WithEvents _chkReadStress_4 As System.Windows.Forms.CheckBox
	Public WithEvents _cmbBiasUnits_4 As System.Windows.Forms.ComboBox
	Public WithEvents _txtReadBias_4 As System.Windows.Forms.TextBox
	Public WithEvents _shpPower_4 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_4 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdApplytoAll_3 As System.Windows.Forms.Button
	Public WithEvents _chkReadStress_3 As System.Windows.Forms.CheckBox
	Public WithEvents _cmbBiasUnits_3 As System.Windows.Forms.ComboBox
	Public WithEvents _txtReadBias_3 As System.Windows.Forms.TextBox
	Public WithEvents _shpPower_3 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_3 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdApplytoAll_2 As System.Windows.Forms.Button
	Public WithEvents _chkReadStress_2 As System.Windows.Forms.CheckBox
	Public WithEvents _cmbBiasUnits_2 As System.Windows.Forms.ComboBox
	Public WithEvents _txtReadBias_2 As System.Windows.Forms.TextBox
	Public WithEvents _shpPower_2 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_2 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdApplytoAll_1 As System.Windows.Forms.Button
	Public WithEvents _txtReadBias_1 As System.Windows.Forms.TextBox
	Public WithEvents _cmbBiasUnits_1 As System.Windows.Forms.ComboBox
	Public WithEvents _chkReadStress_1 As System.Windows.Forms.CheckBox
	Public WithEvents _shpPower_1 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_1 As System.Windows.Forms.GroupBox
	Public WithEvents txtReadBiasMax As System.Windows.Forms.TextBox
	Public WithEvents txtReadBiasMin As System.Windows.Forms.TextBox
	Public WithEvents cmbBiasMode As System.Windows.Forms.ComboBox
	Public WithEvents txtClampingVoltage As System.Windows.Forms.TextBox
	Public WithEvents _cmdApplytoAll_6 As System.Windows.Forms.Button
	Public WithEvents _chkReadStress_6 As System.Windows.Forms.CheckBox
	Public WithEvents _cmbBiasUnits_6 As System.Windows.Forms.ComboBox
	Public WithEvents _txtReadBias_6 As System.Windows.Forms.TextBox
	Public WithEvents _shpPower_6 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_6 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdApplytoAll_8 As System.Windows.Forms.Button
	Public WithEvents _chkReadStress_8 As System.Windows.Forms.CheckBox
	Public WithEvents _cmbBiasUnits_8 As System.Windows.Forms.ComboBox
	Public WithEvents _txtReadBias_8 As System.Windows.Forms.TextBox
	Public WithEvents _shpPower_8 As Mux6xBarG3.LEDIndicator
	Public WithEvents _fmeCHNum_8 As System.Windows.Forms.GroupBox
	Public WithEvents pnlParams As System.Windows.Forms.PictureBox
	Public WithEvents lblCapField As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblCycles As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents lblElapsedTime As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._shpPower_8 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_6 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_1 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_2 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_3 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_4 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_5 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_9 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_10 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_11 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_7 = New Mux6xBarG3.LEDIndicator
        Me._shpPower_0 = New Mux6xBarG3.LEDIndicator
        Me.txtField = New System.Windows.Forms.TextBox
        Me.txtOffTime = New System.Windows.Forms.TextBox
        Me.txtOnTime = New System.Windows.Forms.TextBox
        Me.txtCycles = New System.Windows.Forms.TextBox
        Me._fmeCHNum_0 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_0 = New System.Windows.Forms.Button
        Me._chkReadStress_0 = New System.Windows.Forms.CheckBox
        Me._cmbBiasUnits_0 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_0 = New System.Windows.Forms.TextBox
        Me.cmdStressOff = New System.Windows.Forms.Button
        Me.cmdRunStress = New System.Windows.Forms.Button
        Me.txtReadBiasPercent = New System.Windows.Forms.TextBox
        Me._fmeCHNum_7 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_7 = New System.Windows.Forms.Button
        Me._chkReadStress_7 = New System.Windows.Forms.CheckBox
        Me._cmbBiasUnits_7 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_7 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_11 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_11 = New System.Windows.Forms.Button
        Me._txtReadBias_11 = New System.Windows.Forms.TextBox
        Me._cmbBiasUnits_11 = New System.Windows.Forms.ComboBox
        Me._chkReadStress_11 = New System.Windows.Forms.CheckBox
        Me._fmeCHNum_10 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_10 = New System.Windows.Forms.Button
        Me._txtReadBias_10 = New System.Windows.Forms.TextBox
        Me._cmbBiasUnits_10 = New System.Windows.Forms.ComboBox
        Me._chkReadStress_10 = New System.Windows.Forms.CheckBox
        Me._fmeCHNum_9 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_9 = New System.Windows.Forms.Button
        Me._txtReadBias_9 = New System.Windows.Forms.TextBox
        Me._cmbBiasUnits_9 = New System.Windows.Forms.ComboBox
        Me._chkReadStress_9 = New System.Windows.Forms.CheckBox
        Me._fmeCHNum_5 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_5 = New System.Windows.Forms.Button
        Me._chkReadStress_5 = New System.Windows.Forms.CheckBox
        Me._cmbBiasUnits_5 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_5 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_4 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_4 = New System.Windows.Forms.Button
        Me._chkReadStress_4 = New System.Windows.Forms.CheckBox
        Me._cmbBiasUnits_4 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_4 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_3 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_3 = New System.Windows.Forms.Button
        Me._chkReadStress_3 = New System.Windows.Forms.CheckBox
        Me._cmbBiasUnits_3 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_3 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_2 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_2 = New System.Windows.Forms.Button
        Me._chkReadStress_2 = New System.Windows.Forms.CheckBox
        Me._cmbBiasUnits_2 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_2 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_1 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_1 = New System.Windows.Forms.Button
        Me._txtReadBias_1 = New System.Windows.Forms.TextBox
        Me._cmbBiasUnits_1 = New System.Windows.Forms.ComboBox
        Me._chkReadStress_1 = New System.Windows.Forms.CheckBox
        Me.txtReadBiasMax = New System.Windows.Forms.TextBox
        Me.txtReadBiasMin = New System.Windows.Forms.TextBox
        Me.cmbBiasMode = New System.Windows.Forms.ComboBox
        Me.txtClampingVoltage = New System.Windows.Forms.TextBox
        Me._fmeCHNum_6 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_6 = New System.Windows.Forms.Button
        Me._chkReadStress_6 = New System.Windows.Forms.CheckBox
        Me._cmbBiasUnits_6 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_6 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_8 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_8 = New System.Windows.Forms.Button
        Me._chkReadStress_8 = New System.Windows.Forms.CheckBox
        Me._cmbBiasUnits_8 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_8 = New System.Windows.Forms.TextBox
        Me.pnlParams = New System.Windows.Forms.PictureBox
        Me.lblCapField = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCycles = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblElapsedTime = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.grdStats = New System.Windows.Forms.DataGridView
        Me.ColResultName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColAvg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me._fmeCHNum_0.SuspendLayout()
        Me._fmeCHNum_7.SuspendLayout()
        Me._fmeCHNum_11.SuspendLayout()
        Me._fmeCHNum_10.SuspendLayout()
        Me._fmeCHNum_9.SuspendLayout()
        Me._fmeCHNum_5.SuspendLayout()
        Me._fmeCHNum_4.SuspendLayout()
        Me._fmeCHNum_3.SuspendLayout()
        Me._fmeCHNum_2.SuspendLayout()
        Me._fmeCHNum_1.SuspendLayout()
        Me._fmeCHNum_6.SuspendLayout()
        Me._fmeCHNum_8.SuspendLayout()
        CType(Me.pnlParams, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdStats, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_shpPower_8
        '
        Me._shpPower_8.Checked = True
        Me._shpPower_8.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_8.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_8.Name = "_shpPower_8"
        Me._shpPower_8.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_8.TabIndex = 78
        '
        '_shpPower_6
        '
        Me._shpPower_6.Checked = True
        Me._shpPower_6.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_6.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_6.Name = "_shpPower_6"
        Me._shpPower_6.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_6.TabIndex = 76
        '
        '_shpPower_1
        '
        Me._shpPower_1.Checked = True
        Me._shpPower_1.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_1.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_1.Name = "_shpPower_1"
        Me._shpPower_1.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_1.TabIndex = 71
        '
        '_shpPower_2
        '
        Me._shpPower_2.Checked = True
        Me._shpPower_2.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_2.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_2.Name = "_shpPower_2"
        Me._shpPower_2.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_2.TabIndex = 72
        '
        '_shpPower_3
        '
        Me._shpPower_3.Checked = True
        Me._shpPower_3.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_3.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_3.Name = "_shpPower_3"
        Me._shpPower_3.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_3.TabIndex = 73
        '
        '_shpPower_4
        '
        Me._shpPower_4.Checked = True
        Me._shpPower_4.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_4.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_4.Name = "_shpPower_4"
        Me._shpPower_4.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_4.TabIndex = 74
        '
        '_shpPower_5
        '
        Me._shpPower_5.Checked = True
        Me._shpPower_5.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_5.Location = New System.Drawing.Point(128, 12)
        Me._shpPower_5.Name = "_shpPower_5"
        Me._shpPower_5.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_5.TabIndex = 75
        '
        '_shpPower_9
        '
        Me._shpPower_9.Checked = True
        Me._shpPower_9.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_9.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_9.Name = "_shpPower_9"
        Me._shpPower_9.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_9.TabIndex = 79
        '
        '_shpPower_10
        '
        Me._shpPower_10.Checked = True
        Me._shpPower_10.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_10.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_10.Name = "_shpPower_10"
        Me._shpPower_10.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_10.TabIndex = 80
        '
        '_shpPower_11
        '
        Me._shpPower_11.Checked = True
        Me._shpPower_11.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_11.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_11.Name = "_shpPower_11"
        Me._shpPower_11.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_11.TabIndex = 81
        '
        '_shpPower_7
        '
        Me._shpPower_7.Checked = True
        Me._shpPower_7.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_7.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_7.Name = "_shpPower_7"
        Me._shpPower_7.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_7.TabIndex = 77
        '
        '_shpPower_0
        '
        Me._shpPower_0.Checked = True
        Me._shpPower_0.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_0.Location = New System.Drawing.Point(128, 14)
        Me._shpPower_0.Name = "_shpPower_0"
        Me._shpPower_0.Size = New System.Drawing.Size(17, 17)
        Me._shpPower_0.TabIndex = 70
        '
        'txtField
        '
        Me.txtField.AcceptsReturn = True
        Me.txtField.BackColor = System.Drawing.SystemColors.Window
        Me.txtField.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtField.Location = New System.Drawing.Point(95, 164)
        Me.txtField.MaxLength = 0
        Me.txtField.Name = "txtField"
        Me.txtField.Size = New System.Drawing.Size(53, 20)
        Me.txtField.TabIndex = 82
        Me.txtField.Text = "0"
        '
        'txtOffTime
        '
        Me.txtOffTime.AcceptsReturn = True
        Me.txtOffTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtOffTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOffTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOffTime.Location = New System.Drawing.Point(95, 144)
        Me.txtOffTime.MaxLength = 0
        Me.txtOffTime.Name = "txtOffTime"
        Me.txtOffTime.Size = New System.Drawing.Size(53, 20)
        Me.txtOffTime.TabIndex = 68
        Me.txtOffTime.Text = "100"
        '
        'txtOnTime
        '
        Me.txtOnTime.AcceptsReturn = True
        Me.txtOnTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtOnTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOnTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOnTime.Location = New System.Drawing.Point(95, 124)
        Me.txtOnTime.MaxLength = 0
        Me.txtOnTime.Name = "txtOnTime"
        Me.txtOnTime.Size = New System.Drawing.Size(53, 20)
        Me.txtOnTime.TabIndex = 66
        Me.txtOnTime.Text = "100"
        '
        'txtCycles
        '
        Me.txtCycles.AcceptsReturn = True
        Me.txtCycles.BackColor = System.Drawing.SystemColors.Window
        Me.txtCycles.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCycles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCycles.Location = New System.Drawing.Point(95, 104)
        Me.txtCycles.MaxLength = 0
        Me.txtCycles.Name = "txtCycles"
        Me.txtCycles.Size = New System.Drawing.Size(53, 20)
        Me.txtCycles.TabIndex = 64
        Me.txtCycles.Text = "10"
        '
        '_fmeCHNum_0
        '
        Me._fmeCHNum_0.Controls.Add(Me._cmdApplytoAll_0)
        Me._fmeCHNum_0.Controls.Add(Me._chkReadStress_0)
        Me._fmeCHNum_0.Controls.Add(Me._cmbBiasUnits_0)
        Me._fmeCHNum_0.Controls.Add(Me._txtReadBias_0)
        Me._fmeCHNum_0.Controls.Add(Me._shpPower_0)
        Me._fmeCHNum_0.Location = New System.Drawing.Point(244, 390)
        Me._fmeCHNum_0.Name = "_fmeCHNum_0"
        Me._fmeCHNum_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_0.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_0.TabIndex = 55
        Me._fmeCHNum_0.TabStop = False
        Me._fmeCHNum_0.Text = "Head 0"
        '
        '_cmdApplytoAll_0
        '
        Me._cmdApplytoAll_0.AutoSize = True
        Me._cmdApplytoAll_0.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_0.Name = "_cmdApplytoAll_0"
        Me._cmdApplytoAll_0.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_0.TabIndex = 69
        Me._cmdApplytoAll_0.Text = "="
        '
        '_chkReadStress_0
        '
        Me._chkReadStress_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_0.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_0.Name = "_chkReadStress_0"
        Me._chkReadStress_0.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_0.TabIndex = 58
        Me._chkReadStress_0.Text = "Read Bias"
        '
        '_cmbBiasUnits_0
        '
        Me._cmbBiasUnits_0.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_0.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_0.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_0.Name = "_cmbBiasUnits_0"
        Me._cmbBiasUnits_0.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_0.TabIndex = 57
        '
        '_txtReadBias_0
        '
        Me._txtReadBias_0.AcceptsReturn = True
        Me._txtReadBias_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_0.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_0.MaxLength = 0
        Me._txtReadBias_0.Name = "_txtReadBias_0"
        Me._txtReadBias_0.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_0.TabIndex = 56
        Me._txtReadBias_0.Text = "2"
        '
        'cmdStressOff
        '
        Me.cmdStressOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStressOff.Location = New System.Drawing.Point(86, 226)
        Me.cmdStressOff.Name = "cmdStressOff"
        Me.cmdStressOff.Size = New System.Drawing.Size(81, 33)
        Me.cmdStressOff.TabIndex = 54
        Me.cmdStressOff.Text = "Stress OFF!"
        '
        'cmdRunStress
        '
        Me.cmdRunStress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRunStress.Location = New System.Drawing.Point(6, 226)
        Me.cmdRunStress.Name = "cmdRunStress"
        Me.cmdRunStress.Size = New System.Drawing.Size(81, 33)
        Me.cmdRunStress.TabIndex = 51
        Me.cmdRunStress.Text = "Stress ON!"
        '
        'txtReadBiasPercent
        '
        Me.txtReadBiasPercent.AcceptsReturn = True
        Me.txtReadBiasPercent.BackColor = System.Drawing.SystemColors.Window
        Me.txtReadBiasPercent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReadBiasPercent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReadBiasPercent.Location = New System.Drawing.Point(95, 12)
        Me.txtReadBiasPercent.MaxLength = 0
        Me.txtReadBiasPercent.Name = "txtReadBiasPercent"
        Me.txtReadBiasPercent.Size = New System.Drawing.Size(53, 20)
        Me.txtReadBiasPercent.TabIndex = 50
        Me.txtReadBiasPercent.Text = "100"
        '
        '_fmeCHNum_7
        '
        Me._fmeCHNum_7.Controls.Add(Me._cmdApplytoAll_7)
        Me._fmeCHNum_7.Controls.Add(Me._chkReadStress_7)
        Me._fmeCHNum_7.Controls.Add(Me._cmbBiasUnits_7)
        Me._fmeCHNum_7.Controls.Add(Me._txtReadBias_7)
        Me._fmeCHNum_7.Controls.Add(Me._shpPower_7)
        Me._fmeCHNum_7.Location = New System.Drawing.Point(405, 80)
        Me._fmeCHNum_7.Name = "_fmeCHNum_7"
        Me._fmeCHNum_7.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_7.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_7.TabIndex = 30
        Me._fmeCHNum_7.TabStop = False
        Me._fmeCHNum_7.Text = "Head 7"
        '
        '_cmdApplytoAll_7
        '
        Me._cmdApplytoAll_7.AutoSize = True
        Me._cmdApplytoAll_7.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_7.Name = "_cmdApplytoAll_7"
        Me._cmdApplytoAll_7.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_7.TabIndex = 76
        Me._cmdApplytoAll_7.Text = "="
        '
        '_chkReadStress_7
        '
        Me._chkReadStress_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_7.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_7.Name = "_chkReadStress_7"
        Me._chkReadStress_7.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_7.TabIndex = 33
        Me._chkReadStress_7.Text = "Read Bias"
        '
        '_cmbBiasUnits_7
        '
        Me._cmbBiasUnits_7.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_7.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_7.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_7.Name = "_cmbBiasUnits_7"
        Me._cmbBiasUnits_7.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_7.TabIndex = 32
        '
        '_txtReadBias_7
        '
        Me._txtReadBias_7.AcceptsReturn = True
        Me._txtReadBias_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_7.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_7.MaxLength = 0
        Me._txtReadBias_7.Name = "_txtReadBias_7"
        Me._txtReadBias_7.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_7.TabIndex = 31
        Me._txtReadBias_7.Text = "2"
        '
        '_fmeCHNum_11
        '
        Me._fmeCHNum_11.Controls.Add(Me._cmdApplytoAll_11)
        Me._fmeCHNum_11.Controls.Add(Me._txtReadBias_11)
        Me._fmeCHNum_11.Controls.Add(Me._cmbBiasUnits_11)
        Me._fmeCHNum_11.Controls.Add(Me._chkReadStress_11)
        Me._fmeCHNum_11.Controls.Add(Me._shpPower_11)
        Me._fmeCHNum_11.Location = New System.Drawing.Point(405, 390)
        Me._fmeCHNum_11.Name = "_fmeCHNum_11"
        Me._fmeCHNum_11.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_11.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_11.TabIndex = 42
        Me._fmeCHNum_11.TabStop = False
        Me._fmeCHNum_11.Text = "Head 11"
        '
        '_cmdApplytoAll_11
        '
        Me._cmdApplytoAll_11.AutoSize = True
        Me._cmdApplytoAll_11.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_11.Name = "_cmdApplytoAll_11"
        Me._cmdApplytoAll_11.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_11.TabIndex = 80
        Me._cmdApplytoAll_11.Text = "="
        '
        '_txtReadBias_11
        '
        Me._txtReadBias_11.AcceptsReturn = True
        Me._txtReadBias_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_11.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_11.MaxLength = 0
        Me._txtReadBias_11.Name = "_txtReadBias_11"
        Me._txtReadBias_11.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_11.TabIndex = 45
        Me._txtReadBias_11.Text = "2"
        '
        '_cmbBiasUnits_11
        '
        Me._cmbBiasUnits_11.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_11.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_11.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_11.Name = "_cmbBiasUnits_11"
        Me._cmbBiasUnits_11.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_11.TabIndex = 44
        '
        '_chkReadStress_11
        '
        Me._chkReadStress_11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_11.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_11.Name = "_chkReadStress_11"
        Me._chkReadStress_11.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_11.TabIndex = 43
        Me._chkReadStress_11.Text = "Read Bias"
        '
        '_fmeCHNum_10
        '
        Me._fmeCHNum_10.Controls.Add(Me._cmdApplytoAll_10)
        Me._fmeCHNum_10.Controls.Add(Me._txtReadBias_10)
        Me._fmeCHNum_10.Controls.Add(Me._cmbBiasUnits_10)
        Me._fmeCHNum_10.Controls.Add(Me._chkReadStress_10)
        Me._fmeCHNum_10.Controls.Add(Me._shpPower_10)
        Me._fmeCHNum_10.Location = New System.Drawing.Point(405, 312)
        Me._fmeCHNum_10.Name = "_fmeCHNum_10"
        Me._fmeCHNum_10.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_10.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_10.TabIndex = 38
        Me._fmeCHNum_10.TabStop = False
        Me._fmeCHNum_10.Text = "Head 10"
        '
        '_cmdApplytoAll_10
        '
        Me._cmdApplytoAll_10.AutoSize = True
        Me._cmdApplytoAll_10.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_10.Name = "_cmdApplytoAll_10"
        Me._cmdApplytoAll_10.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_10.TabIndex = 79
        Me._cmdApplytoAll_10.Text = "="
        '
        '_txtReadBias_10
        '
        Me._txtReadBias_10.AcceptsReturn = True
        Me._txtReadBias_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_10.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_10.MaxLength = 0
        Me._txtReadBias_10.Name = "_txtReadBias_10"
        Me._txtReadBias_10.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_10.TabIndex = 41
        Me._txtReadBias_10.Text = "2"
        '
        '_cmbBiasUnits_10
        '
        Me._cmbBiasUnits_10.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_10.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_10.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_10.Name = "_cmbBiasUnits_10"
        Me._cmbBiasUnits_10.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_10.TabIndex = 40
        '
        '_chkReadStress_10
        '
        Me._chkReadStress_10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_10.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_10.Name = "_chkReadStress_10"
        Me._chkReadStress_10.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_10.TabIndex = 39
        Me._chkReadStress_10.Text = "Read Bias"
        '
        '_fmeCHNum_9
        '
        Me._fmeCHNum_9.Controls.Add(Me._cmdApplytoAll_9)
        Me._fmeCHNum_9.Controls.Add(Me._txtReadBias_9)
        Me._fmeCHNum_9.Controls.Add(Me._cmbBiasUnits_9)
        Me._fmeCHNum_9.Controls.Add(Me._chkReadStress_9)
        Me._fmeCHNum_9.Controls.Add(Me._shpPower_9)
        Me._fmeCHNum_9.Location = New System.Drawing.Point(405, 234)
        Me._fmeCHNum_9.Name = "_fmeCHNum_9"
        Me._fmeCHNum_9.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_9.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_9.TabIndex = 34
        Me._fmeCHNum_9.TabStop = False
        Me._fmeCHNum_9.Text = "Head 9"
        '
        '_cmdApplytoAll_9
        '
        Me._cmdApplytoAll_9.AutoSize = True
        Me._cmdApplytoAll_9.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_9.Name = "_cmdApplytoAll_9"
        Me._cmdApplytoAll_9.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_9.TabIndex = 78
        Me._cmdApplytoAll_9.Text = "="
        '
        '_txtReadBias_9
        '
        Me._txtReadBias_9.AcceptsReturn = True
        Me._txtReadBias_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_9.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_9.MaxLength = 0
        Me._txtReadBias_9.Name = "_txtReadBias_9"
        Me._txtReadBias_9.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_9.TabIndex = 37
        Me._txtReadBias_9.Text = "2"
        '
        '_cmbBiasUnits_9
        '
        Me._cmbBiasUnits_9.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_9.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_9.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_9.Name = "_cmbBiasUnits_9"
        Me._cmbBiasUnits_9.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_9.TabIndex = 36
        '
        '_chkReadStress_9
        '
        Me._chkReadStress_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_9.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_9.Name = "_chkReadStress_9"
        Me._chkReadStress_9.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_9.TabIndex = 35
        Me._chkReadStress_9.Text = "Read Bias"
        '
        '_fmeCHNum_5
        '
        Me._fmeCHNum_5.Controls.Add(Me._cmdApplytoAll_5)
        Me._fmeCHNum_5.Controls.Add(Me._chkReadStress_5)
        Me._fmeCHNum_5.Controls.Add(Me._cmbBiasUnits_5)
        Me._fmeCHNum_5.Controls.Add(Me._txtReadBias_5)
        Me._fmeCHNum_5.Controls.Add(Me._shpPower_5)
        Me._fmeCHNum_5.Location = New System.Drawing.Point(244, 2)
        Me._fmeCHNum_5.Name = "_fmeCHNum_5"
        Me._fmeCHNum_5.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_5.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_5.TabIndex = 22
        Me._fmeCHNum_5.TabStop = False
        Me._fmeCHNum_5.Text = "Head 5"
        '
        '_cmdApplytoAll_5
        '
        Me._cmdApplytoAll_5.AutoSize = True
        Me._cmdApplytoAll_5.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_5.Name = "_cmdApplytoAll_5"
        Me._cmdApplytoAll_5.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_5.TabIndex = 74
        Me._cmdApplytoAll_5.Text = "="
        '
        '_chkReadStress_5
        '
        Me._chkReadStress_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_5.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_5.Name = "_chkReadStress_5"
        Me._chkReadStress_5.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_5.TabIndex = 25
        Me._chkReadStress_5.Text = "Read Bias"
        '
        '_cmbBiasUnits_5
        '
        Me._cmbBiasUnits_5.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_5.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_5.Location = New System.Drawing.Point(9, 37)
        Me._cmbBiasUnits_5.Name = "_cmbBiasUnits_5"
        Me._cmbBiasUnits_5.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_5.TabIndex = 24
        '
        '_txtReadBias_5
        '
        Me._txtReadBias_5.AcceptsReturn = True
        Me._txtReadBias_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_5.Location = New System.Drawing.Point(69, 37)
        Me._txtReadBias_5.MaxLength = 0
        Me._txtReadBias_5.Name = "_txtReadBias_5"
        Me._txtReadBias_5.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_5.TabIndex = 23
        Me._txtReadBias_5.Text = "2"
        '
        '_fmeCHNum_4
        '
        Me._fmeCHNum_4.Controls.Add(Me._cmdApplytoAll_4)
        Me._fmeCHNum_4.Controls.Add(Me._chkReadStress_4)
        Me._fmeCHNum_4.Controls.Add(Me._cmbBiasUnits_4)
        Me._fmeCHNum_4.Controls.Add(Me._txtReadBias_4)
        Me._fmeCHNum_4.Controls.Add(Me._shpPower_4)
        Me._fmeCHNum_4.Location = New System.Drawing.Point(244, 80)
        Me._fmeCHNum_4.Name = "_fmeCHNum_4"
        Me._fmeCHNum_4.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_4.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_4.TabIndex = 18
        Me._fmeCHNum_4.TabStop = False
        Me._fmeCHNum_4.Text = "Head 4"
        '
        '_cmdApplytoAll_4
        '
        Me._cmdApplytoAll_4.AutoSize = True
        Me._cmdApplytoAll_4.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_4.Name = "_cmdApplytoAll_4"
        Me._cmdApplytoAll_4.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_4.TabIndex = 73
        Me._cmdApplytoAll_4.Text = "="
        '
        '_chkReadStress_4
        '
        Me._chkReadStress_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_4.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_4.Name = "_chkReadStress_4"
        Me._chkReadStress_4.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_4.TabIndex = 21
        Me._chkReadStress_4.Text = "Read Bias"
        '
        '_cmbBiasUnits_4
        '
        Me._cmbBiasUnits_4.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_4.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_4.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_4.Name = "_cmbBiasUnits_4"
        Me._cmbBiasUnits_4.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_4.TabIndex = 20
        '
        '_txtReadBias_4
        '
        Me._txtReadBias_4.AcceptsReturn = True
        Me._txtReadBias_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_4.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_4.MaxLength = 0
        Me._txtReadBias_4.Name = "_txtReadBias_4"
        Me._txtReadBias_4.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_4.TabIndex = 19
        Me._txtReadBias_4.Text = "2"
        '
        '_fmeCHNum_3
        '
        Me._fmeCHNum_3.Controls.Add(Me._cmdApplytoAll_3)
        Me._fmeCHNum_3.Controls.Add(Me._chkReadStress_3)
        Me._fmeCHNum_3.Controls.Add(Me._cmbBiasUnits_3)
        Me._fmeCHNum_3.Controls.Add(Me._txtReadBias_3)
        Me._fmeCHNum_3.Controls.Add(Me._shpPower_3)
        Me._fmeCHNum_3.Location = New System.Drawing.Point(244, 156)
        Me._fmeCHNum_3.Name = "_fmeCHNum_3"
        Me._fmeCHNum_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_3.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_3.TabIndex = 14
        Me._fmeCHNum_3.TabStop = False
        Me._fmeCHNum_3.Text = "Head 3"
        '
        '_cmdApplytoAll_3
        '
        Me._cmdApplytoAll_3.AutoSize = True
        Me._cmdApplytoAll_3.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_3.Name = "_cmdApplytoAll_3"
        Me._cmdApplytoAll_3.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_3.TabIndex = 72
        Me._cmdApplytoAll_3.Text = "="
        '
        '_chkReadStress_3
        '
        Me._chkReadStress_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_3.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_3.Name = "_chkReadStress_3"
        Me._chkReadStress_3.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_3.TabIndex = 17
        Me._chkReadStress_3.Text = "Read Bias"
        '
        '_cmbBiasUnits_3
        '
        Me._cmbBiasUnits_3.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_3.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_3.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_3.Name = "_cmbBiasUnits_3"
        Me._cmbBiasUnits_3.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_3.TabIndex = 16
        '
        '_txtReadBias_3
        '
        Me._txtReadBias_3.AcceptsReturn = True
        Me._txtReadBias_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_3.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_3.MaxLength = 0
        Me._txtReadBias_3.Name = "_txtReadBias_3"
        Me._txtReadBias_3.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_3.TabIndex = 15
        Me._txtReadBias_3.Text = "2"
        '
        '_fmeCHNum_2
        '
        Me._fmeCHNum_2.Controls.Add(Me._cmdApplytoAll_2)
        Me._fmeCHNum_2.Controls.Add(Me._chkReadStress_2)
        Me._fmeCHNum_2.Controls.Add(Me._cmbBiasUnits_2)
        Me._fmeCHNum_2.Controls.Add(Me._txtReadBias_2)
        Me._fmeCHNum_2.Controls.Add(Me._shpPower_2)
        Me._fmeCHNum_2.Location = New System.Drawing.Point(244, 234)
        Me._fmeCHNum_2.Name = "_fmeCHNum_2"
        Me._fmeCHNum_2.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_2.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_2.TabIndex = 10
        Me._fmeCHNum_2.TabStop = False
        Me._fmeCHNum_2.Text = "Head 2"
        '
        '_cmdApplytoAll_2
        '
        Me._cmdApplytoAll_2.AutoSize = True
        Me._cmdApplytoAll_2.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_2.Name = "_cmdApplytoAll_2"
        Me._cmdApplytoAll_2.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_2.TabIndex = 71
        Me._cmdApplytoAll_2.Text = "="
        '
        '_chkReadStress_2
        '
        Me._chkReadStress_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_2.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_2.Name = "_chkReadStress_2"
        Me._chkReadStress_2.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_2.TabIndex = 13
        Me._chkReadStress_2.Text = "Read Bias"
        '
        '_cmbBiasUnits_2
        '
        Me._cmbBiasUnits_2.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_2.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_2.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_2.Name = "_cmbBiasUnits_2"
        Me._cmbBiasUnits_2.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_2.TabIndex = 12
        '
        '_txtReadBias_2
        '
        Me._txtReadBias_2.AcceptsReturn = True
        Me._txtReadBias_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_2.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_2.MaxLength = 0
        Me._txtReadBias_2.Name = "_txtReadBias_2"
        Me._txtReadBias_2.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_2.TabIndex = 11
        Me._txtReadBias_2.Text = "2"
        '
        '_fmeCHNum_1
        '
        Me._fmeCHNum_1.Controls.Add(Me._cmdApplytoAll_1)
        Me._fmeCHNum_1.Controls.Add(Me._txtReadBias_1)
        Me._fmeCHNum_1.Controls.Add(Me._cmbBiasUnits_1)
        Me._fmeCHNum_1.Controls.Add(Me._chkReadStress_1)
        Me._fmeCHNum_1.Controls.Add(Me._shpPower_1)
        Me._fmeCHNum_1.Location = New System.Drawing.Point(244, 312)
        Me._fmeCHNum_1.Name = "_fmeCHNum_1"
        Me._fmeCHNum_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_1.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_1.TabIndex = 6
        Me._fmeCHNum_1.TabStop = False
        Me._fmeCHNum_1.Text = "Head 1"
        '
        '_cmdApplytoAll_1
        '
        Me._cmdApplytoAll_1.AutoSize = True
        Me._cmdApplytoAll_1.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_1.Name = "_cmdApplytoAll_1"
        Me._cmdApplytoAll_1.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_1.TabIndex = 70
        Me._cmdApplytoAll_1.Text = "="
        '
        '_txtReadBias_1
        '
        Me._txtReadBias_1.AcceptsReturn = True
        Me._txtReadBias_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_1.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_1.MaxLength = 0
        Me._txtReadBias_1.Name = "_txtReadBias_1"
        Me._txtReadBias_1.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_1.TabIndex = 9
        Me._txtReadBias_1.Text = "2"
        '
        '_cmbBiasUnits_1
        '
        Me._cmbBiasUnits_1.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_1.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_1.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_1.Name = "_cmbBiasUnits_1"
        Me._cmbBiasUnits_1.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_1.TabIndex = 8
        '
        '_chkReadStress_1
        '
        Me._chkReadStress_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_1.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_1.Name = "_chkReadStress_1"
        Me._chkReadStress_1.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_1.TabIndex = 7
        Me._chkReadStress_1.Text = "Read Bias"
        '
        'txtReadBiasMax
        '
        Me.txtReadBiasMax.AcceptsReturn = True
        Me.txtReadBiasMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtReadBiasMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReadBiasMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReadBiasMax.Location = New System.Drawing.Point(163, 74)
        Me.txtReadBiasMax.MaxLength = 0
        Me.txtReadBiasMax.Name = "txtReadBiasMax"
        Me.txtReadBiasMax.Size = New System.Drawing.Size(53, 20)
        Me.txtReadBiasMax.TabIndex = 5
        Me.txtReadBiasMax.Text = "5"
        '
        'txtReadBiasMin
        '
        Me.txtReadBiasMin.AcceptsReturn = True
        Me.txtReadBiasMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtReadBiasMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReadBiasMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReadBiasMin.Location = New System.Drawing.Point(95, 74)
        Me.txtReadBiasMin.MaxLength = 0
        Me.txtReadBiasMin.Name = "txtReadBiasMin"
        Me.txtReadBiasMin.Size = New System.Drawing.Size(53, 20)
        Me.txtReadBiasMin.TabIndex = 3
        Me.txtReadBiasMin.Text = "0.35"
        '
        'cmbBiasMode
        '
        Me.cmbBiasMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBiasMode.Enabled = False
        Me.cmbBiasMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBiasMode.Items.AddRange(New Object() {"20mA", "5V", "5mA", "2mA"})
        Me.cmbBiasMode.Location = New System.Drawing.Point(95, 52)
        Me.cmbBiasMode.Name = "cmbBiasMode"
        Me.cmbBiasMode.Size = New System.Drawing.Size(55, 21)
        Me.cmbBiasMode.TabIndex = 2
        '
        'txtClampingVoltage
        '
        Me.txtClampingVoltage.AcceptsReturn = True
        Me.txtClampingVoltage.BackColor = System.Drawing.SystemColors.Window
        Me.txtClampingVoltage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClampingVoltage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClampingVoltage.Location = New System.Drawing.Point(95, 32)
        Me.txtClampingVoltage.MaxLength = 0
        Me.txtClampingVoltage.Name = "txtClampingVoltage"
        Me.txtClampingVoltage.Size = New System.Drawing.Size(53, 20)
        Me.txtClampingVoltage.TabIndex = 0
        Me.txtClampingVoltage.Text = "0.35"
        Me.txtClampingVoltage.Visible = False
        '
        '_fmeCHNum_6
        '
        Me._fmeCHNum_6.Controls.Add(Me._cmdApplytoAll_6)
        Me._fmeCHNum_6.Controls.Add(Me._chkReadStress_6)
        Me._fmeCHNum_6.Controls.Add(Me._cmbBiasUnits_6)
        Me._fmeCHNum_6.Controls.Add(Me._txtReadBias_6)
        Me._fmeCHNum_6.Controls.Add(Me._shpPower_6)
        Me._fmeCHNum_6.Location = New System.Drawing.Point(405, 2)
        Me._fmeCHNum_6.Name = "_fmeCHNum_6"
        Me._fmeCHNum_6.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_6.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_6.TabIndex = 26
        Me._fmeCHNum_6.TabStop = False
        Me._fmeCHNum_6.Text = "Head 6"
        '
        '_cmdApplytoAll_6
        '
        Me._cmdApplytoAll_6.AutoSize = True
        Me._cmdApplytoAll_6.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_6.Name = "_cmdApplytoAll_6"
        Me._cmdApplytoAll_6.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_6.TabIndex = 75
        Me._cmdApplytoAll_6.Text = "="
        '
        '_chkReadStress_6
        '
        Me._chkReadStress_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_6.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_6.Name = "_chkReadStress_6"
        Me._chkReadStress_6.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_6.TabIndex = 29
        Me._chkReadStress_6.Text = "Read Bias"
        '
        '_cmbBiasUnits_6
        '
        Me._cmbBiasUnits_6.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_6.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_6.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_6.Name = "_cmbBiasUnits_6"
        Me._cmbBiasUnits_6.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_6.TabIndex = 28
        '
        '_txtReadBias_6
        '
        Me._txtReadBias_6.AcceptsReturn = True
        Me._txtReadBias_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_6.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_6.MaxLength = 0
        Me._txtReadBias_6.Name = "_txtReadBias_6"
        Me._txtReadBias_6.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_6.TabIndex = 27
        Me._txtReadBias_6.Text = "2"
        '
        '_fmeCHNum_8
        '
        Me._fmeCHNum_8.Controls.Add(Me._cmdApplytoAll_8)
        Me._fmeCHNum_8.Controls.Add(Me._chkReadStress_8)
        Me._fmeCHNum_8.Controls.Add(Me._cmbBiasUnits_8)
        Me._fmeCHNum_8.Controls.Add(Me._txtReadBias_8)
        Me._fmeCHNum_8.Controls.Add(Me._shpPower_8)
        Me._fmeCHNum_8.Location = New System.Drawing.Point(405, 156)
        Me._fmeCHNum_8.Name = "_fmeCHNum_8"
        Me._fmeCHNum_8.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_8.Size = New System.Drawing.Size(155, 77)
        Me._fmeCHNum_8.TabIndex = 59
        Me._fmeCHNum_8.TabStop = False
        Me._fmeCHNum_8.Text = "Head 8"
        '
        '_cmdApplytoAll_8
        '
        Me._cmdApplytoAll_8.AutoSize = True
        Me._cmdApplytoAll_8.Location = New System.Drawing.Point(124, 37)
        Me._cmdApplytoAll_8.Name = "_cmdApplytoAll_8"
        Me._cmdApplytoAll_8.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_8.TabIndex = 77
        Me._cmdApplytoAll_8.Text = "="
        '
        '_chkReadStress_8
        '
        Me._chkReadStress_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkReadStress_8.Location = New System.Drawing.Point(6, 16)
        Me._chkReadStress_8.Name = "_chkReadStress_8"
        Me._chkReadStress_8.Size = New System.Drawing.Size(87, 17)
        Me._chkReadStress_8.TabIndex = 62
        Me._chkReadStress_8.Text = "Read Bias"
        '
        '_cmbBiasUnits_8
        '
        Me._cmbBiasUnits_8.BackColor = System.Drawing.SystemColors.Window
        Me._cmbBiasUnits_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbBiasUnits_8.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_8.Location = New System.Drawing.Point(9, 39)
        Me._cmbBiasUnits_8.Name = "_cmbBiasUnits_8"
        Me._cmbBiasUnits_8.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_8.TabIndex = 61
        '
        '_txtReadBias_8
        '
        Me._txtReadBias_8.AcceptsReturn = True
        Me._txtReadBias_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_8.Location = New System.Drawing.Point(69, 39)
        Me._txtReadBias_8.MaxLength = 0
        Me._txtReadBias_8.Name = "_txtReadBias_8"
        Me._txtReadBias_8.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_8.TabIndex = 60
        Me._txtReadBias_8.Text = "2"
        '
        'pnlParams
        '
        Me.pnlParams.BackColor = System.Drawing.SystemColors.Window
        Me.pnlParams.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlParams.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlParams.Location = New System.Drawing.Point(14, 230)
        Me.pnlParams.Name = "pnlParams"
        Me.pnlParams.Size = New System.Drawing.Size(9, 9)
        Me.pnlParams.TabIndex = 81
        Me.pnlParams.TabStop = False
        '
        'lblCapField
        '
        Me.lblCapField.AutoSize = True
        Me.lblCapField.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCapField.Location = New System.Drawing.Point(5, 166)
        Me.lblCapField.Name = "lblCapField"
        Me.lblCapField.Size = New System.Drawing.Size(52, 13)
        Me.lblCapField.TabIndex = 83
        Me.lblCapField.Text = "Field (Oe)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Off Time (us)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "On Time (us)"
        '
        'lblCycles
        '
        Me.lblCycles.AutoSize = True
        Me.lblCycles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCycles.Location = New System.Drawing.Point(5, 106)
        Me.lblCycles.Name = "lblCycles"
        Me.lblCycles.Size = New System.Drawing.Size(38, 13)
        Me.lblCycles.TabIndex = 63
        Me.lblCycles.Text = "Cycles"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Clamping Voltage"
        Me.Label1.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(3, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "Bias Percent %"
        '
        'lblElapsedTime
        '
        Me.lblElapsedTime.BackColor = System.Drawing.SystemColors.Window
        Me.lblElapsedTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblElapsedTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblElapsedTime.Location = New System.Drawing.Point(176, 242)
        Me.lblElapsedTime.Name = "lblElapsedTime"
        Me.lblElapsedTime.Size = New System.Drawing.Size(56, 17)
        Me.lblElapsedTime.TabIndex = 48
        Me.lblElapsedTime.Text = "0"
        Me.lblElapsedTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(172, 226)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Elapsed Time"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(153, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "-"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(3, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Read Bias"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Enabled = False
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(3, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Read Mode"
        '
        'grdStats
        '
        Me.grdStats.AllowUserToAddRows = False
        Me.grdStats.AllowUserToDeleteRows = False
        Me.grdStats.AllowUserToResizeRows = False
        Me.grdStats.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdStats.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdStats.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdStats.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColResultName, Me.ColAvg})
        Me.grdStats.Location = New System.Drawing.Point(6, 262)
        Me.grdStats.Margin = New System.Windows.Forms.Padding(0)
        Me.grdStats.Name = "grdStats"
        Me.grdStats.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdStats.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdStats.RowHeadersVisible = False
        Me.grdStats.RowHeadersWidth = 22
        Me.grdStats.RowTemplate.Height = 18
        Me.grdStats.Size = New System.Drawing.Size(226, 200)
        Me.grdStats.TabIndex = 84
        '
        'ColResultName
        '
        Me.ColResultName.DataPropertyName = "Name"
        Me.ColResultName.Frozen = True
        Me.ColResultName.HeaderText = "Result"
        Me.ColResultName.Name = "ColResultName"
        Me.ColResultName.ReadOnly = True
        Me.ColResultName.Width = 150
        '
        'ColAvg
        '
        Me.ColAvg.DataPropertyName = "AVG"
        Me.ColAvg.HeaderText = "Avg"
        Me.ColAvg.Name = "ColAvg"
        Me.ColAvg.ReadOnly = True
        '
        'ucPulsedBias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdStats)
        Me.Controls.Add(Me.txtField)
        Me.Controls.Add(Me.txtOffTime)
        Me.Controls.Add(Me.txtOnTime)
        Me.Controls.Add(Me.txtCycles)
        Me.Controls.Add(Me._fmeCHNum_0)
        Me.Controls.Add(Me.cmdStressOff)
        Me.Controls.Add(Me.cmdRunStress)
        Me.Controls.Add(Me.txtReadBiasPercent)
        Me.Controls.Add(Me._fmeCHNum_7)
        Me.Controls.Add(Me._fmeCHNum_11)
        Me.Controls.Add(Me._fmeCHNum_10)
        Me.Controls.Add(Me._fmeCHNum_9)
        Me.Controls.Add(Me._fmeCHNum_5)
        Me.Controls.Add(Me._fmeCHNum_4)
        Me.Controls.Add(Me._fmeCHNum_3)
        Me.Controls.Add(Me._fmeCHNum_2)
        Me.Controls.Add(Me._fmeCHNum_1)
        Me.Controls.Add(Me.txtReadBiasMax)
        Me.Controls.Add(Me.txtReadBiasMin)
        Me.Controls.Add(Me.cmbBiasMode)
        Me.Controls.Add(Me.txtClampingVoltage)
        Me.Controls.Add(Me._fmeCHNum_6)
        Me.Controls.Add(Me._fmeCHNum_8)
        Me.Controls.Add(Me.pnlParams)
        Me.Controls.Add(Me.lblCapField)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCycles)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblElapsedTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label7)
        Me.Location = New System.Drawing.Point(104, 80)
        Me.Name = "ucPulsedBias"
        Me.Size = New System.Drawing.Size(571, 473)
        Me._fmeCHNum_0.ResumeLayout(False)
        Me._fmeCHNum_0.PerformLayout()
        Me._fmeCHNum_7.ResumeLayout(False)
        Me._fmeCHNum_7.PerformLayout()
        Me._fmeCHNum_11.ResumeLayout(False)
        Me._fmeCHNum_11.PerformLayout()
        Me._fmeCHNum_10.ResumeLayout(False)
        Me._fmeCHNum_10.PerformLayout()
        Me._fmeCHNum_9.ResumeLayout(False)
        Me._fmeCHNum_9.PerformLayout()
        Me._fmeCHNum_5.ResumeLayout(False)
        Me._fmeCHNum_5.PerformLayout()
        Me._fmeCHNum_4.ResumeLayout(False)
        Me._fmeCHNum_4.PerformLayout()
        Me._fmeCHNum_3.ResumeLayout(False)
        Me._fmeCHNum_3.PerformLayout()
        Me._fmeCHNum_2.ResumeLayout(False)
        Me._fmeCHNum_2.PerformLayout()
        Me._fmeCHNum_1.ResumeLayout(False)
        Me._fmeCHNum_1.PerformLayout()
        Me._fmeCHNum_6.ResumeLayout(False)
        Me._fmeCHNum_6.PerformLayout()
        Me._fmeCHNum_8.ResumeLayout(False)
        Me._fmeCHNum_8.PerformLayout()
        CType(Me.pnlParams, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdStats, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents grdStats As System.Windows.Forms.DataGridView
    Friend WithEvents ColResultName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAvg As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class
