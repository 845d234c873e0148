<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTemperature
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
    Public WithEvents chkHeaterOff As System.Windows.Forms.CheckBox
    Public WithEvents cmdCheck As System.Windows.Forms.Button
    Public WithEvents cmdHeaterOff As System.Windows.Forms.Button
    Public WithEvents cmdShowTemp As System.Windows.Forms.Button
    Public WithEvents tmrStatus As System.Windows.Forms.Timer
    Public WithEvents txtSoakTime As System.Windows.Forms.TextBox
    Public WithEvents txtTimeout As System.Windows.Forms.TextBox
    Public WithEvents cmdStressOff As System.Windows.Forms.Button
    Public WithEvents cmdRunStress As System.Windows.Forms.Button
    Public WithEvents txtTemperature As System.Windows.Forms.TextBox
    Public WithEvents lblCapActual As System.Windows.Forms.Label
    Public WithEvents lblCapSet As System.Windows.Forms.Label
    Public WithEvents lblTimeOut As System.Windows.Forms.Label
    Public WithEvents lblTemperature As System.Windows.Forms.Label
    Public WithEvents lblSoakTime As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ucTemperature))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.chkHeaterOff = New System.Windows.Forms.CheckBox
        Me.cmdCheck = New System.Windows.Forms.Button
        Me.cmdHeaterOff = New System.Windows.Forms.Button
        Me.cmdShowTemp = New System.Windows.Forms.Button
        Me.tmrStatus = New System.Windows.Forms.Timer(components)
        Me.txtSoakTime = New System.Windows.Forms.TextBox
        Me.txtTimeout = New System.Windows.Forms.TextBox
        Me.cmdStressOff = New System.Windows.Forms.Button
        Me.cmdRunStress = New System.Windows.Forms.Button
        Me.txtTemperature = New System.Windows.Forms.TextBox
        Me.lblCapActual = New System.Windows.Forms.Label
        Me.lblCapSet = New System.Windows.Forms.Label
        Me.lblTimeOut = New System.Windows.Forms.Label
        Me.lblTemperature = New System.Windows.Forms.Label
        Me.lblSoakTime = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'frmTemperature
        '
        Me.Text = "Temperature Setup"
        Me.ClientSize = New System.Drawing.Size(317, 202)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Enabled = True
        Me.Name = "frmTemperature"
        '
        'chkHeaterOff
        '
        Me.chkHeaterOff.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHeaterOff.Text = "Turn the Heater Off at the end"
        Me.chkHeaterOff.Size = New System.Drawing.Size(201, 15)
        Me.chkHeaterOff.Location = New System.Drawing.Point(8, 88)
        Me.chkHeaterOff.TabIndex = 16
        Me.chkHeaterOff.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.chkHeaterOff.CausesValidation = True
        Me.chkHeaterOff.Enabled = True
        Me.chkHeaterOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHeaterOff.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkHeaterOff.TabStop = True
        Me.chkHeaterOff.Checked = False
        Me.chkHeaterOff.Visible = True
        Me.chkHeaterOff.Name = "chkHeaterOff"
        '
        'cmdCheck
        '
        Me.cmdCheck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdCheck.Text = "Check Temperature"
        Me.cmdCheck.Size = New System.Drawing.Size(151, 39)
        Me.cmdCheck.Location = New System.Drawing.Point(4, 154)
        Me.cmdCheck.TabIndex = 13
        Me.cmdCheck.CausesValidation = True
        Me.cmdCheck.Enabled = True
        Me.cmdCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCheck.TabStop = True
        Me.cmdCheck.Name = "cmdCheck"
        '
        'cmdHeaterOff
        '
        Me.cmdHeaterOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdHeaterOff.Text = "Heater OFF"
        Me.cmdHeaterOff.Size = New System.Drawing.Size(103, 33)
        Me.cmdHeaterOff.Location = New System.Drawing.Point(208, 114)
        Me.cmdHeaterOff.TabIndex = 12
        Me.cmdHeaterOff.CausesValidation = True
        Me.cmdHeaterOff.Enabled = True
        Me.cmdHeaterOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHeaterOff.TabStop = True
        Me.cmdHeaterOff.Name = "cmdHeaterOff"
        '
        'cmdShowTemp
        '
        Me.cmdShowTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdShowTemp.Text = "Temperature Controller"
        Me.cmdShowTemp.Size = New System.Drawing.Size(145, 39)
        Me.cmdShowTemp.Location = New System.Drawing.Point(166, 154)
        Me.cmdShowTemp.TabIndex = 11
        Me.cmdShowTemp.CausesValidation = True
        Me.cmdShowTemp.Enabled = True
        Me.cmdShowTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowTemp.TabStop = True
        Me.cmdShowTemp.Name = "cmdShowTemp"
        '
        'tmrStatus
        '
        Me.tmrStatus.Enabled = False
        Me.tmrStatus.Interval = 1
        '
        'txtSoakTime
        '
        Me.txtSoakTime.AutoSize = False
        Me.txtSoakTime.Size = New System.Drawing.Size(69, 21)
        Me.txtSoakTime.Location = New System.Drawing.Point(166, 44)
        Me.txtSoakTime.TabIndex = 6
        Me.txtSoakTime.Text = "0"
        Me.txtSoakTime.AcceptsReturn = True
        Me.txtSoakTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtSoakTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtSoakTime.CausesValidation = True
        Me.txtSoakTime.Enabled = True
        Me.txtSoakTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSoakTime.HideSelection = True
        Me.txtSoakTime.ReadOnly = False
        Me.txtSoakTime.MaxLength = 0
        Me.txtSoakTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSoakTime.Multiline = False
        Me.txtSoakTime.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtSoakTime.TabStop = True
        Me.txtSoakTime.Visible = True
        Me.txtSoakTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSoakTime.Name = "txtSoakTime"
        '
        'txtTimeout
        '
        Me.txtTimeout.AutoSize = False
        Me.txtTimeout.Size = New System.Drawing.Size(69, 21)
        Me.txtTimeout.Location = New System.Drawing.Point(166, 66)
        Me.txtTimeout.TabIndex = 4
        Me.txtTimeout.Text = "3600"
        Me.txtTimeout.AcceptsReturn = True
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTimeout.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimeout.CausesValidation = True
        Me.txtTimeout.Enabled = True
        Me.txtTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeout.HideSelection = True
        Me.txtTimeout.ReadOnly = False
        Me.txtTimeout.MaxLength = 0
        Me.txtTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimeout.Multiline = False
        Me.txtTimeout.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtTimeout.TabStop = True
        Me.txtTimeout.Visible = True
        Me.txtTimeout.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTimeout.Name = "txtTimeout"
        '
        'cmdStressOff
        '
        Me.cmdStressOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdStressOff.Text = "Stress OFF"
        Me.cmdStressOff.Size = New System.Drawing.Size(103, 33)
        Me.cmdStressOff.Location = New System.Drawing.Point(106, 114)
        Me.cmdStressOff.TabIndex = 2
        Me.cmdStressOff.CausesValidation = True
        Me.cmdStressOff.Enabled = True
        Me.cmdStressOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStressOff.TabStop = True
        Me.cmdStressOff.Name = "cmdStressOff"
        '
        'cmdRunStress
        '
        Me.cmdRunStress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdRunStress.Text = "Stress ON"
        Me.cmdRunStress.Size = New System.Drawing.Size(103, 33)
        Me.cmdRunStress.Location = New System.Drawing.Point(4, 114)
        Me.cmdRunStress.TabIndex = 3
        Me.cmdRunStress.CausesValidation = True
        Me.cmdRunStress.Enabled = True
        Me.cmdRunStress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRunStress.TabStop = True
        Me.cmdRunStress.Name = "cmdRunStress"
        '
        'txtTemperature
        '
        Me.txtTemperature.AutoSize = False
        Me.txtTemperature.Size = New System.Drawing.Size(69, 21)
        Me.txtTemperature.Location = New System.Drawing.Point(166, 22)
        Me.txtTemperature.TabIndex = 1
        Me.txtTemperature.Text = "25"
        Me.txtTemperature.AcceptsReturn = True
        Me.txtTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.txtTemperature.CausesValidation = True
        Me.txtTemperature.Enabled = True
        Me.txtTemperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTemperature.HideSelection = True
        Me.txtTemperature.ReadOnly = False
        Me.txtTemperature.MaxLength = 0
        Me.txtTemperature.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemperature.Multiline = False
        Me.txtTemperature.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtTemperature.TabStop = True
        Me.txtTemperature.Visible = True
        Me.txtTemperature.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTemperature.Name = "txtTemperature"
        '
        'lblCapActual
        '
        Me.lblCapActual.Text = "Current Value"
        Me.lblCapActual.Size = New System.Drawing.Size(64, 13)
        Me.lblCapActual.Location = New System.Drawing.Point(244, 4)
        Me.lblCapActual.TabIndex = 15
        Me.lblCapActual.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblCapActual.Enabled = True
        Me.lblCapActual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCapActual.UseMnemonic = True
        Me.lblCapActual.Visible = True
        Me.lblCapActual.AutoSize = True
        Me.lblCapActual.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblCapActual.Name = "lblCapActual"
        '
        'lblCapSet
        '
        Me.lblCapSet.Text = "Setting"
        Me.lblCapSet.Size = New System.Drawing.Size(33, 13)
        Me.lblCapSet.Location = New System.Drawing.Point(182, 6)
        Me.lblCapSet.TabIndex = 14
        Me.lblCapSet.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblCapSet.Enabled = True
        Me.lblCapSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCapSet.UseMnemonic = True
        Me.lblCapSet.Visible = True
        Me.lblCapSet.AutoSize = True
        Me.lblCapSet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblCapSet.Name = "lblCapSet"
        '
        'lblTimeOut
        '
        Me.lblTimeOut.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblTimeOut.BackColor = System.Drawing.SystemColors.Window
        Me.lblTimeOut.Text = "-"
        Me.lblTimeOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTimeOut.Size = New System.Drawing.Size(63, 21)
        Me.lblTimeOut.Location = New System.Drawing.Point(246, 66)
        Me.lblTimeOut.TabIndex = 10
        Me.lblTimeOut.Enabled = True
        Me.lblTimeOut.UseMnemonic = True
        Me.lblTimeOut.Visible = True
        Me.lblTimeOut.AutoSize = False
        Me.lblTimeOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTimeOut.Name = "lblTimeOut"
        '
        'lblTemperature
        '
        Me.lblTemperature.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.lblTemperature.Text = "-"
        Me.lblTemperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTemperature.Size = New System.Drawing.Size(63, 21)
        Me.lblTemperature.Location = New System.Drawing.Point(246, 22)
        Me.lblTemperature.TabIndex = 9
        Me.lblTemperature.Enabled = True
        Me.lblTemperature.UseMnemonic = True
        Me.lblTemperature.Visible = True
        Me.lblTemperature.AutoSize = False
        Me.lblTemperature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTemperature.Name = "lblTemperature"
        '
        'lblSoakTime
        '
        Me.lblSoakTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSoakTime.BackColor = System.Drawing.SystemColors.Window
        Me.lblSoakTime.Text = "-"
        Me.lblSoakTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSoakTime.Size = New System.Drawing.Size(63, 21)
        Me.lblSoakTime.Location = New System.Drawing.Point(246, 44)
        Me.lblSoakTime.TabIndex = 8
        Me.lblSoakTime.Enabled = True
        Me.lblSoakTime.UseMnemonic = True
        Me.lblSoakTime.Visible = True
        Me.lblSoakTime.AutoSize = False
        Me.lblSoakTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSoakTime.Name = "lblSoakTime"
        '
        'Label3
        '
        Me.Label3.Text = "Soak Time (s)"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.Location = New System.Drawing.Point(8, 44)
        Me.Label3.TabIndex = 7
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label3.Enabled = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.UseMnemonic = True
        Me.Label3.Visible = True
        Me.Label3.AutoSize = True
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        Me.Label2.Text = "Timeout (s)"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.Location = New System.Drawing.Point(8, 66)
        Me.Label2.TabIndex = 5
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label2.Enabled = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.UseMnemonic = True
        Me.Label2.Visible = True
        Me.Label2.AutoSize = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.Text = "Temperature (C)"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.Enabled = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.UseMnemonic = True
        Me.Label1.Visible = True
        Me.Label1.AutoSize = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.Name = "Label1"
        '
        'ucTemperature
        '
        Me.Controls.Add(chkHeaterOff)
        Me.Controls.Add(cmdCheck)
        Me.Controls.Add(cmdHeaterOff)
        Me.Controls.Add(cmdShowTemp)
        Me.Controls.Add(txtSoakTime)
        Me.Controls.Add(txtTimeout)
        Me.Controls.Add(cmdStressOff)
        Me.Controls.Add(cmdRunStress)
        Me.Controls.Add(txtTemperature)
        Me.Controls.Add(lblCapActual)
        Me.Controls.Add(lblCapSet)
        Me.Controls.Add(lblTimeOut)
        Me.Controls.Add(lblTemperature)
        Me.Controls.Add(lblSoakTime)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Label1)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
