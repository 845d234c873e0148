<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLifecycle
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call

        modMain.VividColors(0) = System.Drawing.Color.Blue
        modMain.VividColors(1) = System.Drawing.Color.FromArgb(0, 136, 0)
        modMain.VividColors(2) = System.Drawing.Color.FromArgb(204, 0, 0)
        modMain.VividColors(3) = System.Drawing.Color.FromArgb(238, 136, 0)
        modMain.VividColors(4) = System.Drawing.Color.FromArgb(0, 136, 136)
        modMain.VividColors(5) = System.Drawing.Color.FromArgb(204, 0, 136)
        modMain.VividColors(6) = System.Drawing.Color.FromArgb(15, 255, 0)
        modMain.VividColors(7) = System.Drawing.Color.Black

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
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
    Public WithEvents grdRawData As System.Windows.Forms.DataGridView
    Public WithEvents btnResetPlot As System.Windows.Forms.Button
    Public WithEvents grfData As Gigasoft.ProEssentials.Pesgo
    Public WithEvents cmbDataSources As System.Windows.Forms.ComboBox
    Public WithEvents txtRate As System.Windows.Forms.TextBox
    Public WithEvents cmdRefresh1 As System.Windows.Forms.Button
    Public WithEvents cmbHead As System.Windows.Forms.ComboBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents cmdRefresh As System.Windows.Forms.Button
    Public WithEvents cmbXValue As System.Windows.Forms.ComboBox
    Public WithEvents grdResults As System.Windows.Forms.DataGridView
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents pnlParams As System.Windows.Forms.Panel
    Public WithEvents splVert As System.Windows.Forms.SplitContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLifecycle))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.splVert = New System.Windows.Forms.SplitContainer
        Me.tbGraph = New System.Windows.Forms.TableLayoutPanel
        Me.grfData = New Gigasoft.ProEssentials.Pesgo
        Me.btnResetPlot = New System.Windows.Forms.Button
        Me.splHor = New System.Windows.Forms.SplitContainer
        Me.pnlParams = New System.Windows.Forms.Panel
        Me.txtDataPoints = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbDataSources = New System.Windows.Forms.ComboBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.cmdRefresh1 = New System.Windows.Forms.Button
        Me.cmbHead = New System.Windows.Forms.ComboBox
        Me.cmdRefresh = New System.Windows.Forms.Button
        Me.cmbXValue = New System.Windows.Forms.ComboBox
        Me.grdResults = New System.Windows.Forms.DataGridView
        Me.RSNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PlotEnabDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.PlotPercentDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DtColumnBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grdRawData = New System.Windows.Forms.DataGridView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.splVert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splVert.Panel1.SuspendLayout()
        Me.splVert.Panel2.SuspendLayout()
        Me.splVert.SuspendLayout()
        Me.tbGraph.SuspendLayout()
        CType(Me.splHor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splHor.Panel1.SuspendLayout()
        Me.splHor.Panel2.SuspendLayout()
        Me.splHor.SuspendLayout()
        Me.pnlParams.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtColumnBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdRawData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'splVert
        '
        Me.splVert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splVert.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splVert.Location = New System.Drawing.Point(0, 0)
        Me.splVert.Name = "splVert"
        '
        'splVert.Panel1
        '
        Me.splVert.Panel1.Controls.Add(Me.tbGraph)
        '
        'splVert.Panel2
        '
        Me.splVert.Panel2.Controls.Add(Me.splHor)
        Me.splVert.Size = New System.Drawing.Size(956, 610)
        Me.splVert.SplitterDistance = 553
        Me.splVert.TabIndex = 1
        '
        'tbGraph
        '
        Me.tbGraph.ColumnCount = 1
        Me.tbGraph.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbGraph.Controls.Add(Me.grfData, 0, 0)
        Me.tbGraph.Controls.Add(Me.btnResetPlot, 0, 1)
        Me.tbGraph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbGraph.Location = New System.Drawing.Point(0, 0)
        Me.tbGraph.Name = "tbGraph"
        Me.tbGraph.RowCount = 2
        Me.tbGraph.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbGraph.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tbGraph.Size = New System.Drawing.Size(553, 610)
        Me.tbGraph.TabIndex = 14
        '
        'grfData
        '
        Me.grfData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grfData.Location = New System.Drawing.Point(3, 3)
        Me.grfData.Name = "grfData"
        Me.grfData.Size = New System.Drawing.Size(547, 568)
        Me.grfData.TabIndex = 4
        '
        'btnResetPlot
        '
        Me.btnResetPlot.BackColor = System.Drawing.SystemColors.Control
        Me.btnResetPlot.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnResetPlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnResetPlot.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetPlot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnResetPlot.Location = New System.Drawing.Point(3, 577)
        Me.btnResetPlot.Name = "btnResetPlot"
        Me.btnResetPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnResetPlot.Size = New System.Drawing.Size(547, 30)
        Me.btnResetPlot.TabIndex = 5
        Me.btnResetPlot.Text = "Reset Plot Scales"
        Me.btnResetPlot.UseVisualStyleBackColor = True
        '
        'splHor
        '
        Me.splHor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splHor.Location = New System.Drawing.Point(0, 0)
        Me.splHor.Name = "splHor"
        Me.splHor.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splHor.Panel1
        '
        Me.splHor.Panel1.Controls.Add(Me.pnlParams)
        '
        'splHor.Panel2
        '
        Me.splHor.Panel2.Controls.Add(Me.grdRawData)
        Me.splHor.Size = New System.Drawing.Size(399, 610)
        Me.splHor.SplitterDistance = 269
        Me.splHor.TabIndex = 0
        '
        'pnlParams
        '
        Me.pnlParams.CausesValidation = False
        Me.pnlParams.Controls.Add(Me.txtDataPoints)
        Me.pnlParams.Controls.Add(Me.Label5)
        Me.pnlParams.Controls.Add(Me.Label4)
        Me.pnlParams.Controls.Add(Me.cmbDataSources)
        Me.pnlParams.Controls.Add(Me.txtRate)
        Me.pnlParams.Controls.Add(Me.cmdRefresh1)
        Me.pnlParams.Controls.Add(Me.cmbHead)
        Me.pnlParams.Controls.Add(Me.cmdRefresh)
        Me.pnlParams.Controls.Add(Me.cmbXValue)
        Me.pnlParams.Controls.Add(Me.grdResults)
        Me.pnlParams.Controls.Add(Me.Label3)
        Me.pnlParams.Controls.Add(Me.Label2)
        Me.pnlParams.Controls.Add(Me.Label1)
        Me.pnlParams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlParams.Location = New System.Drawing.Point(0, 0)
        Me.pnlParams.Name = "pnlParams"
        Me.pnlParams.Size = New System.Drawing.Size(399, 269)
        Me.pnlParams.TabIndex = 6
        '
        'txtDataPoints
        '
        Me.txtDataPoints.AcceptsReturn = True
        Me.txtDataPoints.BackColor = System.Drawing.SystemColors.Window
        Me.txtDataPoints.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDataPoints.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataPoints.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDataPoints.Location = New System.Drawing.Point(340, 52)
        Me.txtDataPoints.MaxLength = 0
        Me.txtDataPoints.Name = "txtDataPoints"
        Me.txtDataPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDataPoints.Size = New System.Drawing.Size(51, 20)
        Me.txtDataPoints.TabIndex = 20
        Me.txtDataPoints.Text = "1000"
        Me.txtDataPoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(274, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(61, 14)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Data Points"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(36, 14)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Test #"
        '
        'cmbDataSources
        '
        Me.cmbDataSources.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDataSources.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbDataSources.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataSources.Location = New System.Drawing.Point(59, 6)
        Me.cmbDataSources.Name = "cmbDataSources"
        Me.cmbDataSources.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbDataSources.Size = New System.Drawing.Size(123, 22)
        Me.cmbDataSources.TabIndex = 17
        '
        'txtRate
        '
        Me.txtRate.AcceptsReturn = True
        Me.txtRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRate.Location = New System.Drawing.Point(340, 30)
        Me.txtRate.MaxLength = 0
        Me.txtRate.Name = "txtRate"
        Me.txtRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRate.Size = New System.Drawing.Size(51, 20)
        Me.txtRate.TabIndex = 16
        Me.txtRate.Text = "5000"
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdRefresh1
        '
        Me.cmdRefresh1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRefresh1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefresh1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefresh1.Location = New System.Drawing.Point(188, 28)
        Me.cmdRefresh1.Name = "cmdRefresh1"
        Me.cmdRefresh1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRefresh1.Size = New System.Drawing.Size(70, 44)
        Me.cmdRefresh1.TabIndex = 14
        Me.cmdRefresh1.Text = "Refresh"
        Me.cmdRefresh1.UseVisualStyleBackColor = True
        '
        'cmbHead
        '
        Me.cmbHead.BackColor = System.Drawing.SystemColors.Window
        Me.cmbHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbHead.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHead.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbHead.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbHead.Location = New System.Drawing.Point(59, 28)
        Me.cmbHead.Name = "cmbHead"
        Me.cmbHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbHead.Size = New System.Drawing.Size(123, 22)
        Me.cmbHead.TabIndex = 12
        '
        'cmdRefresh
        '
        Me.cmdRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefresh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefresh.Location = New System.Drawing.Point(277, 3)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRefresh.Size = New System.Drawing.Size(114, 25)
        Me.cmdRefresh.TabIndex = 8
        Me.cmdRefresh.Text = "Connect"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        '
        'cmbXValue
        '
        Me.cmbXValue.BackColor = System.Drawing.SystemColors.Window
        Me.cmbXValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbXValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbXValue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbXValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbXValue.Location = New System.Drawing.Point(59, 50)
        Me.cmbXValue.Name = "cmbXValue"
        Me.cmbXValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbXValue.Size = New System.Drawing.Size(123, 22)
        Me.cmbXValue.TabIndex = 7
        '
        'grdResults
        '
        Me.grdResults.AllowUserToAddRows = False
        Me.grdResults.AllowUserToDeleteRows = False
        Me.grdResults.AllowUserToResizeRows = False
        Me.grdResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdResults.AutoGenerateColumns = False
        Me.grdResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RSNameDataGridViewTextBoxColumn, Me.PlotEnabDataGridViewCheckBoxColumn, Me.PlotPercentDataGridViewCheckBoxColumn})
        Me.grdResults.DataSource = Me.DtColumnBindingSource
        Me.grdResults.Location = New System.Drawing.Point(6, 84)
        Me.grdResults.Name = "grdResults"
        Me.grdResults.RowHeadersVisible = False
        Me.grdResults.Size = New System.Drawing.Size(387, 182)
        Me.grdResults.TabIndex = 9
        '
        'RSNameDataGridViewTextBoxColumn
        '
        Me.RSNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RSNameDataGridViewTextBoxColumn.DataPropertyName = "RSName"
        Me.RSNameDataGridViewTextBoxColumn.HeaderText = "Result"
        Me.RSNameDataGridViewTextBoxColumn.Name = "RSNameDataGridViewTextBoxColumn"
        '
        'PlotEnabDataGridViewCheckBoxColumn
        '
        Me.PlotEnabDataGridViewCheckBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PlotEnabDataGridViewCheckBoxColumn.DataPropertyName = "PlotEnab"
        Me.PlotEnabDataGridViewCheckBoxColumn.HeaderText = "Plot"
        Me.PlotEnabDataGridViewCheckBoxColumn.Name = "PlotEnabDataGridViewCheckBoxColumn"
        Me.PlotEnabDataGridViewCheckBoxColumn.Width = 30
        '
        'PlotPercentDataGridViewCheckBoxColumn
        '
        Me.PlotPercentDataGridViewCheckBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PlotPercentDataGridViewCheckBoxColumn.DataPropertyName = "PlotPercent"
        Me.PlotPercentDataGridViewCheckBoxColumn.HeaderText = "Plot %"
        Me.PlotPercentDataGridViewCheckBoxColumn.Name = "PlotPercentDataGridViewCheckBoxColumn"
        Me.PlotPercentDataGridViewCheckBoxColumn.Width = 43
        '
        'DtColumnBindingSource
        '
        Me.DtColumnBindingSource.DataSource = GetType(LCViewer.frmLifecycle.dtColumn)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(274, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(54, 14)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Rate (ms)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(32, 14)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Head"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(50, 14)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "X Values"
        '
        'grdRawData
        '
        Me.grdRawData.AllowUserToAddRows = False
        Me.grdRawData.AllowUserToDeleteRows = False
        Me.grdRawData.AllowUserToResizeRows = False
        Me.grdRawData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdRawData.Location = New System.Drawing.Point(0, 0)
        Me.grdRawData.Name = "grdRawData"
        Me.grdRawData.RowHeadersVisible = False
        Me.grdRawData.Size = New System.Drawing.Size(399, 337)
        Me.grdRawData.TabIndex = 13
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmLifecycle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(956, 610)
        Me.Controls.Add(Me.splVert)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(73, 92)
        Me.Name = "frmLifecycle"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Lifcycle Data Viewer"
        Me.splVert.Panel1.ResumeLayout(False)
        Me.splVert.Panel2.ResumeLayout(False)
        CType(Me.splVert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splVert.ResumeLayout(False)
        Me.tbGraph.ResumeLayout(False)
        Me.splHor.Panel1.ResumeLayout(False)
        Me.splHor.Panel2.ResumeLayout(False)
        CType(Me.splHor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splHor.ResumeLayout(False)
        Me.pnlParams.ResumeLayout(False)
        Me.pnlParams.PerformLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtColumnBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdRawData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Friend WithEvents tbGraph As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents splHor As System.Windows.Forms.SplitContainer
    Friend WithEvents RSNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PlotEnabDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PlotPercentDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DtColumnBindingSource As System.Windows.Forms.BindingSource
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtDataPoints As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
End Class
