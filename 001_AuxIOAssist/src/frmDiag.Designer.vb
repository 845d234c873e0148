<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDiag
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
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
	Public WithEvents txtIn As System.Windows.Forms.TextBox
	Public WithEvents txtOut As System.Windows.Forms.TextBox
	Public WithEvents cmdOut As System.Windows.Forms.Button
	Public WithEvents cmbADCMode As System.Windows.Forms.ComboBox
	Public WithEvents txtONOFF As System.Windows.Forms.TextBox
	Public WithEvents txtADC As System.Windows.Forms.TextBox
	Public WithEvents txtAVG As System.Windows.Forms.TextBox
	Public WithEvents cmdMeasure As System.Windows.Forms.Button
	Public WithEvents cmbADC As System.Windows.Forms.ComboBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents frmADC As System.Windows.Forms.GroupBox
	Public WithEvents cmdReadDesc As System.Windows.Forms.Button
	Public WithEvents cmdRead As System.Windows.Forms.Button
	Public WithEvents _optRelay_6 As System.Windows.Forms.RadioButton
	Public WithEvents _optRelay_7 As System.Windows.Forms.RadioButton
	Public WithEvents Frame5 As System.Windows.Forms.Panel
	Public WithEvents _optRelay_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optRelay_5 As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.Panel
	Public WithEvents _optRelay_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optRelay_3 As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.Panel
	Public WithEvents _optRelay_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optRelay_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.Panel
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _lblRelay_3 As System.Windows.Forms.Label
	Public WithEvents _lblRelay_2 As System.Windows.Forms.Label
	Public WithEvents _lblRelay_1 As System.Windows.Forms.Label
	Public WithEvents _lblRelay_0 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents lblComm As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents _DID_3 As System.Windows.Forms.Label
	Public WithEvents _DID_2 As System.Windows.Forms.Label
	Public WithEvents _DID_1 As System.Windows.Forms.Label
	Public WithEvents _DID_0 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents _DID_4 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtIn = New System.Windows.Forms.TextBox()
		Me.txtOut = New System.Windows.Forms.TextBox()
		Me.cmdOut = New System.Windows.Forms.Button()
		Me.frmADC = New System.Windows.Forms.GroupBox()
		Me.cmbADCMode = New System.Windows.Forms.ComboBox()
		Me.txtONOFF = New System.Windows.Forms.TextBox()
		Me.txtADC = New System.Windows.Forms.TextBox()
		Me.txtAVG = New System.Windows.Forms.TextBox()
		Me.cmdMeasure = New System.Windows.Forms.Button()
		Me.cmbADC = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.cmdReadDesc = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.cmdRead = New System.Windows.Forms.Button()
		Me.Frame5 = New System.Windows.Forms.Panel()
		Me._optRelay_6 = New System.Windows.Forms.RadioButton()
		Me._optRelay_7 = New System.Windows.Forms.RadioButton()
		Me.Frame4 = New System.Windows.Forms.Panel()
		Me._optRelay_4 = New System.Windows.Forms.RadioButton()
		Me._optRelay_5 = New System.Windows.Forms.RadioButton()
		Me.Frame3 = New System.Windows.Forms.Panel()
		Me._optRelay_2 = New System.Windows.Forms.RadioButton()
		Me._optRelay_3 = New System.Windows.Forms.RadioButton()
		Me.Frame2 = New System.Windows.Forms.Panel()
		Me._optRelay_1 = New System.Windows.Forms.RadioButton()
		Me._optRelay_0 = New System.Windows.Forms.RadioButton()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me._lblRelay_3 = New System.Windows.Forms.Label()
		Me._lblRelay_2 = New System.Windows.Forms.Label()
		Me._lblRelay_1 = New System.Windows.Forms.Label()
		Me._lblRelay_0 = New System.Windows.Forms.Label()
		Me.lblComm = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me._DID_3 = New System.Windows.Forms.Label()
		Me._DID_2 = New System.Windows.Forms.Label()
		Me._DID_1 = New System.Windows.Forms.Label()
		Me._DID_0 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me._DID_4 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.chkContinousRead = New System.Windows.Forms.CheckBox()
		Me.frmADC.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtIn
		'
		Me.txtIn.AcceptsReturn = True
		Me.txtIn.BackColor = System.Drawing.SystemColors.Window
		Me.txtIn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtIn.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtIn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtIn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtIn.Location = New System.Drawing.Point(330, 54)
		Me.txtIn.MaxLength = 0
		Me.txtIn.Name = "txtIn"
		Me.txtIn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIn.Size = New System.Drawing.Size(57, 20)
		Me.txtIn.TabIndex = 43
		Me.txtIn.Text = "0"
		Me.txtIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtOut
		'
		Me.txtOut.AcceptsReturn = True
		Me.txtOut.BackColor = System.Drawing.SystemColors.Window
		Me.txtOut.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOut.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOut.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOut.Location = New System.Drawing.Point(330, 22)
		Me.txtOut.MaxLength = 0
		Me.txtOut.Name = "txtOut"
		Me.txtOut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOut.Size = New System.Drawing.Size(57, 20)
		Me.txtOut.TabIndex = 42
		Me.txtOut.Text = "0"
		Me.txtOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cmdOut
		'
		Me.cmdOut.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOut.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOut.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOut.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOut.Location = New System.Drawing.Point(273, 18)
		Me.cmdOut.Name = "cmdOut"
		Me.cmdOut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOut.Size = New System.Drawing.Size(51, 29)
		Me.cmdOut.TabIndex = 40
		Me.cmdOut.Text = "OUT"
		Me.cmdOut.UseVisualStyleBackColor = True
		'
		'frmADC
		'
		Me.frmADC.Controls.Add(Me.chkContinousRead)
		Me.frmADC.Controls.Add(Me.cmbADCMode)
		Me.frmADC.Controls.Add(Me.txtONOFF)
		Me.frmADC.Controls.Add(Me.txtADC)
		Me.frmADC.Controls.Add(Me.txtAVG)
		Me.frmADC.Controls.Add(Me.cmdMeasure)
		Me.frmADC.Controls.Add(Me.cmbADC)
		Me.frmADC.Controls.Add(Me.Label3)
		Me.frmADC.Location = New System.Drawing.Point(200, 106)
		Me.frmADC.Name = "frmADC"
		Me.frmADC.Padding = New System.Windows.Forms.Padding(0)
		Me.frmADC.Size = New System.Drawing.Size(195, 162)
		Me.frmADC.TabIndex = 19
		Me.frmADC.TabStop = False
		Me.frmADC.Text = "ADC Control"
		'
		'cmbADCMode
		'
		Me.cmbADCMode.BackColor = System.Drawing.SystemColors.Window
		Me.cmbADCMode.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbADCMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbADCMode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbADCMode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbADCMode.Items.AddRange(New Object() {"8-Bit", "10-Bit", "12-Bit"})
		Me.cmbADCMode.Location = New System.Drawing.Point(10, 63)
		Me.cmbADCMode.Name = "cmbADCMode"
		Me.cmbADCMode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbADCMode.Size = New System.Drawing.Size(93, 22)
		Me.cmbADCMode.TabIndex = 44
		'
		'txtONOFF
		'
		Me.txtONOFF.AcceptsReturn = True
		Me.txtONOFF.BackColor = System.Drawing.SystemColors.Window
		Me.txtONOFF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtONOFF.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtONOFF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtONOFF.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtONOFF.Location = New System.Drawing.Point(112, 41)
		Me.txtONOFF.MaxLength = 0
		Me.txtONOFF.Name = "txtONOFF"
		Me.txtONOFF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtONOFF.Size = New System.Drawing.Size(73, 20)
		Me.txtONOFF.TabIndex = 25
		Me.txtONOFF.Text = "OFF"
		Me.txtONOFF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtADC
		'
		Me.txtADC.AcceptsReturn = True
		Me.txtADC.BackColor = System.Drawing.SystemColors.Window
		Me.txtADC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtADC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtADC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtADC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtADC.Location = New System.Drawing.Point(112, 17)
		Me.txtADC.MaxLength = 0
		Me.txtADC.Name = "txtADC"
		Me.txtADC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtADC.Size = New System.Drawing.Size(73, 20)
		Me.txtADC.TabIndex = 24
		Me.txtADC.Text = "0"
		Me.txtADC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtAVG
		'
		Me.txtAVG.AcceptsReturn = True
		Me.txtAVG.BackColor = System.Drawing.SystemColors.Window
		Me.txtAVG.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAVG.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAVG.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAVG.Location = New System.Drawing.Point(54, 39)
		Me.txtAVG.MaxLength = 0
		Me.txtAVG.Name = "txtAVG"
		Me.txtAVG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAVG.Size = New System.Drawing.Size(47, 20)
		Me.txtAVG.TabIndex = 23
		Me.txtAVG.Text = "1"
		Me.txtAVG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmdMeasure
		'
		Me.cmdMeasure.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMeasure.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMeasure.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMeasure.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMeasure.Location = New System.Drawing.Point(8, 89)
		Me.cmdMeasure.Name = "cmdMeasure"
		Me.cmdMeasure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMeasure.Size = New System.Drawing.Size(177, 29)
		Me.cmdMeasure.TabIndex = 21
		Me.cmdMeasure.Text = "Measure"
		Me.cmdMeasure.UseVisualStyleBackColor = True
		'
		'cmbADC
		'
		Me.cmbADC.BackColor = System.Drawing.SystemColors.Window
		Me.cmbADC.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbADC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbADC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbADC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbADC.Items.AddRange(New Object() {"ADC 1", "ADC 2", "ADC 3", "ADC 4", "ADC 5", "ADC 6", "ADC 7", "ADC 8"})
		Me.cmbADC.Location = New System.Drawing.Point(10, 17)
		Me.cmbADC.Name = "cmbADC"
		Me.cmbADC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbADC.Size = New System.Drawing.Size(93, 22)
		Me.cmbADC.TabIndex = 20
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(14, 41)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(30, 14)
		Me.Label3.TabIndex = 22
		Me.Label3.Text = "AVG"
		'
		'cmdReadDesc
		'
		Me.cmdReadDesc.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReadDesc.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReadDesc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReadDesc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReadDesc.Location = New System.Drawing.Point(8, 4)
		Me.cmdReadDesc.Name = "cmdReadDesc"
		Me.cmdReadDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReadDesc.Size = New System.Drawing.Size(85, 99)
		Me.cmdReadDesc.TabIndex = 1
		Me.cmdReadDesc.Text = "Read Device Identification Data"
		Me.cmdReadDesc.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.Controls.Add(Me.cmdRead)
		Me.Frame1.Controls.Add(Me.Frame5)
		Me.Frame1.Controls.Add(Me.Frame4)
		Me.Frame1.Controls.Add(Me.Frame3)
		Me.Frame1.Controls.Add(Me.Frame2)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me._lblRelay_3)
		Me.Frame1.Controls.Add(Me._lblRelay_2)
		Me.Frame1.Controls.Add(Me._lblRelay_1)
		Me.Frame1.Controls.Add(Me._lblRelay_0)
		Me.Frame1.Location = New System.Drawing.Point(10, 106)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(189, 125)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Turn Individual Relay On/Off"
		'
		'cmdRead
		'
		Me.cmdRead.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRead.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRead.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRead.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRead.Location = New System.Drawing.Point(130, 98)
		Me.cmdRead.Name = "cmdRead"
		Me.cmdRead.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRead.Size = New System.Drawing.Size(57, 23)
		Me.cmdRead.TabIndex = 45
		Me.cmdRead.Text = "Read"
		Me.cmdRead.UseVisualStyleBackColor = True
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me._optRelay_6)
		Me.Frame5.Controls.Add(Me._optRelay_7)
		Me.Frame5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(72, 80)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(77, 16)
		Me.Frame5.TabIndex = 35
		Me.Frame5.Text = "Frame2"
		'
		'_optRelay_6
		'
		Me._optRelay_6.BackColor = System.Drawing.SystemColors.Control
		Me._optRelay_6.Checked = True
		Me._optRelay_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRelay_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRelay_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optRelay_6.Location = New System.Drawing.Point(8, 2)
		Me._optRelay_6.Name = "_optRelay_6"
		Me._optRelay_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRelay_6.Size = New System.Drawing.Size(17, 12)
		Me._optRelay_6.TabIndex = 37
		Me._optRelay_6.TabStop = True
		Me._optRelay_6.UseVisualStyleBackColor = False
		'
		'_optRelay_7
		'
		Me._optRelay_7.BackColor = System.Drawing.SystemColors.Control
		Me._optRelay_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRelay_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRelay_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optRelay_7.Location = New System.Drawing.Point(50, 0)
		Me._optRelay_7.Name = "_optRelay_7"
		Me._optRelay_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRelay_7.Size = New System.Drawing.Size(17, 16)
		Me._optRelay_7.TabIndex = 36
		Me._optRelay_7.TabStop = True
		Me._optRelay_7.UseVisualStyleBackColor = False
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me._optRelay_4)
		Me.Frame4.Controls.Add(Me._optRelay_5)
		Me.Frame4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(72, 63)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(77, 16)
		Me.Frame4.TabIndex = 32
		Me.Frame4.Text = "Frame2"
		'
		'_optRelay_4
		'
		Me._optRelay_4.BackColor = System.Drawing.SystemColors.Control
		Me._optRelay_4.Checked = True
		Me._optRelay_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRelay_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRelay_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optRelay_4.Location = New System.Drawing.Point(8, 2)
		Me._optRelay_4.Name = "_optRelay_4"
		Me._optRelay_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRelay_4.Size = New System.Drawing.Size(17, 12)
		Me._optRelay_4.TabIndex = 34
		Me._optRelay_4.TabStop = True
		Me._optRelay_4.UseVisualStyleBackColor = False
		'
		'_optRelay_5
		'
		Me._optRelay_5.BackColor = System.Drawing.SystemColors.Control
		Me._optRelay_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRelay_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRelay_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optRelay_5.Location = New System.Drawing.Point(50, 0)
		Me._optRelay_5.Name = "_optRelay_5"
		Me._optRelay_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRelay_5.Size = New System.Drawing.Size(17, 16)
		Me._optRelay_5.TabIndex = 33
		Me._optRelay_5.TabStop = True
		Me._optRelay_5.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me._optRelay_2)
		Me.Frame3.Controls.Add(Me._optRelay_3)
		Me.Frame3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(72, 46)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(77, 16)
		Me.Frame3.TabIndex = 29
		Me.Frame3.Text = "Frame2"
		'
		'_optRelay_2
		'
		Me._optRelay_2.BackColor = System.Drawing.SystemColors.Control
		Me._optRelay_2.Checked = True
		Me._optRelay_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRelay_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRelay_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optRelay_2.Location = New System.Drawing.Point(8, 2)
		Me._optRelay_2.Name = "_optRelay_2"
		Me._optRelay_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRelay_2.Size = New System.Drawing.Size(17, 12)
		Me._optRelay_2.TabIndex = 31
		Me._optRelay_2.TabStop = True
		Me._optRelay_2.UseVisualStyleBackColor = False
		'
		'_optRelay_3
		'
		Me._optRelay_3.BackColor = System.Drawing.SystemColors.Control
		Me._optRelay_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRelay_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRelay_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optRelay_3.Location = New System.Drawing.Point(50, 0)
		Me._optRelay_3.Name = "_optRelay_3"
		Me._optRelay_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRelay_3.Size = New System.Drawing.Size(17, 16)
		Me._optRelay_3.TabIndex = 30
		Me._optRelay_3.TabStop = True
		Me._optRelay_3.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me._optRelay_1)
		Me.Frame2.Controls.Add(Me._optRelay_0)
		Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(72, 30)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(77, 16)
		Me.Frame2.TabIndex = 26
		Me.Frame2.Text = "Frame2"
		'
		'_optRelay_1
		'
		Me._optRelay_1.BackColor = System.Drawing.SystemColors.Control
		Me._optRelay_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRelay_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRelay_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optRelay_1.Location = New System.Drawing.Point(50, 0)
		Me._optRelay_1.Name = "_optRelay_1"
		Me._optRelay_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRelay_1.Size = New System.Drawing.Size(17, 16)
		Me._optRelay_1.TabIndex = 28
		Me._optRelay_1.TabStop = True
		Me._optRelay_1.UseVisualStyleBackColor = False
		'
		'_optRelay_0
		'
		Me._optRelay_0.BackColor = System.Drawing.SystemColors.Control
		Me._optRelay_0.Checked = True
		Me._optRelay_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optRelay_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optRelay_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optRelay_0.Location = New System.Drawing.Point(8, 2)
		Me._optRelay_0.Name = "_optRelay_0"
		Me._optRelay_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optRelay_0.Size = New System.Drawing.Size(17, 12)
		Me._optRelay_0.TabIndex = 27
		Me._optRelay_0.TabStop = True
		Me._optRelay_0.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Location = New System.Drawing.Point(120, 17)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(23, 13)
		Me.Label2.TabIndex = 17
		Me.Label2.Text = "ON"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(76, 17)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(27, 14)
		Me.Label1.TabIndex = 16
		Me.Label1.Text = "OFF"
		'
		'_lblRelay_3
		'
		Me._lblRelay_3.AutoSize = True
		Me._lblRelay_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelay_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelay_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRelay_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblRelay_3.Location = New System.Drawing.Point(12, 82)
		Me._lblRelay_3.Name = "_lblRelay_3"
		Me._lblRelay_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelay_3.Size = New System.Drawing.Size(43, 14)
		Me._lblRelay_3.TabIndex = 15
		Me._lblRelay_3.Text = "Relay 4"
		'
		'_lblRelay_2
		'
		Me._lblRelay_2.AutoSize = True
		Me._lblRelay_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelay_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelay_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRelay_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblRelay_2.Location = New System.Drawing.Point(12, 65)
		Me._lblRelay_2.Name = "_lblRelay_2"
		Me._lblRelay_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelay_2.Size = New System.Drawing.Size(43, 14)
		Me._lblRelay_2.TabIndex = 14
		Me._lblRelay_2.Text = "Relay 3"
		'
		'_lblRelay_1
		'
		Me._lblRelay_1.AutoSize = True
		Me._lblRelay_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelay_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelay_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRelay_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblRelay_1.Location = New System.Drawing.Point(12, 48)
		Me._lblRelay_1.Name = "_lblRelay_1"
		Me._lblRelay_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelay_1.Size = New System.Drawing.Size(43, 14)
		Me._lblRelay_1.TabIndex = 13
		Me._lblRelay_1.Text = "Relay 2"
		'
		'_lblRelay_0
		'
		Me._lblRelay_0.AutoSize = True
		Me._lblRelay_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblRelay_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRelay_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRelay_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblRelay_0.Location = New System.Drawing.Point(12, 32)
		Me._lblRelay_0.Name = "_lblRelay_0"
		Me._lblRelay_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRelay_0.Size = New System.Drawing.Size(43, 14)
		Me._lblRelay_0.TabIndex = 12
		Me._lblRelay_0.Text = "Relay 1"
		'
		'lblComm
		'
		Me.lblComm.BackColor = System.Drawing.SystemColors.Window
		Me.lblComm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblComm.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblComm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblComm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblComm.Location = New System.Drawing.Point(208, 87)
		Me.lblComm.Name = "lblComm"
		Me.lblComm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblComm.Size = New System.Drawing.Size(41, 16)
		Me.lblComm.TabIndex = 39
		Me.lblComm.Text = "???"
		Me.lblComm.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(152, 89)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(55, 14)
		Me.Label4.TabIndex = 38
		Me.Label4.Text = "COM Port:"
		'
		'_DID_3
		'
		Me._DID_3.BackColor = System.Drawing.SystemColors.Window
		Me._DID_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._DID_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._DID_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DID_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._DID_3.Location = New System.Drawing.Point(208, 54)
		Me._DID_3.Name = "_DID_3"
		Me._DID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DID_3.Size = New System.Drawing.Size(41, 16)
		Me._DID_3.TabIndex = 5
		Me._DID_3.Text = "???"
		Me._DID_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_DID_2
		'
		Me._DID_2.BackColor = System.Drawing.SystemColors.Window
		Me._DID_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._DID_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._DID_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DID_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._DID_2.Location = New System.Drawing.Point(208, 37)
		Me._DID_2.Name = "_DID_2"
		Me._DID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DID_2.Size = New System.Drawing.Size(41, 16)
		Me._DID_2.TabIndex = 4
		Me._DID_2.Text = "???"
		Me._DID_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_DID_1
		'
		Me._DID_1.BackColor = System.Drawing.SystemColors.Window
		Me._DID_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._DID_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._DID_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DID_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._DID_1.Location = New System.Drawing.Point(208, 20)
		Me._DID_1.Name = "_DID_1"
		Me._DID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DID_1.Size = New System.Drawing.Size(41, 16)
		Me._DID_1.TabIndex = 3
		Me._DID_1.Text = "???"
		Me._DID_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_DID_0
		'
		Me._DID_0.BackColor = System.Drawing.SystemColors.Window
		Me._DID_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._DID_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._DID_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DID_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._DID_0.Location = New System.Drawing.Point(208, 4)
		Me._DID_0.Name = "_DID_0"
		Me._DID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DID_0.Size = New System.Drawing.Size(41, 16)
		Me._DID_0.TabIndex = 2
		Me._DID_0.Text = "???"
		Me._DID_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(96, 71)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(105, 16)
		Me.Label20.TabIndex = 11
		Me.Label20.Text = "E3C Device Number:"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(176, 20)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(25, 16)
		Me.Label19.TabIndex = 10
		Me.Label19.Text = "ID2:"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(144, 54)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(57, 16)
		Me.Label18.TabIndex = 9
		Me.Label18.Text = "VERSION:"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(160, 37)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(41, 16)
		Me.Label17.TabIndex = 8
		Me.Label17.Text = "YEAR:"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(176, 4)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(25, 16)
		Me.Label16.TabIndex = 7
		Me.Label16.Text = "ID1:"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_DID_4
		'
		Me._DID_4.BackColor = System.Drawing.SystemColors.Window
		Me._DID_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._DID_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._DID_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DID_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._DID_4.Location = New System.Drawing.Point(208, 71)
		Me._DID_4.Name = "_DID_4"
		Me._DID_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DID_4.Size = New System.Drawing.Size(41, 16)
		Me._DID_4.TabIndex = 6
		Me._DID_4.Text = "???"
		Me._DID_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(285, 56)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(38, 13)
		Me.Label5.TabIndex = 44
		Me.Label5.Text = "IN (0x)"
		'
		'chkContinousRead
		'
		Me.chkContinousRead.Appearance = System.Windows.Forms.Appearance.Button
		Me.chkContinousRead.Location = New System.Drawing.Point(8, 124)
		Me.chkContinousRead.Name = "chkContinousRead"
		Me.chkContinousRead.Size = New System.Drawing.Size(93, 35)
		Me.chkContinousRead.TabIndex = 45
		Me.chkContinousRead.Text = "Continuous Read"
		Me.chkContinousRead.UseVisualStyleBackColor = True
		'
		'frmDiag
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(399, 279)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.txtIn)
		Me.Controls.Add(Me.txtOut)
		Me.Controls.Add(Me.cmdOut)
		Me.Controls.Add(Me.frmADC)
		Me.Controls.Add(Me.cmdReadDesc)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.lblComm)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me._DID_3)
		Me.Controls.Add(Me._DID_2)
		Me.Controls.Add(Me._DID_1)
		Me.Controls.Add(Me._DID_0)
		Me.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.Label19)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me._DID_4)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmDiag"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "IOAssist"
		Me.frmADC.ResumeLayout(False)
		Me.frmADC.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkContinousRead As System.Windows.Forms.CheckBox
#End Region
End Class
