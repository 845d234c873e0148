Partial Class uc12xConstant
    Inherits System.Windows.Forms.UserControl

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkRetuneV = New System.Windows.Forms.CheckBox
        Me._shpPower_6 = New LEDIndicator
        Me._shpPower_0 = New LEDIndicator
        Me._shpPower_1 = New LEDIndicator
        Me._shpPower_2 = New LEDIndicator
        Me._shpPower_3 = New LEDIndicator
        Me._shpPower_4 = New LEDIndicator
        Me._shpPower_5 = New LEDIndicator
        Me._shpPower_8 = New LEDIndicator
        Me._shpPower_9 = New LEDIndicator
        Me._shpPower_10 = New LEDIndicator
        Me._shpPower_11 = New LEDIndicator
        Me._shpPower_7 = New LEDIndicator
        Me.chkMeasureRes = New System.Windows.Forms.CheckBox
        Me.txtField = New System.Windows.Forms.TextBox
        Me.txtAuxBiasPercent = New System.Windows.Forms.TextBox
        Me.cmdStressOff = New System.Windows.Forms.Button
        Me.cmdRunStress = New System.Windows.Forms.Button
        Me.txtReadBiasPercent = New System.Windows.Forms.TextBox
        Me._fmeCHNum_7 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_7 = New System.Windows.Forms.Button
        Me._chkWriteStress_7 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_7 = New System.Windows.Forms.CheckBox
        Me._chkAuxStress_7 = New System.Windows.Forms.CheckBox
        Me._txtAuxBias_7 = New System.Windows.Forms.TextBox
        Me._cmbAuxUnits_7 = New System.Windows.Forms.ComboBox
        Me._cmbBiasUnits_7 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_7 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_11 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_11 = New System.Windows.Forms.Button
        Me._txtReadBias_11 = New System.Windows.Forms.TextBox
        Me._cmbBiasUnits_11 = New System.Windows.Forms.ComboBox
        Me._cmbAuxUnits_11 = New System.Windows.Forms.ComboBox
        Me._txtAuxBias_11 = New System.Windows.Forms.TextBox
        Me._chkAuxStress_11 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_11 = New System.Windows.Forms.CheckBox
        Me._chkWriteStress_11 = New System.Windows.Forms.CheckBox
        Me._fmeCHNum_10 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_10 = New System.Windows.Forms.Button
        Me._txtReadBias_10 = New System.Windows.Forms.TextBox
        Me._cmbBiasUnits_10 = New System.Windows.Forms.ComboBox
        Me._cmbAuxUnits_10 = New System.Windows.Forms.ComboBox
        Me._txtAuxBias_10 = New System.Windows.Forms.TextBox
        Me._chkAuxStress_10 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_10 = New System.Windows.Forms.CheckBox
        Me._chkWriteStress_10 = New System.Windows.Forms.CheckBox
        Me._fmeCHNum_9 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_9 = New System.Windows.Forms.Button
        Me._txtReadBias_9 = New System.Windows.Forms.TextBox
        Me._cmbBiasUnits_9 = New System.Windows.Forms.ComboBox
        Me._cmbAuxUnits_9 = New System.Windows.Forms.ComboBox
        Me._txtAuxBias_9 = New System.Windows.Forms.TextBox
        Me._chkAuxStress_9 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_9 = New System.Windows.Forms.CheckBox
        Me._chkWriteStress_9 = New System.Windows.Forms.CheckBox
        Me._fmeCHNum_8 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_8 = New System.Windows.Forms.Button
        Me._txtReadBias_8 = New System.Windows.Forms.TextBox
        Me._cmbBiasUnits_8 = New System.Windows.Forms.ComboBox
        Me._cmbAuxUnits_8 = New System.Windows.Forms.ComboBox
        Me._txtAuxBias_8 = New System.Windows.Forms.TextBox
        Me._chkAuxStress_8 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_8 = New System.Windows.Forms.CheckBox
        Me._chkWriteStress_8 = New System.Windows.Forms.CheckBox
        Me._fmeCHNum_5 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_5 = New System.Windows.Forms.Button
        Me._chkWriteStress_5 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_5 = New System.Windows.Forms.CheckBox
        Me._chkAuxStress_5 = New System.Windows.Forms.CheckBox
        Me._txtAuxBias_5 = New System.Windows.Forms.TextBox
        Me._cmbAuxUnits_5 = New System.Windows.Forms.ComboBox
        Me._cmbBiasUnits_5 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_5 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_4 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_4 = New System.Windows.Forms.Button
        Me._chkWriteStress_4 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_4 = New System.Windows.Forms.CheckBox
        Me._chkAuxStress_4 = New System.Windows.Forms.CheckBox
        Me._txtAuxBias_4 = New System.Windows.Forms.TextBox
        Me._cmbAuxUnits_4 = New System.Windows.Forms.ComboBox
        Me._cmbBiasUnits_4 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_4 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_3 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_3 = New System.Windows.Forms.Button
        Me._chkWriteStress_3 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_3 = New System.Windows.Forms.CheckBox
        Me._chkAuxStress_3 = New System.Windows.Forms.CheckBox
        Me._txtAuxBias_3 = New System.Windows.Forms.TextBox
        Me._cmbAuxUnits_3 = New System.Windows.Forms.ComboBox
        Me._cmbBiasUnits_3 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_3 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_2 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_2 = New System.Windows.Forms.Button
        Me._chkWriteStress_2 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_2 = New System.Windows.Forms.CheckBox
        Me._chkAuxStress_2 = New System.Windows.Forms.CheckBox
        Me._txtAuxBias_2 = New System.Windows.Forms.TextBox
        Me._cmbAuxUnits_2 = New System.Windows.Forms.ComboBox
        Me._cmbBiasUnits_2 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_2 = New System.Windows.Forms.TextBox
        Me._fmeCHNum_1 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_1 = New System.Windows.Forms.Button
        Me._txtReadBias_1 = New System.Windows.Forms.TextBox
        Me._cmbBiasUnits_1 = New System.Windows.Forms.ComboBox
        Me._cmbAuxUnits_1 = New System.Windows.Forms.ComboBox
        Me._txtAuxBias_1 = New System.Windows.Forms.TextBox
        Me._chkAuxStress_1 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_1 = New System.Windows.Forms.CheckBox
        Me._chkWriteStress_1 = New System.Windows.Forms.CheckBox
        Me._fmeCHNum_0 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_0 = New System.Windows.Forms.Button
        Me._txtReadBias_0 = New System.Windows.Forms.TextBox
        Me._cmbBiasUnits_0 = New System.Windows.Forms.ComboBox
        Me._cmbAuxUnits_0 = New System.Windows.Forms.ComboBox
        Me._txtAuxBias_0 = New System.Windows.Forms.TextBox
        Me._chkAuxStress_0 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_0 = New System.Windows.Forms.CheckBox
        Me._chkWriteStress_0 = New System.Windows.Forms.CheckBox
        Me.txtAuxBiasMax = New System.Windows.Forms.TextBox
        Me.txtReadBiasMax = New System.Windows.Forms.TextBox
        Me.txtAuxBiasMin = New System.Windows.Forms.TextBox
        Me.txtReadBiasMin = New System.Windows.Forms.TextBox
        Me.txtWriteCurrent = New System.Windows.Forms.TextBox
        Me.cmbAuxMode = New System.Windows.Forms.ComboBox
        Me.cmbBiasMode = New System.Windows.Forms.ComboBox
        Me.txtInterval = New System.Windows.Forms.TextBox
        Me.txtWriteFreq = New System.Windows.Forms.TextBox
        Me.txtClampingVoltage = New System.Windows.Forms.TextBox
        Me._fmeCHNum_6 = New System.Windows.Forms.GroupBox
        Me._cmdApplytoAll_6 = New System.Windows.Forms.Button
        Me._chkWriteStress_6 = New System.Windows.Forms.CheckBox
        Me._chkReadStress_6 = New System.Windows.Forms.CheckBox
        Me._chkAuxStress_6 = New System.Windows.Forms.CheckBox
        Me._txtAuxBias_6 = New System.Windows.Forms.TextBox
        Me._cmbAuxUnits_6 = New System.Windows.Forms.ComboBox
        Me._cmbBiasUnits_6 = New System.Windows.Forms.ComboBox
        Me._txtReadBias_6 = New System.Windows.Forms.TextBox
        Me.pnlParams = New System.Windows.Forms.PictureBox
        Me.lblCapField = New System.Windows.Forms.Label
        Me.lblAuxPercent = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblElapsedTime = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbStressON = New System.Windows.Forms.ComboBox
        Me.lblStressWhatCap = New System.Windows.Forms.Label
        Me.grdStats = New System.Windows.Forms.DataGridView
        Me.ColResultName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColAvg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblMaxVWarning = New System.Windows.Forms.Label
        Me.lblStressVWarning = New System.Windows.Forms.Label
        Me.chkAuxRes = New System.Windows.Forms.CheckBox
        Me._fmeCHNum_7.SuspendLayout()
        Me._fmeCHNum_11.SuspendLayout()
        Me._fmeCHNum_10.SuspendLayout()
        Me._fmeCHNum_9.SuspendLayout()
        Me._fmeCHNum_8.SuspendLayout()
        Me._fmeCHNum_5.SuspendLayout()
        Me._fmeCHNum_4.SuspendLayout()
        Me._fmeCHNum_3.SuspendLayout()
        Me._fmeCHNum_2.SuspendLayout()
        Me._fmeCHNum_1.SuspendLayout()
        Me._fmeCHNum_0.SuspendLayout()
        Me._fmeCHNum_6.SuspendLayout()
        CType(Me.pnlParams, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdStats, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkRetuneV
        '
        Me.chkRetuneV.Location = New System.Drawing.Point(160, 8)
        Me.chkRetuneV.Name = "chkRetuneV"
        Me.chkRetuneV.Size = New System.Drawing.Size(98, 40)
        Me.chkRetuneV.TabIndex = 146
        Me.chkRetuneV.Text = "Readjust Stress VBias"
        Me.ToolTip1.SetToolTip(Me.chkRetuneV, "Will make stress interval timing less repeatable")
        '
        '_shpPower_6
        '
        Me._shpPower_6.Checked = True
        Me._shpPower_6.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_6.Location = New System.Drawing.Point(211, 10)
        Me._shpPower_6.Name = "_shpPower_6"
        Me._shpPower_6.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_6.TabIndex = 132
        '
        '_shpPower_0
        '
        Me._shpPower_0.Checked = True
        Me._shpPower_0.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_0.Location = New System.Drawing.Point(211, 13)
        Me._shpPower_0.Name = "_shpPower_0"
        Me._shpPower_0.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_0.TabIndex = 126
        '
        '_shpPower_1
        '
        Me._shpPower_1.Checked = True
        Me._shpPower_1.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_1.Location = New System.Drawing.Point(211, 16)
        Me._shpPower_1.Name = "_shpPower_1"
        Me._shpPower_1.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_1.TabIndex = 127
        '
        '_shpPower_2
        '
        Me._shpPower_2.Checked = True
        Me._shpPower_2.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_2.Location = New System.Drawing.Point(211, 13)
        Me._shpPower_2.Name = "_shpPower_2"
        Me._shpPower_2.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_2.TabIndex = 128
        '
        '_shpPower_3
        '
        Me._shpPower_3.Checked = True
        Me._shpPower_3.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_3.Location = New System.Drawing.Point(211, 15)
        Me._shpPower_3.Name = "_shpPower_3"
        Me._shpPower_3.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_3.TabIndex = 129
        '
        '_shpPower_4
        '
        Me._shpPower_4.Checked = True
        Me._shpPower_4.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_4.Location = New System.Drawing.Point(211, 15)
        Me._shpPower_4.Name = "_shpPower_4"
        Me._shpPower_4.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_4.TabIndex = 130
        '
        '_shpPower_5
        '
        Me._shpPower_5.Checked = True
        Me._shpPower_5.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_5.Location = New System.Drawing.Point(211, 10)
        Me._shpPower_5.Name = "_shpPower_5"
        Me._shpPower_5.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_5.TabIndex = 131
        '
        '_shpPower_8
        '
        Me._shpPower_8.Checked = True
        Me._shpPower_8.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_8.Location = New System.Drawing.Point(211, 11)
        Me._shpPower_8.Name = "_shpPower_8"
        Me._shpPower_8.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_8.TabIndex = 134
        '
        '_shpPower_9
        '
        Me._shpPower_9.Checked = True
        Me._shpPower_9.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_9.Location = New System.Drawing.Point(211, 11)
        Me._shpPower_9.Name = "_shpPower_9"
        Me._shpPower_9.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_9.TabIndex = 135
        '
        '_shpPower_10
        '
        Me._shpPower_10.Checked = True
        Me._shpPower_10.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_10.Location = New System.Drawing.Point(211, 11)
        Me._shpPower_10.Name = "_shpPower_10"
        Me._shpPower_10.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_10.TabIndex = 136
        '
        '_shpPower_11
        '
        Me._shpPower_11.Checked = True
        Me._shpPower_11.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_11.Location = New System.Drawing.Point(211, 11)
        Me._shpPower_11.Name = "_shpPower_11"
        Me._shpPower_11.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_11.TabIndex = 137
        '
        '_shpPower_7
        '
        Me._shpPower_7.Checked = True
        Me._shpPower_7.ForeColor = System.Drawing.Color.Lime
        Me._shpPower_7.Location = New System.Drawing.Point(211, 11)
        Me._shpPower_7.Name = "_shpPower_7"
        Me._shpPower_7.Size = New System.Drawing.Size(15, 15)
        Me._shpPower_7.TabIndex = 133
        '
        'chkMeasureRes
        '
        Me.chkMeasureRes.AutoSize = True
        Me.chkMeasureRes.Location = New System.Drawing.Point(155, 110)
        Me.chkMeasureRes.Name = "chkMeasureRes"
        Me.chkMeasureRes.Size = New System.Drawing.Size(78, 17)
        Me.chkMeasureRes.TabIndex = 140
        Me.chkMeasureRes.Text = "Measure R"
        '
        'txtField
        '
        Me.txtField.AcceptsReturn = True
        Me.txtField.BackColor = System.Drawing.SystemColors.Window
        Me.txtField.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtField.Location = New System.Drawing.Point(94, 230)
        Me.txtField.MaxLength = 0
        Me.txtField.Name = "txtField"
        Me.txtField.Size = New System.Drawing.Size(53, 20)
        Me.txtField.TabIndex = 138
        Me.txtField.Text = "0"
        '
        'txtAuxBiasPercent
        '
        Me.txtAuxBiasPercent.AcceptsReturn = True
        Me.txtAuxBiasPercent.BackColor = System.Drawing.SystemColors.Window
        Me.txtAuxBiasPercent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAuxBiasPercent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAuxBiasPercent.Location = New System.Drawing.Point(94, 210)
        Me.txtAuxBiasPercent.MaxLength = 0
        Me.txtAuxBiasPercent.Name = "txtAuxBiasPercent"
        Me.txtAuxBiasPercent.Size = New System.Drawing.Size(53, 20)
        Me.txtAuxBiasPercent.TabIndex = 123
        Me.txtAuxBiasPercent.Text = "100"
        '
        'cmdStressOff
        '
        Me.cmdStressOff.Location = New System.Drawing.Point(85, 266)
        Me.cmdStressOff.Name = "cmdStressOff"
        Me.cmdStressOff.Size = New System.Drawing.Size(81, 28)
        Me.cmdStressOff.TabIndex = 122
        Me.cmdStressOff.Text = "Stress OFF!"
        Me.cmdStressOff.UseVisualStyleBackColor = True
        '
        'cmdRunStress
        '
        Me.cmdRunStress.Location = New System.Drawing.Point(5, 266)
        Me.cmdRunStress.Name = "cmdRunStress"
        Me.cmdRunStress.Size = New System.Drawing.Size(81, 28)
        Me.cmdRunStress.TabIndex = 119
        Me.cmdRunStress.Text = "Stress ON!"
        Me.cmdRunStress.UseVisualStyleBackColor = True
        '
        'txtReadBiasPercent
        '
        Me.txtReadBiasPercent.AcceptsReturn = True
        Me.txtReadBiasPercent.BackColor = System.Drawing.SystemColors.Window
        Me.txtReadBiasPercent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReadBiasPercent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReadBiasPercent.Location = New System.Drawing.Point(94, 190)
        Me.txtReadBiasPercent.MaxLength = 0
        Me.txtReadBiasPercent.Name = "txtReadBiasPercent"
        Me.txtReadBiasPercent.Size = New System.Drawing.Size(53, 20)
        Me.txtReadBiasPercent.TabIndex = 118
        Me.txtReadBiasPercent.Text = "100"
        '
        '_fmeCHNum_7
        '
        Me._fmeCHNum_7.Controls.Add(Me._shpPower_7)
        Me._fmeCHNum_7.Controls.Add(Me._cmdApplytoAll_7)
        Me._fmeCHNum_7.Controls.Add(Me._chkWriteStress_7)
        Me._fmeCHNum_7.Controls.Add(Me._chkReadStress_7)
        Me._fmeCHNum_7.Controls.Add(Me._chkAuxStress_7)
        Me._fmeCHNum_7.Controls.Add(Me._txtAuxBias_7)
        Me._fmeCHNum_7.Controls.Add(Me._cmbAuxUnits_7)
        Me._fmeCHNum_7.Controls.Add(Me._cmbBiasUnits_7)
        Me._fmeCHNum_7.Controls.Add(Me._txtReadBias_7)
        Me._fmeCHNum_7.Location = New System.Drawing.Point(505, 75)
        Me._fmeCHNum_7.Name = "_fmeCHNum_7"
        Me._fmeCHNum_7.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_7.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_7.TabIndex = 73
        Me._fmeCHNum_7.TabStop = False
        Me._fmeCHNum_7.Text = "Head 7"
        '
        '_cmdApplytoAll_7
        '
        Me._cmdApplytoAll_7.AutoSize = True
        Me._cmdApplytoAll_7.Location = New System.Drawing.Point(208, 45)
        Me._cmdApplytoAll_7.Name = "_cmdApplytoAll_7"
        Me._cmdApplytoAll_7.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_7.TabIndex = 132
        Me._cmdApplytoAll_7.Text = "="
        '
        '_chkWriteStress_7
        '
        Me._chkWriteStress_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_7.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_7.Name = "_chkWriteStress_7"
        Me._chkWriteStress_7.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_7.TabIndex = 80
        Me._chkWriteStress_7.Text = "Write Stress"
        '
        '_chkReadStress_7
        '
        Me._chkReadStress_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_7.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_7.Name = "_chkReadStress_7"
        Me._chkReadStress_7.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_7.TabIndex = 79
        Me._chkReadStress_7.Text = "Read Bias"
        '
        '_chkAuxStress_7
        '
        Me._chkAuxStress_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_7.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_7.Name = "_chkAuxStress_7"
        Me._chkAuxStress_7.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_7.TabIndex = 78
        Me._chkAuxStress_7.Text = "Aux Bias"
        '
        '_txtAuxBias_7
        '
        Me._txtAuxBias_7.AcceptsReturn = True
        Me._txtAuxBias_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_7.Location = New System.Drawing.Point(156, 33)
        Me._txtAuxBias_7.MaxLength = 0
        Me._txtAuxBias_7.Name = "_txtAuxBias_7"
        Me._txtAuxBias_7.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_7.TabIndex = 77
        Me._txtAuxBias_7.Text = "5"
        '
        '_cmbAuxUnits_7
        '
        Me._cmbAuxUnits_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_7.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_7.Location = New System.Drawing.Point(99, 32)
        Me._cmbAuxUnits_7.Name = "_cmbAuxUnits_7"
        Me._cmbAuxUnits_7.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_7.TabIndex = 76
        '
        '_cmbBiasUnits_7
        '
        Me._cmbBiasUnits_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_7.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_7.Location = New System.Drawing.Point(99, 11)
        Me._cmbBiasUnits_7.Name = "_cmbBiasUnits_7"
        Me._cmbBiasUnits_7.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_7.TabIndex = 75
        '
        '_txtReadBias_7
        '
        Me._txtReadBias_7.AcceptsReturn = True
        Me._txtReadBias_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_7.Location = New System.Drawing.Point(156, 12)
        Me._txtReadBias_7.MaxLength = 0
        Me._txtReadBias_7.Name = "_txtReadBias_7"
        Me._txtReadBias_7.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_7.TabIndex = 74
        Me._txtReadBias_7.Text = "2"
        '
        '_fmeCHNum_11
        '
        Me._fmeCHNum_11.Controls.Add(Me._shpPower_11)
        Me._fmeCHNum_11.Controls.Add(Me._cmdApplytoAll_11)
        Me._fmeCHNum_11.Controls.Add(Me._txtReadBias_11)
        Me._fmeCHNum_11.Controls.Add(Me._cmbBiasUnits_11)
        Me._fmeCHNum_11.Controls.Add(Me._cmbAuxUnits_11)
        Me._fmeCHNum_11.Controls.Add(Me._txtAuxBias_11)
        Me._fmeCHNum_11.Controls.Add(Me._chkAuxStress_11)
        Me._fmeCHNum_11.Controls.Add(Me._chkReadStress_11)
        Me._fmeCHNum_11.Controls.Add(Me._chkWriteStress_11)
        Me._fmeCHNum_11.Location = New System.Drawing.Point(505, 363)
        Me._fmeCHNum_11.Name = "_fmeCHNum_11"
        Me._fmeCHNum_11.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_11.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_11.TabIndex = 105
        Me._fmeCHNum_11.TabStop = False
        Me._fmeCHNum_11.Text = "Head 11"
        '
        '_cmdApplytoAll_11
        '
        Me._cmdApplytoAll_11.AutoSize = True
        Me._cmdApplytoAll_11.Location = New System.Drawing.Point(208, 46)
        Me._cmdApplytoAll_11.Name = "_cmdApplytoAll_11"
        Me._cmdApplytoAll_11.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_11.TabIndex = 136
        Me._cmdApplytoAll_11.Text = "="
        '
        '_txtReadBias_11
        '
        Me._txtReadBias_11.AcceptsReturn = True
        Me._txtReadBias_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_11.Location = New System.Drawing.Point(156, 12)
        Me._txtReadBias_11.MaxLength = 0
        Me._txtReadBias_11.Name = "_txtReadBias_11"
        Me._txtReadBias_11.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_11.TabIndex = 112
        Me._txtReadBias_11.Text = "2"
        '
        '_cmbBiasUnits_11
        '
        Me._cmbBiasUnits_11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_11.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_11.Location = New System.Drawing.Point(99, 11)
        Me._cmbBiasUnits_11.Name = "_cmbBiasUnits_11"
        Me._cmbBiasUnits_11.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_11.TabIndex = 111
        '
        '_cmbAuxUnits_11
        '
        Me._cmbAuxUnits_11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_11.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_11.Location = New System.Drawing.Point(99, 32)
        Me._cmbAuxUnits_11.Name = "_cmbAuxUnits_11"
        Me._cmbAuxUnits_11.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_11.TabIndex = 110
        '
        '_txtAuxBias_11
        '
        Me._txtAuxBias_11.AcceptsReturn = True
        Me._txtAuxBias_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_11.Location = New System.Drawing.Point(156, 33)
        Me._txtAuxBias_11.MaxLength = 0
        Me._txtAuxBias_11.Name = "_txtAuxBias_11"
        Me._txtAuxBias_11.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_11.TabIndex = 109
        Me._txtAuxBias_11.Text = "5"
        '
        '_chkAuxStress_11
        '
        Me._chkAuxStress_11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_11.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_11.Name = "_chkAuxStress_11"
        Me._chkAuxStress_11.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_11.TabIndex = 108
        Me._chkAuxStress_11.Text = "Aux Bias"
        '
        '_chkReadStress_11
        '
        Me._chkReadStress_11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_11.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_11.Name = "_chkReadStress_11"
        Me._chkReadStress_11.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_11.TabIndex = 107
        Me._chkReadStress_11.Text = "Read Bias"
        '
        '_chkWriteStress_11
        '
        Me._chkWriteStress_11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_11.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_11.Name = "_chkWriteStress_11"
        Me._chkWriteStress_11.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_11.TabIndex = 106
        Me._chkWriteStress_11.Text = "Write Stress"
        '
        '_fmeCHNum_10
        '
        Me._fmeCHNum_10.Controls.Add(Me._shpPower_10)
        Me._fmeCHNum_10.Controls.Add(Me._cmdApplytoAll_10)
        Me._fmeCHNum_10.Controls.Add(Me._txtReadBias_10)
        Me._fmeCHNum_10.Controls.Add(Me._cmbBiasUnits_10)
        Me._fmeCHNum_10.Controls.Add(Me._cmbAuxUnits_10)
        Me._fmeCHNum_10.Controls.Add(Me._txtAuxBias_10)
        Me._fmeCHNum_10.Controls.Add(Me._chkAuxStress_10)
        Me._fmeCHNum_10.Controls.Add(Me._chkReadStress_10)
        Me._fmeCHNum_10.Controls.Add(Me._chkWriteStress_10)
        Me._fmeCHNum_10.Location = New System.Drawing.Point(505, 291)
        Me._fmeCHNum_10.Name = "_fmeCHNum_10"
        Me._fmeCHNum_10.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_10.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_10.TabIndex = 97
        Me._fmeCHNum_10.TabStop = False
        Me._fmeCHNum_10.Text = "Head 10"
        '
        '_cmdApplytoAll_10
        '
        Me._cmdApplytoAll_10.AutoSize = True
        Me._cmdApplytoAll_10.Location = New System.Drawing.Point(208, 46)
        Me._cmdApplytoAll_10.Name = "_cmdApplytoAll_10"
        Me._cmdApplytoAll_10.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_10.TabIndex = 135
        Me._cmdApplytoAll_10.Text = "="
        '
        '_txtReadBias_10
        '
        Me._txtReadBias_10.AcceptsReturn = True
        Me._txtReadBias_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_10.Location = New System.Drawing.Point(156, 12)
        Me._txtReadBias_10.MaxLength = 0
        Me._txtReadBias_10.Name = "_txtReadBias_10"
        Me._txtReadBias_10.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_10.TabIndex = 104
        Me._txtReadBias_10.Text = "2"
        '
        '_cmbBiasUnits_10
        '
        Me._cmbBiasUnits_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_10.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_10.Location = New System.Drawing.Point(99, 12)
        Me._cmbBiasUnits_10.Name = "_cmbBiasUnits_10"
        Me._cmbBiasUnits_10.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_10.TabIndex = 103
        '
        '_cmbAuxUnits_10
        '
        Me._cmbAuxUnits_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_10.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_10.Location = New System.Drawing.Point(99, 33)
        Me._cmbAuxUnits_10.Name = "_cmbAuxUnits_10"
        Me._cmbAuxUnits_10.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_10.TabIndex = 102
        '
        '_txtAuxBias_10
        '
        Me._txtAuxBias_10.AcceptsReturn = True
        Me._txtAuxBias_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_10.Location = New System.Drawing.Point(156, 33)
        Me._txtAuxBias_10.MaxLength = 0
        Me._txtAuxBias_10.Name = "_txtAuxBias_10"
        Me._txtAuxBias_10.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_10.TabIndex = 101
        Me._txtAuxBias_10.Text = "5"
        '
        '_chkAuxStress_10
        '
        Me._chkAuxStress_10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_10.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_10.Name = "_chkAuxStress_10"
        Me._chkAuxStress_10.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_10.TabIndex = 100
        Me._chkAuxStress_10.Text = "Aux Bias"
        '
        '_chkReadStress_10
        '
        Me._chkReadStress_10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_10.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_10.Name = "_chkReadStress_10"
        Me._chkReadStress_10.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_10.TabIndex = 99
        Me._chkReadStress_10.Text = "Read Bias"
        '
        '_chkWriteStress_10
        '
        Me._chkWriteStress_10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_10.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_10.Name = "_chkWriteStress_10"
        Me._chkWriteStress_10.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_10.TabIndex = 98
        Me._chkWriteStress_10.Text = "Write Stress"
        '
        '_fmeCHNum_9
        '
        Me._fmeCHNum_9.Controls.Add(Me._shpPower_9)
        Me._fmeCHNum_9.Controls.Add(Me._cmdApplytoAll_9)
        Me._fmeCHNum_9.Controls.Add(Me._txtReadBias_9)
        Me._fmeCHNum_9.Controls.Add(Me._cmbBiasUnits_9)
        Me._fmeCHNum_9.Controls.Add(Me._cmbAuxUnits_9)
        Me._fmeCHNum_9.Controls.Add(Me._txtAuxBias_9)
        Me._fmeCHNum_9.Controls.Add(Me._chkAuxStress_9)
        Me._fmeCHNum_9.Controls.Add(Me._chkReadStress_9)
        Me._fmeCHNum_9.Controls.Add(Me._chkWriteStress_9)
        Me._fmeCHNum_9.Location = New System.Drawing.Point(505, 218)
        Me._fmeCHNum_9.Name = "_fmeCHNum_9"
        Me._fmeCHNum_9.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_9.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_9.TabIndex = 89
        Me._fmeCHNum_9.TabStop = False
        Me._fmeCHNum_9.Text = "Head 9"
        '
        '_cmdApplytoAll_9
        '
        Me._cmdApplytoAll_9.AutoSize = True
        Me._cmdApplytoAll_9.Location = New System.Drawing.Point(208, 47)
        Me._cmdApplytoAll_9.Name = "_cmdApplytoAll_9"
        Me._cmdApplytoAll_9.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_9.TabIndex = 134
        Me._cmdApplytoAll_9.Text = "="
        '
        '_txtReadBias_9
        '
        Me._txtReadBias_9.AcceptsReturn = True
        Me._txtReadBias_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_9.Location = New System.Drawing.Point(156, 12)
        Me._txtReadBias_9.MaxLength = 0
        Me._txtReadBias_9.Name = "_txtReadBias_9"
        Me._txtReadBias_9.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_9.TabIndex = 96
        Me._txtReadBias_9.Text = "2"
        '
        '_cmbBiasUnits_9
        '
        Me._cmbBiasUnits_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_9.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_9.Location = New System.Drawing.Point(99, 12)
        Me._cmbBiasUnits_9.Name = "_cmbBiasUnits_9"
        Me._cmbBiasUnits_9.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_9.TabIndex = 95
        '
        '_cmbAuxUnits_9
        '
        Me._cmbAuxUnits_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_9.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_9.Location = New System.Drawing.Point(99, 33)
        Me._cmbAuxUnits_9.Name = "_cmbAuxUnits_9"
        Me._cmbAuxUnits_9.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_9.TabIndex = 94
        '
        '_txtAuxBias_9
        '
        Me._txtAuxBias_9.AcceptsReturn = True
        Me._txtAuxBias_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_9.Location = New System.Drawing.Point(156, 33)
        Me._txtAuxBias_9.MaxLength = 0
        Me._txtAuxBias_9.Name = "_txtAuxBias_9"
        Me._txtAuxBias_9.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_9.TabIndex = 93
        Me._txtAuxBias_9.Text = "5"
        '
        '_chkAuxStress_9
        '
        Me._chkAuxStress_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_9.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_9.Name = "_chkAuxStress_9"
        Me._chkAuxStress_9.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_9.TabIndex = 92
        Me._chkAuxStress_9.Text = "Aux Bias"
        '
        '_chkReadStress_9
        '
        Me._chkReadStress_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_9.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_9.Name = "_chkReadStress_9"
        Me._chkReadStress_9.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_9.TabIndex = 91
        Me._chkReadStress_9.Text = "Read Bias"
        '
        '_chkWriteStress_9
        '
        Me._chkWriteStress_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_9.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_9.Name = "_chkWriteStress_9"
        Me._chkWriteStress_9.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_9.TabIndex = 90
        Me._chkWriteStress_9.Text = "Write Stress"
        '
        '_fmeCHNum_8
        '
        Me._fmeCHNum_8.Controls.Add(Me._shpPower_8)
        Me._fmeCHNum_8.Controls.Add(Me._cmdApplytoAll_8)
        Me._fmeCHNum_8.Controls.Add(Me._txtReadBias_8)
        Me._fmeCHNum_8.Controls.Add(Me._cmbBiasUnits_8)
        Me._fmeCHNum_8.Controls.Add(Me._cmbAuxUnits_8)
        Me._fmeCHNum_8.Controls.Add(Me._txtAuxBias_8)
        Me._fmeCHNum_8.Controls.Add(Me._chkAuxStress_8)
        Me._fmeCHNum_8.Controls.Add(Me._chkReadStress_8)
        Me._fmeCHNum_8.Controls.Add(Me._chkWriteStress_8)
        Me._fmeCHNum_8.Location = New System.Drawing.Point(505, 146)
        Me._fmeCHNum_8.Name = "_fmeCHNum_8"
        Me._fmeCHNum_8.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_8.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_8.TabIndex = 81
        Me._fmeCHNum_8.TabStop = False
        Me._fmeCHNum_8.Text = "Head 8"
        '
        '_cmdApplytoAll_8
        '
        Me._cmdApplytoAll_8.AutoSize = True
        Me._cmdApplytoAll_8.Location = New System.Drawing.Point(208, 48)
        Me._cmdApplytoAll_8.Name = "_cmdApplytoAll_8"
        Me._cmdApplytoAll_8.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_8.TabIndex = 133
        Me._cmdApplytoAll_8.Text = "="
        '
        '_txtReadBias_8
        '
        Me._txtReadBias_8.AcceptsReturn = True
        Me._txtReadBias_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_8.Location = New System.Drawing.Point(156, 11)
        Me._txtReadBias_8.MaxLength = 0
        Me._txtReadBias_8.Name = "_txtReadBias_8"
        Me._txtReadBias_8.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_8.TabIndex = 88
        Me._txtReadBias_8.Text = "2"
        '
        '_cmbBiasUnits_8
        '
        Me._cmbBiasUnits_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_8.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_8.Location = New System.Drawing.Point(99, 10)
        Me._cmbBiasUnits_8.Name = "_cmbBiasUnits_8"
        Me._cmbBiasUnits_8.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_8.TabIndex = 87
        '
        '_cmbAuxUnits_8
        '
        Me._cmbAuxUnits_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_8.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_8.Location = New System.Drawing.Point(99, 31)
        Me._cmbAuxUnits_8.Name = "_cmbAuxUnits_8"
        Me._cmbAuxUnits_8.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_8.TabIndex = 86
        '
        '_txtAuxBias_8
        '
        Me._txtAuxBias_8.AcceptsReturn = True
        Me._txtAuxBias_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_8.Location = New System.Drawing.Point(156, 32)
        Me._txtAuxBias_8.MaxLength = 0
        Me._txtAuxBias_8.Name = "_txtAuxBias_8"
        Me._txtAuxBias_8.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_8.TabIndex = 85
        Me._txtAuxBias_8.Text = "5"
        '
        '_chkAuxStress_8
        '
        Me._chkAuxStress_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_8.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_8.Name = "_chkAuxStress_8"
        Me._chkAuxStress_8.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_8.TabIndex = 84
        Me._chkAuxStress_8.Text = "Aux Bias"
        '
        '_chkReadStress_8
        '
        Me._chkReadStress_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_8.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_8.Name = "_chkReadStress_8"
        Me._chkReadStress_8.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_8.TabIndex = 83
        Me._chkReadStress_8.Text = "Read Bias"
        '
        '_chkWriteStress_8
        '
        Me._chkWriteStress_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_8.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_8.Name = "_chkWriteStress_8"
        Me._chkWriteStress_8.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_8.TabIndex = 82
        Me._chkWriteStress_8.Text = "Write Stress"
        '
        '_fmeCHNum_5
        '
        Me._fmeCHNum_5.Controls.Add(Me._shpPower_5)
        Me._fmeCHNum_5.Controls.Add(Me._cmdApplytoAll_5)
        Me._fmeCHNum_5.Controls.Add(Me._chkWriteStress_5)
        Me._fmeCHNum_5.Controls.Add(Me._chkReadStress_5)
        Me._fmeCHNum_5.Controls.Add(Me._chkAuxStress_5)
        Me._fmeCHNum_5.Controls.Add(Me._txtAuxBias_5)
        Me._fmeCHNum_5.Controls.Add(Me._cmbAuxUnits_5)
        Me._fmeCHNum_5.Controls.Add(Me._cmbBiasUnits_5)
        Me._fmeCHNum_5.Controls.Add(Me._txtReadBias_5)
        Me._fmeCHNum_5.Location = New System.Drawing.Point(265, 4)
        Me._fmeCHNum_5.Name = "_fmeCHNum_5"
        Me._fmeCHNum_5.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_5.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_5.TabIndex = 57
        Me._fmeCHNum_5.TabStop = False
        Me._fmeCHNum_5.Text = "Head 5"
        '
        '_cmdApplytoAll_5
        '
        Me._cmdApplytoAll_5.AutoSize = True
        Me._cmdApplytoAll_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdApplytoAll_5.Location = New System.Drawing.Point(208, 44)
        Me._cmdApplytoAll_5.Name = "_cmdApplytoAll_5"
        Me._cmdApplytoAll_5.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_5.TabIndex = 130
        Me._cmdApplytoAll_5.Text = "="
        '
        '_chkWriteStress_5
        '
        Me._chkWriteStress_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_5.Location = New System.Drawing.Point(6, 44)
        Me._chkWriteStress_5.Name = "_chkWriteStress_5"
        Me._chkWriteStress_5.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_5.TabIndex = 64
        Me._chkWriteStress_5.Text = "Write Stress"
        '
        '_chkReadStress_5
        '
        Me._chkReadStress_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_5.Location = New System.Drawing.Point(6, 14)
        Me._chkReadStress_5.Name = "_chkReadStress_5"
        Me._chkReadStress_5.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_5.TabIndex = 63
        Me._chkReadStress_5.Text = "Read Bias"
        '
        '_chkAuxStress_5
        '
        Me._chkAuxStress_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_5.Location = New System.Drawing.Point(6, 29)
        Me._chkAuxStress_5.Name = "_chkAuxStress_5"
        Me._chkAuxStress_5.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_5.TabIndex = 62
        Me._chkAuxStress_5.Text = "Aux Bias"
        '
        '_txtAuxBias_5
        '
        Me._txtAuxBias_5.AcceptsReturn = True
        Me._txtAuxBias_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_5.Location = New System.Drawing.Point(156, 32)
        Me._txtAuxBias_5.MaxLength = 0
        Me._txtAuxBias_5.Name = "_txtAuxBias_5"
        Me._txtAuxBias_5.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_5.TabIndex = 61
        Me._txtAuxBias_5.Text = "5"
        '
        '_cmbAuxUnits_5
        '
        Me._cmbAuxUnits_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_5.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_5.Location = New System.Drawing.Point(99, 31)
        Me._cmbAuxUnits_5.Name = "_cmbAuxUnits_5"
        Me._cmbAuxUnits_5.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_5.TabIndex = 60
        '
        '_cmbBiasUnits_5
        '
        Me._cmbBiasUnits_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_5.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_5.Location = New System.Drawing.Point(99, 10)
        Me._cmbBiasUnits_5.Name = "_cmbBiasUnits_5"
        Me._cmbBiasUnits_5.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_5.TabIndex = 59
        '
        '_txtReadBias_5
        '
        Me._txtReadBias_5.AcceptsReturn = True
        Me._txtReadBias_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_5.Location = New System.Drawing.Point(156, 11)
        Me._txtReadBias_5.MaxLength = 0
        Me._txtReadBias_5.Name = "_txtReadBias_5"
        Me._txtReadBias_5.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_5.TabIndex = 58
        Me._txtReadBias_5.Text = "2"
        '
        '_fmeCHNum_4
        '
        Me._fmeCHNum_4.Controls.Add(Me._shpPower_4)
        Me._fmeCHNum_4.Controls.Add(Me._cmdApplytoAll_4)
        Me._fmeCHNum_4.Controls.Add(Me._chkWriteStress_4)
        Me._fmeCHNum_4.Controls.Add(Me._chkReadStress_4)
        Me._fmeCHNum_4.Controls.Add(Me._chkAuxStress_4)
        Me._fmeCHNum_4.Controls.Add(Me._txtAuxBias_4)
        Me._fmeCHNum_4.Controls.Add(Me._cmbAuxUnits_4)
        Me._fmeCHNum_4.Controls.Add(Me._cmbBiasUnits_4)
        Me._fmeCHNum_4.Controls.Add(Me._txtReadBias_4)
        Me._fmeCHNum_4.Location = New System.Drawing.Point(265, 74)
        Me._fmeCHNum_4.Name = "_fmeCHNum_4"
        Me._fmeCHNum_4.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_4.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_4.TabIndex = 49
        Me._fmeCHNum_4.TabStop = False
        Me._fmeCHNum_4.Text = "Head 4"
        '
        '_cmdApplytoAll_4
        '
        Me._cmdApplytoAll_4.AutoSize = True
        Me._cmdApplytoAll_4.Location = New System.Drawing.Point(208, 46)
        Me._cmdApplytoAll_4.Name = "_cmdApplytoAll_4"
        Me._cmdApplytoAll_4.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_4.TabIndex = 129
        Me._cmdApplytoAll_4.Text = "="
        '
        '_chkWriteStress_4
        '
        Me._chkWriteStress_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_4.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_4.Name = "_chkWriteStress_4"
        Me._chkWriteStress_4.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_4.TabIndex = 56
        Me._chkWriteStress_4.Text = "Write Stress"
        '
        '_chkReadStress_4
        '
        Me._chkReadStress_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_4.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_4.Name = "_chkReadStress_4"
        Me._chkReadStress_4.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_4.TabIndex = 55
        Me._chkReadStress_4.Text = "Read Bias"
        '
        '_chkAuxStress_4
        '
        Me._chkAuxStress_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_4.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_4.Name = "_chkAuxStress_4"
        Me._chkAuxStress_4.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_4.TabIndex = 54
        Me._chkAuxStress_4.Text = "Aux Bias"
        '
        '_txtAuxBias_4
        '
        Me._txtAuxBias_4.AcceptsReturn = True
        Me._txtAuxBias_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_4.Location = New System.Drawing.Point(156, 37)
        Me._txtAuxBias_4.MaxLength = 0
        Me._txtAuxBias_4.Name = "_txtAuxBias_4"
        Me._txtAuxBias_4.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_4.TabIndex = 53
        Me._txtAuxBias_4.Text = "5"
        '
        '_cmbAuxUnits_4
        '
        Me._cmbAuxUnits_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_4.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_4.Location = New System.Drawing.Point(99, 35)
        Me._cmbAuxUnits_4.Name = "_cmbAuxUnits_4"
        Me._cmbAuxUnits_4.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_4.TabIndex = 52
        '
        '_cmbBiasUnits_4
        '
        Me._cmbBiasUnits_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_4.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_4.Location = New System.Drawing.Point(99, 14)
        Me._cmbBiasUnits_4.Name = "_cmbBiasUnits_4"
        Me._cmbBiasUnits_4.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_4.TabIndex = 51
        '
        '_txtReadBias_4
        '
        Me._txtReadBias_4.AcceptsReturn = True
        Me._txtReadBias_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_4.Location = New System.Drawing.Point(156, 16)
        Me._txtReadBias_4.MaxLength = 0
        Me._txtReadBias_4.Name = "_txtReadBias_4"
        Me._txtReadBias_4.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_4.TabIndex = 50
        Me._txtReadBias_4.Text = "2"
        '
        '_fmeCHNum_3
        '
        Me._fmeCHNum_3.Controls.Add(Me._shpPower_3)
        Me._fmeCHNum_3.Controls.Add(Me._cmdApplytoAll_3)
        Me._fmeCHNum_3.Controls.Add(Me._chkWriteStress_3)
        Me._fmeCHNum_3.Controls.Add(Me._chkReadStress_3)
        Me._fmeCHNum_3.Controls.Add(Me._chkAuxStress_3)
        Me._fmeCHNum_3.Controls.Add(Me._txtAuxBias_3)
        Me._fmeCHNum_3.Controls.Add(Me._cmbAuxUnits_3)
        Me._fmeCHNum_3.Controls.Add(Me._cmbBiasUnits_3)
        Me._fmeCHNum_3.Controls.Add(Me._txtReadBias_3)
        Me._fmeCHNum_3.Location = New System.Drawing.Point(265, 145)
        Me._fmeCHNum_3.Name = "_fmeCHNum_3"
        Me._fmeCHNum_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_3.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_3.TabIndex = 41
        Me._fmeCHNum_3.TabStop = False
        Me._fmeCHNum_3.Text = "Head 3"
        '
        '_cmdApplytoAll_3
        '
        Me._cmdApplytoAll_3.AutoSize = True
        Me._cmdApplytoAll_3.Location = New System.Drawing.Point(208, 49)
        Me._cmdApplytoAll_3.Name = "_cmdApplytoAll_3"
        Me._cmdApplytoAll_3.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_3.TabIndex = 128
        Me._cmdApplytoAll_3.Text = "="
        '
        '_chkWriteStress_3
        '
        Me._chkWriteStress_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_3.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_3.Name = "_chkWriteStress_3"
        Me._chkWriteStress_3.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_3.TabIndex = 48
        Me._chkWriteStress_3.Text = "Write Stress"
        '
        '_chkReadStress_3
        '
        Me._chkReadStress_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_3.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_3.Name = "_chkReadStress_3"
        Me._chkReadStress_3.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_3.TabIndex = 47
        Me._chkReadStress_3.Text = "Read Bias"
        '
        '_chkAuxStress_3
        '
        Me._chkAuxStress_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_3.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_3.Name = "_chkAuxStress_3"
        Me._chkAuxStress_3.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_3.TabIndex = 46
        Me._chkAuxStress_3.Text = "Aux Bias"
        '
        '_txtAuxBias_3
        '
        Me._txtAuxBias_3.AcceptsReturn = True
        Me._txtAuxBias_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_3.Location = New System.Drawing.Point(156, 32)
        Me._txtAuxBias_3.MaxLength = 0
        Me._txtAuxBias_3.Name = "_txtAuxBias_3"
        Me._txtAuxBias_3.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_3.TabIndex = 45
        Me._txtAuxBias_3.Text = "5"
        '
        '_cmbAuxUnits_3
        '
        Me._cmbAuxUnits_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_3.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_3.Location = New System.Drawing.Point(99, 32)
        Me._cmbAuxUnits_3.Name = "_cmbAuxUnits_3"
        Me._cmbAuxUnits_3.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_3.TabIndex = 44
        '
        '_cmbBiasUnits_3
        '
        Me._cmbBiasUnits_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_3.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_3.Location = New System.Drawing.Point(99, 11)
        Me._cmbBiasUnits_3.Name = "_cmbBiasUnits_3"
        Me._cmbBiasUnits_3.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_3.TabIndex = 43
        '
        '_txtReadBias_3
        '
        Me._txtReadBias_3.AcceptsReturn = True
        Me._txtReadBias_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_3.Location = New System.Drawing.Point(156, 11)
        Me._txtReadBias_3.MaxLength = 0
        Me._txtReadBias_3.Name = "_txtReadBias_3"
        Me._txtReadBias_3.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_3.TabIndex = 42
        Me._txtReadBias_3.Text = "2"
        '
        '_fmeCHNum_2
        '
        Me._fmeCHNum_2.Controls.Add(Me._shpPower_2)
        Me._fmeCHNum_2.Controls.Add(Me._cmdApplytoAll_2)
        Me._fmeCHNum_2.Controls.Add(Me._chkWriteStress_2)
        Me._fmeCHNum_2.Controls.Add(Me._chkReadStress_2)
        Me._fmeCHNum_2.Controls.Add(Me._chkAuxStress_2)
        Me._fmeCHNum_2.Controls.Add(Me._txtAuxBias_2)
        Me._fmeCHNum_2.Controls.Add(Me._cmbAuxUnits_2)
        Me._fmeCHNum_2.Controls.Add(Me._cmbBiasUnits_2)
        Me._fmeCHNum_2.Controls.Add(Me._txtReadBias_2)
        Me._fmeCHNum_2.Location = New System.Drawing.Point(265, 217)
        Me._fmeCHNum_2.Name = "_fmeCHNum_2"
        Me._fmeCHNum_2.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_2.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_2.TabIndex = 33
        Me._fmeCHNum_2.TabStop = False
        Me._fmeCHNum_2.Text = "Head 2"
        '
        '_cmdApplytoAll_2
        '
        Me._cmdApplytoAll_2.AutoSize = True
        Me._cmdApplytoAll_2.Location = New System.Drawing.Point(208, 47)
        Me._cmdApplytoAll_2.Name = "_cmdApplytoAll_2"
        Me._cmdApplytoAll_2.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_2.TabIndex = 127
        Me._cmdApplytoAll_2.Text = "="
        '
        '_chkWriteStress_2
        '
        Me._chkWriteStress_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_2.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_2.Name = "_chkWriteStress_2"
        Me._chkWriteStress_2.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_2.TabIndex = 40
        Me._chkWriteStress_2.Text = "Write Stress"
        '
        '_chkReadStress_2
        '
        Me._chkReadStress_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_2.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_2.Name = "_chkReadStress_2"
        Me._chkReadStress_2.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_2.TabIndex = 39
        Me._chkReadStress_2.Text = "Read Bias"
        '
        '_chkAuxStress_2
        '
        Me._chkAuxStress_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_2.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_2.Name = "_chkAuxStress_2"
        Me._chkAuxStress_2.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_2.TabIndex = 38
        Me._chkAuxStress_2.Text = "Aux Bias"
        '
        '_txtAuxBias_2
        '
        Me._txtAuxBias_2.AcceptsReturn = True
        Me._txtAuxBias_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_2.Location = New System.Drawing.Point(156, 33)
        Me._txtAuxBias_2.MaxLength = 0
        Me._txtAuxBias_2.Name = "_txtAuxBias_2"
        Me._txtAuxBias_2.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_2.TabIndex = 37
        Me._txtAuxBias_2.Text = "5"
        '
        '_cmbAuxUnits_2
        '
        Me._cmbAuxUnits_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_2.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_2.Location = New System.Drawing.Point(99, 32)
        Me._cmbAuxUnits_2.Name = "_cmbAuxUnits_2"
        Me._cmbAuxUnits_2.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_2.TabIndex = 36
        '
        '_cmbBiasUnits_2
        '
        Me._cmbBiasUnits_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_2.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_2.Location = New System.Drawing.Point(99, 11)
        Me._cmbBiasUnits_2.Name = "_cmbBiasUnits_2"
        Me._cmbBiasUnits_2.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_2.TabIndex = 35
        '
        '_txtReadBias_2
        '
        Me._txtReadBias_2.AcceptsReturn = True
        Me._txtReadBias_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_2.Location = New System.Drawing.Point(156, 12)
        Me._txtReadBias_2.MaxLength = 0
        Me._txtReadBias_2.Name = "_txtReadBias_2"
        Me._txtReadBias_2.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_2.TabIndex = 34
        Me._txtReadBias_2.Text = "2"
        '
        '_fmeCHNum_1
        '
        Me._fmeCHNum_1.Controls.Add(Me._shpPower_1)
        Me._fmeCHNum_1.Controls.Add(Me._cmdApplytoAll_1)
        Me._fmeCHNum_1.Controls.Add(Me._txtReadBias_1)
        Me._fmeCHNum_1.Controls.Add(Me._cmbBiasUnits_1)
        Me._fmeCHNum_1.Controls.Add(Me._cmbAuxUnits_1)
        Me._fmeCHNum_1.Controls.Add(Me._txtAuxBias_1)
        Me._fmeCHNum_1.Controls.Add(Me._chkAuxStress_1)
        Me._fmeCHNum_1.Controls.Add(Me._chkReadStress_1)
        Me._fmeCHNum_1.Controls.Add(Me._chkWriteStress_1)
        Me._fmeCHNum_1.Location = New System.Drawing.Point(265, 290)
        Me._fmeCHNum_1.Name = "_fmeCHNum_1"
        Me._fmeCHNum_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_1.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_1.TabIndex = 25
        Me._fmeCHNum_1.TabStop = False
        Me._fmeCHNum_1.Text = "Head 1"
        '
        '_cmdApplytoAll_1
        '
        Me._cmdApplytoAll_1.AutoSize = True
        Me._cmdApplytoAll_1.Location = New System.Drawing.Point(208, 46)
        Me._cmdApplytoAll_1.Name = "_cmdApplytoAll_1"
        Me._cmdApplytoAll_1.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_1.TabIndex = 126
        Me._cmdApplytoAll_1.Text = "="
        '
        '_txtReadBias_1
        '
        Me._txtReadBias_1.AcceptsReturn = True
        Me._txtReadBias_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_1.Location = New System.Drawing.Point(156, 12)
        Me._txtReadBias_1.MaxLength = 0
        Me._txtReadBias_1.Name = "_txtReadBias_1"
        Me._txtReadBias_1.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_1.TabIndex = 32
        Me._txtReadBias_1.Text = "2"
        '
        '_cmbBiasUnits_1
        '
        Me._cmbBiasUnits_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_1.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_1.Location = New System.Drawing.Point(99, 12)
        Me._cmbBiasUnits_1.Name = "_cmbBiasUnits_1"
        Me._cmbBiasUnits_1.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_1.TabIndex = 31
        '
        '_cmbAuxUnits_1
        '
        Me._cmbAuxUnits_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_1.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_1.Location = New System.Drawing.Point(99, 33)
        Me._cmbAuxUnits_1.Name = "_cmbAuxUnits_1"
        Me._cmbAuxUnits_1.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_1.TabIndex = 30
        '
        '_txtAuxBias_1
        '
        Me._txtAuxBias_1.AcceptsReturn = True
        Me._txtAuxBias_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_1.Location = New System.Drawing.Point(156, 33)
        Me._txtAuxBias_1.MaxLength = 0
        Me._txtAuxBias_1.Name = "_txtAuxBias_1"
        Me._txtAuxBias_1.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_1.TabIndex = 29
        Me._txtAuxBias_1.Text = "5"
        '
        '_chkAuxStress_1
        '
        Me._chkAuxStress_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_1.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_1.Name = "_chkAuxStress_1"
        Me._chkAuxStress_1.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_1.TabIndex = 28
        Me._chkAuxStress_1.Text = "Aux Bias"
        '
        '_chkReadStress_1
        '
        Me._chkReadStress_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_1.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_1.Name = "_chkReadStress_1"
        Me._chkReadStress_1.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_1.TabIndex = 27
        Me._chkReadStress_1.Text = "Read Bias"
        '
        '_chkWriteStress_1
        '
        Me._chkWriteStress_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_1.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_1.Name = "_chkWriteStress_1"
        Me._chkWriteStress_1.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_1.TabIndex = 26
        Me._chkWriteStress_1.Text = "Write Stress"
        '
        '_fmeCHNum_0
        '
        Me._fmeCHNum_0.Controls.Add(Me._shpPower_0)
        Me._fmeCHNum_0.Controls.Add(Me._cmdApplytoAll_0)
        Me._fmeCHNum_0.Controls.Add(Me._txtReadBias_0)
        Me._fmeCHNum_0.Controls.Add(Me._cmbBiasUnits_0)
        Me._fmeCHNum_0.Controls.Add(Me._cmbAuxUnits_0)
        Me._fmeCHNum_0.Controls.Add(Me._txtAuxBias_0)
        Me._fmeCHNum_0.Controls.Add(Me._chkAuxStress_0)
        Me._fmeCHNum_0.Controls.Add(Me._chkReadStress_0)
        Me._fmeCHNum_0.Controls.Add(Me._chkWriteStress_0)
        Me._fmeCHNum_0.Location = New System.Drawing.Point(265, 362)
        Me._fmeCHNum_0.Name = "_fmeCHNum_0"
        Me._fmeCHNum_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_0.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_0.TabIndex = 17
        Me._fmeCHNum_0.TabStop = False
        Me._fmeCHNum_0.Text = "Head 0"
        '
        '_cmdApplytoAll_0
        '
        Me._cmdApplytoAll_0.AutoSize = True
        Me._cmdApplytoAll_0.Location = New System.Drawing.Point(208, 48)
        Me._cmdApplytoAll_0.Name = "_cmdApplytoAll_0"
        Me._cmdApplytoAll_0.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_0.TabIndex = 125
        Me._cmdApplytoAll_0.Text = "="
        '
        '_txtReadBias_0
        '
        Me._txtReadBias_0.AcceptsReturn = True
        Me._txtReadBias_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtReadBias_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReadBias_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtReadBias_0.Location = New System.Drawing.Point(156, 12)
        Me._txtReadBias_0.MaxLength = 0
        Me._txtReadBias_0.Name = "_txtReadBias_0"
        Me._txtReadBias_0.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_0.TabIndex = 24
        Me._txtReadBias_0.Text = "2"
        '
        '_cmbBiasUnits_0
        '
        Me._cmbBiasUnits_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_0.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_0.Location = New System.Drawing.Point(99, 13)
        Me._cmbBiasUnits_0.Name = "_cmbBiasUnits_0"
        Me._cmbBiasUnits_0.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_0.TabIndex = 23
        '
        '_cmbAuxUnits_0
        '
        Me._cmbAuxUnits_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_0.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_0.Location = New System.Drawing.Point(99, 34)
        Me._cmbAuxUnits_0.Name = "_cmbAuxUnits_0"
        Me._cmbAuxUnits_0.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_0.TabIndex = 22
        '
        '_txtAuxBias_0
        '
        Me._txtAuxBias_0.AcceptsReturn = True
        Me._txtAuxBias_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_0.Location = New System.Drawing.Point(156, 33)
        Me._txtAuxBias_0.MaxLength = 0
        Me._txtAuxBias_0.Name = "_txtAuxBias_0"
        Me._txtAuxBias_0.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_0.TabIndex = 21
        Me._txtAuxBias_0.Text = "5"
        '
        '_chkAuxStress_0
        '
        Me._chkAuxStress_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_0.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_0.Name = "_chkAuxStress_0"
        Me._chkAuxStress_0.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_0.TabIndex = 20
        Me._chkAuxStress_0.Text = "Aux Bias"
        '
        '_chkReadStress_0
        '
        Me._chkReadStress_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_0.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_0.Name = "_chkReadStress_0"
        Me._chkReadStress_0.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_0.TabIndex = 19
        Me._chkReadStress_0.Text = "Read Bias"
        '
        '_chkWriteStress_0
        '
        Me._chkWriteStress_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_0.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_0.Name = "_chkWriteStress_0"
        Me._chkWriteStress_0.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_0.TabIndex = 18
        Me._chkWriteStress_0.Text = "Write Stress"
        '
        'txtAuxBiasMax
        '
        Me.txtAuxBiasMax.AcceptsReturn = True
        Me.txtAuxBiasMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtAuxBiasMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAuxBiasMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAuxBiasMax.Location = New System.Drawing.Point(143, 170)
        Me.txtAuxBiasMax.MaxLength = 0
        Me.txtAuxBiasMax.Name = "txtAuxBiasMax"
        Me.txtAuxBiasMax.Size = New System.Drawing.Size(38, 20)
        Me.txtAuxBiasMax.TabIndex = 16
        Me.txtAuxBiasMax.Text = "5"
        '
        'txtReadBiasMax
        '
        Me.txtReadBiasMax.AcceptsReturn = True
        Me.txtReadBiasMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtReadBiasMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReadBiasMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReadBiasMax.Location = New System.Drawing.Point(143, 150)
        Me.txtReadBiasMax.MaxLength = 0
        Me.txtReadBiasMax.Name = "txtReadBiasMax"
        Me.txtReadBiasMax.Size = New System.Drawing.Size(38, 20)
        Me.txtReadBiasMax.TabIndex = 15
        Me.txtReadBiasMax.Text = "5"
        '
        'txtAuxBiasMin
        '
        Me.txtAuxBiasMin.AcceptsReturn = True
        Me.txtAuxBiasMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtAuxBiasMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAuxBiasMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAuxBiasMin.Location = New System.Drawing.Point(94, 170)
        Me.txtAuxBiasMin.MaxLength = 0
        Me.txtAuxBiasMin.Name = "txtAuxBiasMin"
        Me.txtAuxBiasMin.Size = New System.Drawing.Size(38, 20)
        Me.txtAuxBiasMin.TabIndex = 14
        Me.txtAuxBiasMin.Text = "0.35"
        '
        'txtReadBiasMin
        '
        Me.txtReadBiasMin.AcceptsReturn = True
        Me.txtReadBiasMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtReadBiasMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReadBiasMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReadBiasMin.Location = New System.Drawing.Point(94, 150)
        Me.txtReadBiasMin.MaxLength = 0
        Me.txtReadBiasMin.Name = "txtReadBiasMin"
        Me.txtReadBiasMin.Size = New System.Drawing.Size(38, 20)
        Me.txtReadBiasMin.TabIndex = 12
        Me.txtReadBiasMin.Text = "0.35"
        '
        'txtWriteCurrent
        '
        Me.txtWriteCurrent.AcceptsReturn = True
        Me.txtWriteCurrent.BackColor = System.Drawing.SystemColors.Window
        Me.txtWriteCurrent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWriteCurrent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWriteCurrent.Location = New System.Drawing.Point(94, 65)
        Me.txtWriteCurrent.MaxLength = 0
        Me.txtWriteCurrent.Name = "txtWriteCurrent"
        Me.txtWriteCurrent.Size = New System.Drawing.Size(53, 20)
        Me.txtWriteCurrent.TabIndex = 10
        Me.txtWriteCurrent.Text = "40"
        '
        'cmbAuxMode
        '
        Me.cmbAuxMode.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAuxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuxMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAuxMode.Items.AddRange(New Object() {"20mA", "5V", "50mA", "5mA", "2mA"})
        Me.cmbAuxMode.Location = New System.Drawing.Point(94, 129)
        Me.cmbAuxMode.Name = "cmbAuxMode"
        Me.cmbAuxMode.Size = New System.Drawing.Size(55, 21)
        Me.cmbAuxMode.TabIndex = 8
        '
        'cmbBiasMode
        '
        Me.cmbBiasMode.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBiasMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBiasMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBiasMode.Items.AddRange(New Object() {"20mA", "5mA", "2mA"})
        Me.cmbBiasMode.Location = New System.Drawing.Point(94, 108)
        Me.cmbBiasMode.Name = "cmbBiasMode"
        Me.cmbBiasMode.Size = New System.Drawing.Size(55, 21)
        Me.cmbBiasMode.TabIndex = 6
        '
        'txtInterval
        '
        Me.txtInterval.AcceptsReturn = True
        Me.txtInterval.BackColor = System.Drawing.SystemColors.Window
        Me.txtInterval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInterval.Location = New System.Drawing.Point(94, 5)
        Me.txtInterval.MaxLength = 0
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(53, 20)
        Me.txtInterval.TabIndex = 4
        Me.txtInterval.Text = "10"
        '
        'txtWriteFreq
        '
        Me.txtWriteFreq.AcceptsReturn = True
        Me.txtWriteFreq.BackColor = System.Drawing.SystemColors.Window
        Me.txtWriteFreq.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWriteFreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWriteFreq.Location = New System.Drawing.Point(94, 45)
        Me.txtWriteFreq.MaxLength = 0
        Me.txtWriteFreq.Name = "txtWriteFreq"
        Me.txtWriteFreq.Size = New System.Drawing.Size(53, 20)
        Me.txtWriteFreq.TabIndex = 2
        Me.txtWriteFreq.Text = "0"
        '
        'txtClampingVoltage
        '
        Me.txtClampingVoltage.AcceptsReturn = True
        Me.txtClampingVoltage.BackColor = System.Drawing.SystemColors.Window
        Me.txtClampingVoltage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClampingVoltage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClampingVoltage.Location = New System.Drawing.Point(94, 25)
        Me.txtClampingVoltage.MaxLength = 0
        Me.txtClampingVoltage.Name = "txtClampingVoltage"
        Me.txtClampingVoltage.Size = New System.Drawing.Size(53, 20)
        Me.txtClampingVoltage.TabIndex = 0
        Me.txtClampingVoltage.Text = "0.35"
        Me.txtClampingVoltage.Visible = False
        '
        '_fmeCHNum_6
        '
        Me._fmeCHNum_6.Controls.Add(Me._shpPower_6)
        Me._fmeCHNum_6.Controls.Add(Me._cmdApplytoAll_6)
        Me._fmeCHNum_6.Controls.Add(Me._chkWriteStress_6)
        Me._fmeCHNum_6.Controls.Add(Me._chkReadStress_6)
        Me._fmeCHNum_6.Controls.Add(Me._chkAuxStress_6)
        Me._fmeCHNum_6.Controls.Add(Me._txtAuxBias_6)
        Me._fmeCHNum_6.Controls.Add(Me._cmbAuxUnits_6)
        Me._fmeCHNum_6.Controls.Add(Me._cmbBiasUnits_6)
        Me._fmeCHNum_6.Controls.Add(Me._txtReadBias_6)
        Me._fmeCHNum_6.Location = New System.Drawing.Point(505, 5)
        Me._fmeCHNum_6.Name = "_fmeCHNum_6"
        Me._fmeCHNum_6.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeCHNum_6.Size = New System.Drawing.Size(234, 72)
        Me._fmeCHNum_6.TabIndex = 65
        Me._fmeCHNum_6.TabStop = False
        Me._fmeCHNum_6.Text = "Head 6"
        '
        '_cmdApplytoAll_6
        '
        Me._cmdApplytoAll_6.AutoSize = True
        Me._cmdApplytoAll_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdApplytoAll_6.Location = New System.Drawing.Point(208, 45)
        Me._cmdApplytoAll_6.Name = "_cmdApplytoAll_6"
        Me._cmdApplytoAll_6.Size = New System.Drawing.Size(23, 23)
        Me._cmdApplytoAll_6.TabIndex = 131
        Me._cmdApplytoAll_6.Text = "="
        '
        '_chkWriteStress_6
        '
        Me._chkWriteStress_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkWriteStress_6.Location = New System.Drawing.Point(6, 45)
        Me._chkWriteStress_6.Name = "_chkWriteStress_6"
        Me._chkWriteStress_6.Size = New System.Drawing.Size(87, 15)
        Me._chkWriteStress_6.TabIndex = 72
        Me._chkWriteStress_6.Text = "Write Stress"
        '
        '_chkReadStress_6
        '
        Me._chkReadStress_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkReadStress_6.Location = New System.Drawing.Point(6, 15)
        Me._chkReadStress_6.Name = "_chkReadStress_6"
        Me._chkReadStress_6.Size = New System.Drawing.Size(87, 15)
        Me._chkReadStress_6.TabIndex = 71
        Me._chkReadStress_6.Text = "Read Bias"
        '
        '_chkAuxStress_6
        '
        Me._chkAuxStress_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAuxStress_6.Location = New System.Drawing.Point(6, 30)
        Me._chkAuxStress_6.Name = "_chkAuxStress_6"
        Me._chkAuxStress_6.Size = New System.Drawing.Size(87, 15)
        Me._chkAuxStress_6.TabIndex = 70
        Me._chkAuxStress_6.Text = "Aux Bias"
        '
        '_txtAuxBias_6
        '
        Me._txtAuxBias_6.AcceptsReturn = True
        Me._txtAuxBias_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtAuxBias_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAuxBias_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtAuxBias_6.Location = New System.Drawing.Point(156, 34)
        Me._txtAuxBias_6.MaxLength = 0
        Me._txtAuxBias_6.Name = "_txtAuxBias_6"
        Me._txtAuxBias_6.Size = New System.Drawing.Size(49, 20)
        Me._txtAuxBias_6.TabIndex = 69
        Me._txtAuxBias_6.Text = "5"
        '
        '_cmbAuxUnits_6
        '
        Me._cmbAuxUnits_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbAuxUnits_6.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbAuxUnits_6.Location = New System.Drawing.Point(99, 32)
        Me._cmbAuxUnits_6.Name = "_cmbAuxUnits_6"
        Me._cmbAuxUnits_6.Size = New System.Drawing.Size(51, 21)
        Me._cmbAuxUnits_6.TabIndex = 68
        '
        '_cmbBiasUnits_6
        '
        Me._cmbBiasUnits_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbBiasUnits_6.Items.AddRange(New Object() {"mA", "mV", "mW"})
        Me._cmbBiasUnits_6.Location = New System.Drawing.Point(99, 11)
        Me._cmbBiasUnits_6.Name = "_cmbBiasUnits_6"
        Me._cmbBiasUnits_6.Size = New System.Drawing.Size(51, 21)
        Me._cmbBiasUnits_6.TabIndex = 67
        '
        '_txtReadBias_6
        '
        Me._txtReadBias_6.AcceptsReturn = True
        Me._txtReadBias_6.Location = New System.Drawing.Point(156, 13)
        Me._txtReadBias_6.MaxLength = 0
        Me._txtReadBias_6.Name = "_txtReadBias_6"
        Me._txtReadBias_6.Size = New System.Drawing.Size(49, 20)
        Me._txtReadBias_6.TabIndex = 66
        Me._txtReadBias_6.Text = "2"
        '
        'pnlParams
        '
        Me.pnlParams.BackColor = System.Drawing.SystemColors.Window
        Me.pnlParams.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlParams.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlParams.Location = New System.Drawing.Point(14, 271)
        Me.pnlParams.Name = "pnlParams"
        Me.pnlParams.Size = New System.Drawing.Size(27, 7)
        Me.pnlParams.TabIndex = 137
        Me.pnlParams.TabStop = False
        '
        'lblCapField
        '
        Me.lblCapField.AutoSize = True
        Me.lblCapField.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCapField.Location = New System.Drawing.Point(40, 233)
        Me.lblCapField.Name = "lblCapField"
        Me.lblCapField.Size = New System.Drawing.Size(52, 13)
        Me.lblCapField.TabIndex = 139
        Me.lblCapField.Text = "Field (Oe)"
        '
        'lblAuxPercent
        '
        Me.lblAuxPercent.AutoSize = True
        Me.lblAuxPercent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAuxPercent.Location = New System.Drawing.Point(16, 213)
        Me.lblAuxPercent.Name = "lblAuxPercent"
        Me.lblAuxPercent.Size = New System.Drawing.Size(76, 13)
        Me.lblAuxPercent.TabIndex = 124
        Me.lblAuxPercent.Text = "Aux Percent %"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 121
        Me.Label1.Text = "Clamping Voltage"
        Me.Label1.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(14, 193)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 117
        Me.Label10.Text = "Bias Percent %"
        '
        'lblElapsedTime
        '
        Me.lblElapsedTime.BackColor = System.Drawing.SystemColors.Window
        Me.lblElapsedTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblElapsedTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblElapsedTime.Location = New System.Drawing.Point(174, 278)
        Me.lblElapsedTime.Name = "lblElapsedTime"
        Me.lblElapsedTime.Size = New System.Drawing.Size(58, 16)
        Me.lblElapsedTime.TabIndex = 116
        Me.lblElapsedTime.Text = "0"
        Me.lblElapsedTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(172, 263)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "Elapsed Time"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(133, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 114
        Me.Label4.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(133, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "-"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(12, 153)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Read Bias (mA)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(20, 173)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Aux Bias (mA)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(23, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Write Current"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(37, 132)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Aux Mode"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(3, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Stress Bias Mode"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Stress Time (s)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Write Frequency"
        '
        'cmbStressON
        '
        Me.cmbStressON.BackColor = System.Drawing.SystemColors.Window
        Me.cmbStressON.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStressON.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbStressON.Items.AddRange(New Object() {"ELGA", "ELGB", "RD", "ELGC", "ELGD"})
        Me.cmbStressON.Location = New System.Drawing.Point(94, 86)
        Me.cmbStressON.Name = "cmbStressON"
        Me.cmbStressON.Size = New System.Drawing.Size(55, 21)
        Me.cmbStressON.TabIndex = 142
        '
        'lblStressWhatCap
        '
        Me.lblStressWhatCap.AutoSize = True
        Me.lblStressWhatCap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStressWhatCap.Location = New System.Drawing.Point(37, 89)
        Me.lblStressWhatCap.Name = "lblStressWhatCap"
        Me.lblStressWhatCap.Size = New System.Drawing.Size(55, 13)
        Me.lblStressWhatCap.TabIndex = 141
        Me.lblStressWhatCap.Text = "Stress ON"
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
        Me.grdStats.Location = New System.Drawing.Point(6, 297)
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
        Me.grdStats.Size = New System.Drawing.Size(252, 136)
        Me.grdStats.TabIndex = 143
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
        'lblMaxVWarning
        '
        Me.lblMaxVWarning.AutoSize = True
        Me.lblMaxVWarning.Location = New System.Drawing.Point(184, 173)
        Me.lblMaxVWarning.Name = "lblMaxVWarning"
        Me.lblMaxVWarning.Size = New System.Drawing.Size(49, 13)
        Me.lblMaxVWarning.TabIndex = 144
        Me.lblMaxVWarning.Text = "(Max 5V)"
        '
        'lblStressVWarning
        '
        Me.lblStressVWarning.AutoSize = True
        Me.lblStressVWarning.Location = New System.Drawing.Point(184, 153)
        Me.lblStressVWarning.Name = "lblStressVWarning"
        Me.lblStressVWarning.Size = New System.Drawing.Size(49, 13)
        Me.lblStressVWarning.TabIndex = 145
        Me.lblStressVWarning.Text = "(Max 2V)"
        '
        'chkAuxRes
        '
        Me.chkAuxRes.AutoSize = True
        Me.chkAuxRes.Location = New System.Drawing.Point(155, 131)
        Me.chkAuxRes.Name = "chkAuxRes"
        Me.chkAuxRes.Size = New System.Drawing.Size(99, 17)
        Me.chkAuxRes.TabIndex = 140
        Me.chkAuxRes.Text = "Measure Aux R"
        '
        'uc12xConstant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkRetuneV)
        Me.Controls.Add(Me._fmeCHNum_6)
        Me.Controls.Add(Me.lblStressVWarning)
        Me.Controls.Add(Me.lblMaxVWarning)
        Me.Controls.Add(Me.grdStats)
        Me.Controls.Add(Me.cmbStressON)
        Me.Controls.Add(Me.lblStressWhatCap)
        Me.Controls.Add(Me.chkAuxRes)
        Me.Controls.Add(Me.chkMeasureRes)
        Me.Controls.Add(Me.txtField)
        Me.Controls.Add(Me.txtAuxBiasPercent)
        Me.Controls.Add(Me.cmdStressOff)
        Me.Controls.Add(Me.cmdRunStress)
        Me.Controls.Add(Me.txtReadBiasPercent)
        Me.Controls.Add(Me._fmeCHNum_7)
        Me.Controls.Add(Me._fmeCHNum_11)
        Me.Controls.Add(Me._fmeCHNum_10)
        Me.Controls.Add(Me._fmeCHNum_9)
        Me.Controls.Add(Me._fmeCHNum_8)
        Me.Controls.Add(Me._fmeCHNum_5)
        Me.Controls.Add(Me._fmeCHNum_4)
        Me.Controls.Add(Me._fmeCHNum_3)
        Me.Controls.Add(Me._fmeCHNum_2)
        Me.Controls.Add(Me._fmeCHNum_1)
        Me.Controls.Add(Me._fmeCHNum_0)
        Me.Controls.Add(Me.txtAuxBiasMax)
        Me.Controls.Add(Me.txtReadBiasMax)
        Me.Controls.Add(Me.txtAuxBiasMin)
        Me.Controls.Add(Me.txtReadBiasMin)
        Me.Controls.Add(Me.txtWriteCurrent)
        Me.Controls.Add(Me.cmbAuxMode)
        Me.Controls.Add(Me.cmbBiasMode)
        Me.Controls.Add(Me.txtInterval)
        Me.Controls.Add(Me.txtWriteFreq)
        Me.Controls.Add(Me.txtClampingVoltage)
        Me.Controls.Add(Me.pnlParams)
        Me.Controls.Add(Me.lblCapField)
        Me.Controls.Add(Me.lblAuxPercent)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblElapsedTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Location = New System.Drawing.Point(104, 80)
        Me.Name = "uc12xConstant"
        Me.Size = New System.Drawing.Size(748, 439)
        Me._fmeCHNum_7.ResumeLayout(False)
        Me._fmeCHNum_7.PerformLayout()
        Me._fmeCHNum_11.ResumeLayout(False)
        Me._fmeCHNum_11.PerformLayout()
        Me._fmeCHNum_10.ResumeLayout(False)
        Me._fmeCHNum_10.PerformLayout()
        Me._fmeCHNum_9.ResumeLayout(False)
        Me._fmeCHNum_9.PerformLayout()
        Me._fmeCHNum_8.ResumeLayout(False)
        Me._fmeCHNum_8.PerformLayout()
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
        Me._fmeCHNum_0.ResumeLayout(False)
        Me._fmeCHNum_0.PerformLayout()
        Me._fmeCHNum_6.ResumeLayout(False)
        Me._fmeCHNum_6.PerformLayout()
        CType(Me.pnlParams, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdStats, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
