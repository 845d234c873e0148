<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm12xControl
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
	Public WithEvents cmdReadSensors As System.Windows.Forms.Button
	Public WithEvents cmdTEChillerOFF As System.Windows.Forms.Button
	Public WithEvents cmdteChiller As System.Windows.Forms.Button
	Public WithEvents lblHumidity As System.Windows.Forms.Label
	Public WithEvents lblAmbient As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents shpPresent As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm12xControl))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.shpPresent = New System.Windows.Forms.Label()
        Me.cmdReadSensors = New System.Windows.Forms.Button()
        Me.cmdTEChillerOFF = New System.Windows.Forms.Button()
        Me.cmdteChiller = New System.Windows.Forms.Button()
        Me.lblHumidity = New System.Windows.Forms.Label()
        Me.lblAmbient = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'shpPresent
        '
        Me.shpPresent.BackColor = System.Drawing.SystemColors.Window
        Me.shpPresent.Font = New System.Drawing.Font("Webdings", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.shpPresent.ForeColor = System.Drawing.Color.Green
        Me.shpPresent.Location = New System.Drawing.Point(92, 44)
        Me.shpPresent.Name = "shpPresent"
        Me.shpPresent.Size = New System.Drawing.Size(18, 20)
        Me.shpPresent.TabIndex = 8
        Me.shpPresent.Text = "n"
        '
        'cmdReadSensors
        '
        Me.cmdReadSensors.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadSensors.Location = New System.Drawing.Point(130, 62)
        Me.cmdReadSensors.Name = "cmdReadSensors"
        Me.cmdReadSensors.Size = New System.Drawing.Size(55, 41)
        Me.cmdReadSensors.TabIndex = 3
        Me.cmdReadSensors.Text = "Refresh Sensors"
        Me.cmdReadSensors.UseVisualStyleBackColor = True
        '
        'cmdTEChillerOFF
        '
        Me.cmdTEChillerOFF.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdTEChillerOFF.Location = New System.Drawing.Point(96, 2)
        Me.cmdTEChillerOFF.Name = "cmdTEChillerOFF"
        Me.cmdTEChillerOFF.Size = New System.Drawing.Size(93, 39)
        Me.cmdTEChillerOFF.TabIndex = 1
        Me.cmdTEChillerOFF.Text = "TE Chiller OFF"
        Me.cmdTEChillerOFF.UseVisualStyleBackColor = False
        '
        'cmdteChiller
        '
        Me.cmdteChiller.BackColor = System.Drawing.Color.Green
        Me.cmdteChiller.Location = New System.Drawing.Point(2, 2)
        Me.cmdteChiller.Name = "cmdteChiller"
        Me.cmdteChiller.Size = New System.Drawing.Size(93, 39)
        Me.cmdteChiller.TabIndex = 0
        Me.cmdteChiller.Text = "TE Chiller ON"
        Me.cmdteChiller.UseVisualStyleBackColor = False
        '
        'lblHumidity
        '
        Me.lblHumidity.BackColor = System.Drawing.SystemColors.Window
        Me.lblHumidity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHumidity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHumidity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHumidity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHumidity.Location = New System.Drawing.Point(80, 86)
        Me.lblHumidity.Name = "lblHumidity"
        Me.lblHumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHumidity.Size = New System.Drawing.Size(41, 17)
        Me.lblHumidity.TabIndex = 7
        Me.lblHumidity.Text = "0"
        Me.lblHumidity.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAmbient
        '
        Me.lblAmbient.BackColor = System.Drawing.SystemColors.Window
        Me.lblAmbient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAmbient.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAmbient.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmbient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAmbient.Location = New System.Drawing.Point(80, 68)
        Me.lblAmbient.Name = "lblAmbient"
        Me.lblAmbient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAmbient.Size = New System.Drawing.Size(41, 17)
        Me.lblAmbient.TabIndex = 6
        Me.lblAmbient.Text = "0"
        Me.lblAmbient.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(68, 14)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Humidity (%)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(64, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Ambient (C)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(76, 14)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Main Pressure"
        '
        'frm12xControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(192, 115)
        Me.Controls.Add(Me.cmdReadSensors)
        Me.Controls.Add(Me.cmdTEChillerOFF)
        Me.Controls.Add(Me.cmdteChiller)
        Me.Controls.Add(Me.lblHumidity)
        Me.Controls.Add(Me.lblAmbient)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.shpPresent)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frm12xControl"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "12xControl Menu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
