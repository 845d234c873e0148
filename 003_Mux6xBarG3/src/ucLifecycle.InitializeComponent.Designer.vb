Partial Class ucLifecycle
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucLifecycle))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._lblHeadNum_0 = New System.Windows.Forms.Label
        Me._lblHeadNum_1 = New System.Windows.Forms.Label
        Me.tabCtrlParams = New System.Windows.Forms.TabControl
        Me.tbStressSeq = New System.Windows.Forms.TabPage
        Me.cmbOption = New System.Windows.Forms.ComboBox
        Me.cmdRight = New System.Windows.Forms.Button
        Me.lblComment = New System.Windows.Forms.Label
        Me.cmdDown = New System.Windows.Forms.Button
        Me.lblLoopValue = New System.Windows.Forms.Label
        Me.lblParameter = New System.Windows.Forms.Label
        Me.cmbParameter = New System.Windows.Forms.ComboBox
        Me.lblModule = New System.Windows.Forms.Label
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.lblOption = New System.Windows.Forms.Label
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.chkEnabled = New System.Windows.Forms.CheckBox
        Me.cmdLeft = New System.Windows.Forms.Button
        Me.cmdUp = New System.Windows.Forms.Button
        Me.cmbModule = New System.Windows.Forms.ComboBox
        Me.tbTestDef = New System.Windows.Forms.TabPage
        Me.tdbTests = New System.Windows.Forms.DataGridView
        Me.colTest = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colTestResult = New Quasi97.clsDGVSuggestColumn
        Me.colStat = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colPlot = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colFailCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colFailDelta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFailMin = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColFailMax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colShowPercent = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.TestsArEBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tbElapsed = New System.Windows.Forms.TabPage
        Me.lblETA = New System.Windows.Forms.Label
        Me._lblElapsedTime_0 = New System.Windows.Forms.Label
        Me._lblElapsedTime_1 = New System.Windows.Forms.Label
        Me.lblPartID = New System.Windows.Forms.Label
        Me.lblEstimatedEnd = New System.Windows.Forms.Label
        Me.lblHead = New System.Windows.Forms.Label
        Me.lblNextTest = New System.Windows.Forms.Label
        Me.lblNextTestIn = New System.Windows.Forms.Label
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.txtStartingTime = New System.Windows.Forms.TextBox
        Me.tv = New System.Windows.Forms.TreeView
        Me.imlIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.tmrUpdateETA = New System.Windows.Forms.Timer(Me.components)
        Me.SpinButton2 = New System.Windows.Forms.Button
        Me.SpinButton1 = New System.Windows.Forms.Button
        Me.pnlTestParams = New System.Windows.Forms.SplitContainer
        Me.ClsTestResultBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.pnlMain = New System.Windows.Forms.SplitContainer
        Me.pnlInfoPlot = New System.Windows.Forms.SplitContainer
        Me.grdInfo = New System.Windows.Forms.DataGridView
        Me.HeadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GradeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CyclesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TestTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TestNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DatecolDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TimeColDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PartIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OperatorIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TesterIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SpecIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LotIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CommentsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FailCodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataReferenceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PartRefDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grfdata = New Gigasoft.ProEssentials.Pesgo
        Me.tbChartButtons = New System.Windows.Forms.TableLayoutPanel
        Me.btnShowAll = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnClearResults = New System.Windows.Forms.Button
        Me.pnlParamResult = New System.Windows.Forms.SplitContainer
        Me.tbResults = New System.Windows.Forms.TabControl
        Me.contextMenuParams = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuShowHideParams = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowHideInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AVGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CODToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.COVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CLOSEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tbResStats = New System.Windows.Forms.TabPage
        Me.grdStats = New System.Windows.Forms.DataGridView
        Me.ColResultName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColAvg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMin = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRange = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSTD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCOD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCOV = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbResdata = New System.Windows.Forms.TabPage
        Me.grdResults = New System.Windows.Forms.DataGridView
        Me.tbResParams = New System.Windows.Forms.TabPage
        Me.grdResultParams = New System.Windows.Forms.DataGridView
        Me.colParam = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbResGrades = New System.Windows.Forms.TabPage
        Me.grdGrades = New System.Windows.Forms.DataGridView
        Me.colGradingResName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColGradingStat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colGradingResValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colGradingOperator = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colGradingSpec = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TestGradeTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ClsTestParamBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tabCtrlParams.SuspendLayout()
        Me.tbStressSeq.SuspendLayout()
        Me.tbTestDef.SuspendLayout()
        CType(Me.tdbTests, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TestsArEBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbElapsed.SuspendLayout()
        CType(Me.pnlTestParams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTestParams.Panel1.SuspendLayout()
        Me.pnlTestParams.Panel2.SuspendLayout()
        Me.pnlTestParams.SuspendLayout()
        CType(Me.ClsTestResultBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.Panel1.SuspendLayout()
        Me.pnlMain.Panel2.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.pnlInfoPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfoPlot.Panel1.SuspendLayout()
        Me.pnlInfoPlot.Panel2.SuspendLayout()
        Me.pnlInfoPlot.SuspendLayout()
        CType(Me.grdInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbChartButtons.SuspendLayout()
        CType(Me.pnlParamResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlParamResult.Panel1.SuspendLayout()
        Me.pnlParamResult.Panel2.SuspendLayout()
        Me.pnlParamResult.SuspendLayout()
        Me.tbResults.SuspendLayout()
        Me.contextMenuParams.SuspendLayout()
        Me.tbResStats.SuspendLayout()
        CType(Me.grdStats, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbResdata.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbResParams.SuspendLayout()
        CType(Me.grdResultParams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbResGrades.SuspendLayout()
        CType(Me.grdGrades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TestGradeTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClsTestParamBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        ' Mono needs a Font on each grid's DefaultCellStyle; it does not fall back to the grid's Font.
        DataGridViewCellStyle8.Font = Me.tdbTests.Font
        DataGridViewCellStyle10.Font = Me.grdInfo.Font
        DataGridViewCellStyle6.Font = Me.grdStats.Font
        DataGridViewCellStyle14.Font = Me.grdResults.Font
        DataGridViewCellStyle17.Font = Me.grdResultParams.Font
        DataGridViewCellStyle20.Font = Me.grdGrades.Font
        '
        '_lblHeadNum_0
        '
        Me._lblHeadNum_0.BackColor = System.Drawing.SystemColors.Window
        Me._lblHeadNum_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblHeadNum_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblHeadNum_0.Location = New System.Drawing.Point(115, 60)
        Me._lblHeadNum_0.Name = "_lblHeadNum_0"
        Me._lblHeadNum_0.Size = New System.Drawing.Size(97, 19)
        Me._lblHeadNum_0.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me._lblHeadNum_0, "HEAD Number")
        '
        '_lblHeadNum_1
        '
        Me._lblHeadNum_1.BackColor = System.Drawing.SystemColors.Window
        Me._lblHeadNum_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblHeadNum_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblHeadNum_1.Location = New System.Drawing.Point(115, 79)
        Me._lblHeadNum_1.Name = "_lblHeadNum_1"
        Me._lblHeadNum_1.Size = New System.Drawing.Size(189, 19)
        Me._lblHeadNum_1.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me._lblHeadNum_1, "PART ID")
        '
        'tabCtrlParams
        '
        Me.tabCtrlParams.Controls.Add(Me.tbStressSeq)
        Me.tabCtrlParams.Controls.Add(Me.tbTestDef)
        Me.tabCtrlParams.Controls.Add(Me.tbElapsed)
        Me.tabCtrlParams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlParams.Location = New System.Drawing.Point(0, 0)
        Me.tabCtrlParams.Name = "tabCtrlParams"
        Me.tabCtrlParams.SelectedIndex = 0
        Me.tabCtrlParams.Size = New System.Drawing.Size(417, 178)
        Me.tabCtrlParams.TabIndex = 50
        '
        'tbStressSeq
        '
        Me.tbStressSeq.Controls.Add(Me.cmbOption)
        Me.tbStressSeq.Controls.Add(Me.cmdRight)
        Me.tbStressSeq.Controls.Add(Me.lblComment)
        Me.tbStressSeq.Controls.Add(Me.cmdDown)
        Me.tbStressSeq.Controls.Add(Me.lblLoopValue)
        Me.tbStressSeq.Controls.Add(Me.lblParameter)
        Me.tbStressSeq.Controls.Add(Me.cmbParameter)
        Me.tbStressSeq.Controls.Add(Me.lblModule)
        Me.tbStressSeq.Controls.Add(Me.txtValue)
        Me.tbStressSeq.Controls.Add(Me.lblOption)
        Me.tbStressSeq.Controls.Add(Me.txtComment)
        Me.tbStressSeq.Controls.Add(Me.chkEnabled)
        Me.tbStressSeq.Controls.Add(Me.cmdLeft)
        Me.tbStressSeq.Controls.Add(Me.cmdUp)
        Me.tbStressSeq.Controls.Add(Me.cmbModule)
        Me.tbStressSeq.Location = New System.Drawing.Point(4, 22)
        Me.tbStressSeq.Name = "tbStressSeq"
        Me.tbStressSeq.Padding = New System.Windows.Forms.Padding(3)
        Me.tbStressSeq.Size = New System.Drawing.Size(409, 152)
        Me.tbStressSeq.TabIndex = 0
        Me.tbStressSeq.Text = "Stress Sequence"
        Me.tbStressSeq.UseVisualStyleBackColor = True
        '
        'cmbOption
        '
        Me.cmbOption.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOption.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOption.Items.AddRange(New Object() {"Repeat", "Run", "Update", "Sweep", "Discrete"})
        Me.cmbOption.Location = New System.Drawing.Point(154, 6)
        Me.cmbOption.Name = "cmbOption"
        Me.cmbOption.Size = New System.Drawing.Size(83, 21)
        Me.cmbOption.TabIndex = 30
        '
        'cmdRight
        '
        Me.cmdRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRight.Image = My.Resources.arrow_double_right_icon
        Me.cmdRight.Location = New System.Drawing.Point(46, 42)
        Me.cmdRight.Name = "cmdRight"
        Me.cmdRight.Size = New System.Drawing.Size(37, 30)
        Me.cmdRight.TabIndex = 25
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComment.Location = New System.Drawing.Point(99, 97)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(51, 13)
        Me.lblComment.TabIndex = 36
        Me.lblComment.Text = "Comment"
        '
        'cmdDown
        '
        Me.cmdDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDown.Image = My.Resources.arrow_down_icon
        Me.cmdDown.Location = New System.Drawing.Point(24, 75)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(37, 30)
        Me.cmdDown.TabIndex = 21
        '
        'lblLoopValue
        '
        Me.lblLoopValue.AutoSize = True
        Me.lblLoopValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopValue.Location = New System.Drawing.Point(79, 75)
        Me.lblLoopValue.Name = "lblLoopValue"
        Me.lblLoopValue.Size = New System.Drawing.Size(69, 13)
        Me.lblLoopValue.TabIndex = 37
        Me.lblLoopValue.Text = "A; B; C; D; ..."
        Me.lblLoopValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblParameter
        '
        Me.lblParameter.AutoSize = True
        Me.lblParameter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParameter.Location = New System.Drawing.Point(95, 53)
        Me.lblParameter.Name = "lblParameter"
        Me.lblParameter.Size = New System.Drawing.Size(55, 13)
        Me.lblParameter.TabIndex = 38
        Me.lblParameter.Text = "Parameter"
        '
        'cmbParameter
        '
        Me.cmbParameter.BackColor = System.Drawing.SystemColors.Window
        Me.cmbParameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbParameter.Items.AddRange(New Object() {"Repeat", "Run", "Update", "Sweep", "Discrete"})
        Me.cmbParameter.Location = New System.Drawing.Point(154, 50)
        Me.cmbParameter.Name = "cmbParameter"
        Me.cmbParameter.Size = New System.Drawing.Size(125, 21)
        Me.cmbParameter.TabIndex = 29
        '
        'lblModule
        '
        Me.lblModule.AutoSize = True
        Me.lblModule.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModule.Location = New System.Drawing.Point(108, 31)
        Me.lblModule.Name = "lblModule"
        Me.lblModule.Size = New System.Drawing.Size(42, 13)
        Me.lblModule.TabIndex = 39
        Me.lblModule.Text = "Module"
        '
        'txtValue
        '
        Me.txtValue.AcceptsReturn = True
        Me.txtValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue.Location = New System.Drawing.Point(154, 72)
        Me.txtValue.MaxLength = 0
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(243, 20)
        Me.txtValue.TabIndex = 28
        '
        'lblOption
        '
        Me.lblOption.AutoSize = True
        Me.lblOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOption.Location = New System.Drawing.Point(110, 9)
        Me.lblOption.Name = "lblOption"
        Me.lblOption.Size = New System.Drawing.Size(38, 13)
        Me.lblOption.TabIndex = 40
        Me.lblOption.Text = "Option"
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(154, 94)
        Me.txtComment.MaxLength = 0
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(243, 20)
        Me.txtComment.TabIndex = 27
        '
        'chkEnabled
        '
        Me.chkEnabled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkEnabled.Checked = True
        Me.chkEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnabled.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnabled.Location = New System.Drawing.Point(240, 8)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(57, 19)
        Me.chkEnabled.TabIndex = 22
        Me.chkEnabled.Text = "ON"
        '
        'cmdLeft
        '
        Me.cmdLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLeft.Image = My.Resources.arrow_double_left_icon
        Me.cmdLeft.Location = New System.Drawing.Point(3, 42)
        Me.cmdLeft.Name = "cmdLeft"
        Me.cmdLeft.Size = New System.Drawing.Size(37, 30)
        Me.cmdLeft.TabIndex = 26
        '
        'cmdUp
        '
        Me.cmdUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUp.Image = My.Resources.arrow_up_icon
        Me.cmdUp.Location = New System.Drawing.Point(24, 11)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(37, 30)
        Me.cmdUp.TabIndex = 23
        '
        'cmbModule
        '
        Me.cmbModule.BackColor = System.Drawing.SystemColors.Window
        Me.cmbModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModule.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbModule.Location = New System.Drawing.Point(154, 28)
        Me.cmbModule.Name = "cmbModule"
        Me.cmbModule.Size = New System.Drawing.Size(125, 21)
        Me.cmbModule.TabIndex = 24
        '
        'tbTestDef
        '
        Me.tbTestDef.Controls.Add(Me.tdbTests)
        Me.tbTestDef.Location = New System.Drawing.Point(4, 22)
        Me.tbTestDef.Name = "tbTestDef"
        Me.tbTestDef.Padding = New System.Windows.Forms.Padding(3)
        Me.tbTestDef.Size = New System.Drawing.Size(409, 152)
        Me.tbTestDef.TabIndex = 1
        Me.tbTestDef.Text = "Test Definition"
        Me.tbTestDef.UseVisualStyleBackColor = True
        '
        'tdbTests
        '
        Me.tdbTests.AllowUserToResizeRows = False
        Me.tdbTests.AutoGenerateColumns = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tdbTests.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.tdbTests.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTest, Me.colTestResult, Me.colStat, Me.colPlot, Me.colFailCheck, Me.colFailDelta, Me.colFailMin, Me.ColFailMax, Me.colShowPercent})
        Me.tdbTests.DataSource = Me.TestsArEBindingSource
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tdbTests.DefaultCellStyle = DataGridViewCellStyle8
        Me.tdbTests.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tdbTests.Location = New System.Drawing.Point(3, 3)
        Me.tdbTests.Name = "tdbTests"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tdbTests.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.tdbTests.RowHeadersWidth = 25
        Me.tdbTests.Size = New System.Drawing.Size(403, 146)
        Me.tdbTests.TabIndex = 31
        '
        'colTest
        '
        Me.colTest.DataPropertyName = "TestKey"
        Me.colTest.DisplayStyleForCurrentCellOnly = True
        Me.colTest.HeaderText = "Test"
        Me.colTest.Name = "colTest"
        Me.colTest.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTest.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colTestResult
        '
        Me.colTestResult.DataPropertyName = "Result"
        Me.colTestResult.HeaderText = "Result"
        Me.colTestResult.Name = "colTestResult"
        Me.colTestResult.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTestResult.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colStat
        '
        Me.colStat.DataPropertyName = "Stat"
        Me.colStat.DisplayStyleForCurrentCellOnly = True
        Me.colStat.HeaderText = "Stat"
        Me.colStat.Name = "colStat"
        Me.colStat.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStat.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colStat.Width = 55
        '
        'colPlot
        '
        Me.colPlot.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colPlot.DataPropertyName = "Plot"
        Me.colPlot.HeaderText = "Plot"
        Me.colPlot.Name = "colPlot"
        Me.colPlot.Width = 31
        '
        'colFailCheck
        '
        Me.colFailCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colFailCheck.DataPropertyName = "Check"
        Me.colFailCheck.HeaderText = "Check"
        Me.colFailCheck.Name = "colFailCheck"
        Me.colFailCheck.Width = 44
        '
        'colFailDelta
        '
        Me.colFailDelta.DataPropertyName = "Delta"
        Me.colFailDelta.HeaderText = "Delta"
        Me.colFailDelta.Name = "colFailDelta"
        '
        'colFailMin
        '
        Me.colFailMin.DataPropertyName = "Min"
        Me.colFailMin.HeaderText = "Min"
        Me.colFailMin.Name = "colFailMin"
        '
        'ColFailMax
        '
        Me.ColFailMax.DataPropertyName = "max"
        Me.ColFailMax.HeaderText = "Max"
        Me.ColFailMax.Name = "ColFailMax"
        '
        'colShowPercent
        '
        Me.colShowPercent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colShowPercent.DataPropertyName = "ShowPerCent"
        Me.colShowPercent.HeaderText = "Show%"
        Me.colShowPercent.Name = "colShowPercent"
        Me.colShowPercent.Width = 48
        '
        'TestsArEBindingSource
        '
        Me.TestsArEBindingSource.DataSource = GetType(Application.TestsArE)
        '
        'tbElapsed
        '
        Me.tbElapsed.Controls.Add(Me.lblETA)
        Me.tbElapsed.Controls.Add(Me._lblElapsedTime_0)
        Me.tbElapsed.Controls.Add(Me._lblElapsedTime_1)
        Me.tbElapsed.Controls.Add(Me.lblPartID)
        Me.tbElapsed.Controls.Add(Me.lblEstimatedEnd)
        Me.tbElapsed.Controls.Add(Me.lblHead)
        Me.tbElapsed.Controls.Add(Me._lblHeadNum_1)
        Me.tbElapsed.Controls.Add(Me._lblHeadNum_0)
        Me.tbElapsed.Controls.Add(Me.lblNextTest)
        Me.tbElapsed.Controls.Add(Me.lblNextTestIn)
        Me.tbElapsed.Location = New System.Drawing.Point(4, 22)
        Me.tbElapsed.Name = "tbElapsed"
        Me.tbElapsed.Padding = New System.Windows.Forms.Padding(3)
        Me.tbElapsed.Size = New System.Drawing.Size(409, 152)
        Me.tbElapsed.TabIndex = 2
        Me.tbElapsed.Text = "Elapsed Time"
        Me.tbElapsed.UseVisualStyleBackColor = True
        '
        'lblETA
        '
        Me.lblETA.BackColor = System.Drawing.SystemColors.Window
        Me.lblETA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblETA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblETA.Location = New System.Drawing.Point(115, 3)
        Me.lblETA.Name = "lblETA"
        Me.lblETA.Size = New System.Drawing.Size(282, 19)
        Me.lblETA.TabIndex = 45
        Me.lblETA.Text = "Unknown"
        Me.lblETA.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblElapsedTime_0
        '
        Me._lblElapsedTime_0.AutoSize = True
        Me._lblElapsedTime_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblElapsedTime_0.Location = New System.Drawing.Point(6, 24)
        Me._lblElapsedTime_0.Name = "_lblElapsedTime_0"
        Me._lblElapsedTime_0.Size = New System.Drawing.Size(103, 13)
        Me._lblElapsedTime_0.TabIndex = 32
        Me._lblElapsedTime_0.Text = "Elapsed Stress Time"
        '
        '_lblElapsedTime_1
        '
        Me._lblElapsedTime_1.BackColor = System.Drawing.SystemColors.Window
        Me._lblElapsedTime_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblElapsedTime_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblElapsedTime_1.Location = New System.Drawing.Point(115, 22)
        Me._lblElapsedTime_1.Name = "_lblElapsedTime_1"
        Me._lblElapsedTime_1.Size = New System.Drawing.Size(139, 19)
        Me._lblElapsedTime_1.TabIndex = 33
        Me._lblElapsedTime_1.Text = "0"
        Me._lblElapsedTime_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPartID
        '
        Me.lblPartID.AutoSize = True
        Me.lblPartID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPartID.Location = New System.Drawing.Point(69, 80)
        Me.lblPartID.Name = "lblPartID"
        Me.lblPartID.Size = New System.Drawing.Size(40, 13)
        Me.lblPartID.TabIndex = 34
        Me.lblPartID.Text = "Part ID"
        '
        'lblEstimatedEnd
        '
        Me.lblEstimatedEnd.AutoSize = True
        Me.lblEstimatedEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEstimatedEnd.Location = New System.Drawing.Point(6, 5)
        Me.lblEstimatedEnd.Name = "lblEstimatedEnd"
        Me.lblEstimatedEnd.Size = New System.Drawing.Size(103, 13)
        Me.lblEstimatedEnd.TabIndex = 46
        Me.lblEstimatedEnd.Text = "Est Completion Date"
        '
        'lblHead
        '
        Me.lblHead.AutoSize = True
        Me.lblHead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHead.Location = New System.Drawing.Point(76, 62)
        Me.lblHead.Name = "lblHead"
        Me.lblHead.Size = New System.Drawing.Size(33, 13)
        Me.lblHead.TabIndex = 35
        Me.lblHead.Text = "Head"
        '
        'lblNextTest
        '
        Me.lblNextTest.AutoSize = True
        Me.lblNextTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNextTest.Location = New System.Drawing.Point(45, 43)
        Me.lblNextTest.Name = "lblNextTest"
        Me.lblNextTest.Size = New System.Drawing.Size(64, 13)
        Me.lblNextTest.TabIndex = 44
        Me.lblNextTest.Text = "Next Test in"
        '
        'lblNextTestIn
        '
        Me.lblNextTestIn.BackColor = System.Drawing.SystemColors.Window
        Me.lblNextTestIn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNextTestIn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNextTestIn.Location = New System.Drawing.Point(115, 41)
        Me.lblNextTestIn.Name = "lblNextTestIn"
        Me.lblNextTestIn.Size = New System.Drawing.Size(139, 19)
        Me.lblNextTestIn.TabIndex = 43
        Me.lblNextTestIn.Text = "Unknown"
        Me.lblNextTestIn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(347, 3)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(67, 23)
        Me.cmdAdd.TabIndex = 17
        Me.cmdAdd.Text = "Add"
        '
        'cmdRemove
        '
        Me.cmdRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(347, 25)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(67, 23)
        Me.cmdRemove.TabIndex = 16
        Me.cmdRemove.Text = "Remove"
        '
        'txtStartingTime
        '
        Me.txtStartingTime.AcceptsReturn = True
        Me.txtStartingTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStartingTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtStartingTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStartingTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartingTime.Location = New System.Drawing.Point(347, 67)
        Me.txtStartingTime.MaxLength = 0
        Me.txtStartingTime.Name = "txtStartingTime"
        Me.txtStartingTime.Size = New System.Drawing.Size(65, 20)
        Me.txtStartingTime.TabIndex = 14
        Me.txtStartingTime.Text = "0"
        Me.txtStartingTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tv
        '
        Me.tv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tv.HideSelection = False
        Me.tv.ImageIndex = 0
        Me.tv.ImageList = Me.imlIcons
        Me.tv.Indent = 12
        Me.tv.Location = New System.Drawing.Point(3, 3)
        Me.tv.Name = "tv"
        Me.tv.PathSeparator = "."
        Me.tv.SelectedImageIndex = 0
        Me.tv.Size = New System.Drawing.Size(340, 142)
        Me.tv.TabIndex = 50
        '
        'imlIcons
        '
        Me.imlIcons.ImageStream = CType(resources.GetObject("imlIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIcons.TransparentColor = System.Drawing.Color.White
        Me.imlIcons.Images.SetKeyName(0, "")
        Me.imlIcons.Images.SetKeyName(1, "")
        Me.imlIcons.Images.SetKeyName(2, "")
        Me.imlIcons.Images.SetKeyName(3, "")
        Me.imlIcons.Images.SetKeyName(4, "")
        Me.imlIcons.Images.SetKeyName(5, "")
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(349, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Start Time (s)"
        '
        'tmrUpdateETA
        '
        Me.tmrUpdateETA.Interval = 1000
        '
        'SpinButton2
        '
        Me.SpinButton2.Location = New System.Drawing.Point(906, 4072)
        Me.SpinButton2.Name = "SpinButton2"
        Me.SpinButton2.Size = New System.Drawing.Size(43, 19)
        Me.SpinButton2.TabIndex = 49
        '
        'SpinButton1
        '
        Me.SpinButton1.Location = New System.Drawing.Point(906, 4054)
        Me.SpinButton1.Name = "SpinButton1"
        Me.SpinButton1.Size = New System.Drawing.Size(43, 19)
        Me.SpinButton1.TabIndex = 48
        '
        'pnlTestParams
        '
        Me.pnlTestParams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTestParams.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.pnlTestParams.Location = New System.Drawing.Point(0, 0)
        Me.pnlTestParams.Name = "pnlTestParams"
        Me.pnlTestParams.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'pnlTestParams.Panel1
        '
        Me.pnlTestParams.Panel1.Controls.Add(Me.tv)
        Me.pnlTestParams.Panel1.Controls.Add(Me.Label1)
        Me.pnlTestParams.Panel1.Controls.Add(Me.cmdAdd)
        Me.pnlTestParams.Panel1.Controls.Add(Me.txtStartingTime)
        Me.pnlTestParams.Panel1.Controls.Add(Me.cmdRemove)
        '
        'pnlTestParams.Panel2
        '
        Me.pnlTestParams.Panel2.Controls.Add(Me.tabCtrlParams)
        Me.pnlTestParams.Size = New System.Drawing.Size(417, 331)
        Me.pnlTestParams.SplitterDistance = 149
        Me.pnlTestParams.TabIndex = 50
        '
        'ClsTestResultBindingSource
        '
        Me.ClsTestResultBindingSource.DataSource = GetType(Quasi97.ResultNet)
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        '
        'pnlMain.Panel1
        '
        Me.pnlMain.Panel1.Controls.Add(Me.pnlInfoPlot)
        '
        'pnlMain.Panel2
        '
        Me.pnlMain.Panel2.Controls.Add(Me.pnlParamResult)
        Me.pnlMain.Size = New System.Drawing.Size(956, 610)
        Me.pnlMain.SplitterDistance = 533
        Me.pnlMain.TabIndex = 52
        '
        'pnlInfoPlot
        '
        Me.pnlInfoPlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInfoPlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInfoPlot.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.pnlInfoPlot.Location = New System.Drawing.Point(0, 0)
        Me.pnlInfoPlot.Name = "pnlInfoPlot"
        Me.pnlInfoPlot.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'pnlInfoPlot.Panel1
        '
        Me.pnlInfoPlot.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.pnlInfoPlot.Panel1.Controls.Add(Me.grdInfo)
        Me.pnlInfoPlot.Panel1MinSize = 75
        '
        'pnlInfoPlot.Panel2
        '
        Me.pnlInfoPlot.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.pnlInfoPlot.Panel2.Controls.Add(Me.grfdata)
        Me.pnlInfoPlot.Panel2.Controls.Add(Me.tbChartButtons)
        Me.pnlInfoPlot.Size = New System.Drawing.Size(533, 610)
        Me.pnlInfoPlot.SplitterDistance = 75
        Me.pnlInfoPlot.TabIndex = 0
        '
        'grdInfo
        '
        Me.grdInfo.AllowDrop = True
        Me.grdInfo.AllowUserToAddRows = False
        Me.grdInfo.AllowUserToResizeRows = False
        Me.grdInfo.AutoGenerateColumns = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HeadDataGridViewTextBoxColumn, Me.GradeDataGridViewTextBoxColumn, Me.CyclesDataGridViewTextBoxColumn, Me.TestTimeDataGridViewTextBoxColumn, Me.TestNameDataGridViewTextBoxColumn, Me.DatecolDataGridViewTextBoxColumn, Me.TimeColDataGridViewTextBoxColumn, Me.PartIDDataGridViewTextBoxColumn, Me.OperatorIDDataGridViewTextBoxColumn, Me.TesterIDDataGridViewTextBoxColumn, Me.SpecIDDataGridViewTextBoxColumn, Me.LotIDDataGridViewTextBoxColumn, Me.CommentsDataGridViewTextBoxColumn, Me.FailCodeDataGridViewTextBoxColumn, Me.DataReferenceDataGridViewTextBoxColumn, Me.PartRefDataGridViewTextBoxColumn})
        Me.grdInfo.DataSource = Me.ClsTestResultBindingSource
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdInfo.DefaultCellStyle = DataGridViewCellStyle10
        Me.grdInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdInfo.Location = New System.Drawing.Point(0, 0)
        Me.grdInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.grdInfo.Name = "grdInfo"
        Me.grdInfo.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdInfo.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdInfo.RowHeadersWidth = 22
        Me.grdInfo.RowTemplate.Height = 18
        Me.grdInfo.RowTemplate.ReadOnly = True
        Me.grdInfo.Size = New System.Drawing.Size(531, 73)
        Me.grdInfo.TabIndex = 1
        '
        'HeadDataGridViewTextBoxColumn
        '
        Me.HeadDataGridViewTextBoxColumn.DataPropertyName = "Head"
        Me.HeadDataGridViewTextBoxColumn.HeaderText = "Head"
        Me.HeadDataGridViewTextBoxColumn.Name = "HeadDataGridViewTextBoxColumn"
        Me.HeadDataGridViewTextBoxColumn.ReadOnly = True
        Me.HeadDataGridViewTextBoxColumn.Width = 58
        '
        'GradeDataGridViewTextBoxColumn
        '
        Me.GradeDataGridViewTextBoxColumn.DataPropertyName = "Grade"
        Me.GradeDataGridViewTextBoxColumn.HeaderText = "Grade"
        Me.GradeDataGridViewTextBoxColumn.Name = "GradeDataGridViewTextBoxColumn"
        Me.GradeDataGridViewTextBoxColumn.ReadOnly = True
        Me.GradeDataGridViewTextBoxColumn.Width = 61
        '
        'CyclesDataGridViewTextBoxColumn
        '
        Me.CyclesDataGridViewTextBoxColumn.DataPropertyName = "Cycles"
        Me.CyclesDataGridViewTextBoxColumn.HeaderText = "Cycles"
        Me.CyclesDataGridViewTextBoxColumn.Name = "CyclesDataGridViewTextBoxColumn"
        Me.CyclesDataGridViewTextBoxColumn.ReadOnly = True
        Me.CyclesDataGridViewTextBoxColumn.Width = 63
        '
        'TestTimeDataGridViewTextBoxColumn
        '
        Me.TestTimeDataGridViewTextBoxColumn.DataPropertyName = "TestTime"
        Me.TestTimeDataGridViewTextBoxColumn.HeaderText = "TestTime"
        Me.TestTimeDataGridViewTextBoxColumn.Name = "TestTimeDataGridViewTextBoxColumn"
        Me.TestTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.TestTimeDataGridViewTextBoxColumn.Width = 76
        '
        'TestNameDataGridViewTextBoxColumn
        '
        Me.TestNameDataGridViewTextBoxColumn.DataPropertyName = "TestName"
        Me.TestNameDataGridViewTextBoxColumn.HeaderText = "TestName"
        Me.TestNameDataGridViewTextBoxColumn.Name = "TestNameDataGridViewTextBoxColumn"
        Me.TestNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.TestNameDataGridViewTextBoxColumn.Width = 81
        '
        'DatecolDataGridViewTextBoxColumn
        '
        Me.DatecolDataGridViewTextBoxColumn.DataPropertyName = "Datecol"
        Me.DatecolDataGridViewTextBoxColumn.HeaderText = "Datecol"
        Me.DatecolDataGridViewTextBoxColumn.Name = "DatecolDataGridViewTextBoxColumn"
        Me.DatecolDataGridViewTextBoxColumn.ReadOnly = True
        Me.DatecolDataGridViewTextBoxColumn.Width = 69
        '
        'TimeColDataGridViewTextBoxColumn
        '
        Me.TimeColDataGridViewTextBoxColumn.DataPropertyName = "TimeCol"
        Me.TimeColDataGridViewTextBoxColumn.HeaderText = "TimeCol"
        Me.TimeColDataGridViewTextBoxColumn.Name = "TimeColDataGridViewTextBoxColumn"
        Me.TimeColDataGridViewTextBoxColumn.ReadOnly = True
        Me.TimeColDataGridViewTextBoxColumn.Width = 70
        '
        'PartIDDataGridViewTextBoxColumn
        '
        Me.PartIDDataGridViewTextBoxColumn.DataPropertyName = "PartID"
        Me.PartIDDataGridViewTextBoxColumn.HeaderText = "PartID"
        Me.PartIDDataGridViewTextBoxColumn.Name = "PartIDDataGridViewTextBoxColumn"
        Me.PartIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.PartIDDataGridViewTextBoxColumn.Width = 62
        '
        'OperatorIDDataGridViewTextBoxColumn
        '
        Me.OperatorIDDataGridViewTextBoxColumn.DataPropertyName = "OperatorID"
        Me.OperatorIDDataGridViewTextBoxColumn.HeaderText = "OperatorID"
        Me.OperatorIDDataGridViewTextBoxColumn.Name = "OperatorIDDataGridViewTextBoxColumn"
        Me.OperatorIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.OperatorIDDataGridViewTextBoxColumn.Width = 84
        '
        'TesterIDDataGridViewTextBoxColumn
        '
        Me.TesterIDDataGridViewTextBoxColumn.DataPropertyName = "TesterID"
        Me.TesterIDDataGridViewTextBoxColumn.HeaderText = "TesterID"
        Me.TesterIDDataGridViewTextBoxColumn.Name = "TesterIDDataGridViewTextBoxColumn"
        Me.TesterIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.TesterIDDataGridViewTextBoxColumn.Width = 73
        '
        'SpecIDDataGridViewTextBoxColumn
        '
        Me.SpecIDDataGridViewTextBoxColumn.DataPropertyName = "SpecID"
        Me.SpecIDDataGridViewTextBoxColumn.HeaderText = "SpecID"
        Me.SpecIDDataGridViewTextBoxColumn.Name = "SpecIDDataGridViewTextBoxColumn"
        Me.SpecIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.SpecIDDataGridViewTextBoxColumn.Width = 68
        '
        'LotIDDataGridViewTextBoxColumn
        '
        Me.LotIDDataGridViewTextBoxColumn.DataPropertyName = "LotID"
        Me.LotIDDataGridViewTextBoxColumn.HeaderText = "LotID"
        Me.LotIDDataGridViewTextBoxColumn.Name = "LotIDDataGridViewTextBoxColumn"
        Me.LotIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.LotIDDataGridViewTextBoxColumn.Width = 58
        '
        'CommentsDataGridViewTextBoxColumn
        '
        Me.CommentsDataGridViewTextBoxColumn.DataPropertyName = "Comments"
        Me.CommentsDataGridViewTextBoxColumn.HeaderText = "Comments"
        Me.CommentsDataGridViewTextBoxColumn.Name = "CommentsDataGridViewTextBoxColumn"
        Me.CommentsDataGridViewTextBoxColumn.ReadOnly = True
        Me.CommentsDataGridViewTextBoxColumn.Width = 81
        '
        'FailCodeDataGridViewTextBoxColumn
        '
        Me.FailCodeDataGridViewTextBoxColumn.DataPropertyName = "FailCodeHex"
        Me.FailCodeDataGridViewTextBoxColumn.HeaderText = "FailCode"
        Me.FailCodeDataGridViewTextBoxColumn.Name = "FailCodeDataGridViewTextBoxColumn"
        Me.FailCodeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FailCodeDataGridViewTextBoxColumn.Width = 73
        '
        'DataReferenceDataGridViewTextBoxColumn
        '
        Me.DataReferenceDataGridViewTextBoxColumn.DataPropertyName = "DataReference"
        Me.DataReferenceDataGridViewTextBoxColumn.HeaderText = "DataReference"
        Me.DataReferenceDataGridViewTextBoxColumn.Name = "DataReferenceDataGridViewTextBoxColumn"
        Me.DataReferenceDataGridViewTextBoxColumn.ReadOnly = True
        Me.DataReferenceDataGridViewTextBoxColumn.Width = 105
        '
        'PartRefDataGridViewTextBoxColumn
        '
        Me.PartRefDataGridViewTextBoxColumn.DataPropertyName = "PartRef"
        Me.PartRefDataGridViewTextBoxColumn.HeaderText = "PartRef"
        Me.PartRefDataGridViewTextBoxColumn.Name = "PartRefDataGridViewTextBoxColumn"
        Me.PartRefDataGridViewTextBoxColumn.ReadOnly = True
        Me.PartRefDataGridViewTextBoxColumn.Width = 68
        '
        'grfdata
        '
        Me.grfdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grfdata.Location = New System.Drawing.Point(0, 0)
        Me.grfdata.Name = "grfdata"
        Me.grfdata.Size = New System.Drawing.Size(531, 499)
        Me.grfdata.TabIndex = 2
        Me.grfdata.Text = "Pesgo1"
        '
        'tbChartButtons
        '
        Me.tbChartButtons.AutoSize = True
        Me.tbChartButtons.ColumnCount = 3
        Me.tbChartButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tbChartButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tbChartButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tbChartButtons.Controls.Add(Me.btnShowAll, 2, 0)
        Me.tbChartButtons.Controls.Add(Me.btnReset, 1, 0)
        Me.tbChartButtons.Controls.Add(Me.btnClearResults, 0, 0)
        Me.tbChartButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tbChartButtons.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.tbChartButtons.Location = New System.Drawing.Point(0, 499)
        Me.tbChartButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.tbChartButtons.Name = "tbChartButtons"
        Me.tbChartButtons.RowCount = 1
        Me.tbChartButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbChartButtons.Size = New System.Drawing.Size(531, 30)
        Me.tbChartButtons.TabIndex = 1
        '
        'btnShowAll
        '
        Me.btnShowAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnShowAll.Location = New System.Drawing.Point(357, 3)
        Me.btnShowAll.Name = "btnShowAll"
        Me.btnShowAll.Size = New System.Drawing.Size(171, 24)
        Me.btnShowAll.TabIndex = 13
        Me.btnShowAll.Text = "Show All"
        Me.btnShowAll.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnReset.Location = New System.Drawing.Point(180, 3)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(171, 24)
        Me.btnReset.TabIndex = 12
        Me.btnReset.Text = "Reset Plot"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnClearResults
        '
        Me.btnClearResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClearResults.Location = New System.Drawing.Point(3, 3)
        Me.btnClearResults.Name = "btnClearResults"
        Me.btnClearResults.Size = New System.Drawing.Size(171, 24)
        Me.btnClearResults.TabIndex = 10
        Me.btnClearResults.Text = "Clear Results"
        Me.btnClearResults.UseVisualStyleBackColor = True
        '
        'pnlParamResult
        '
        Me.pnlParamResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlParamResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlParamResult.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.pnlParamResult.Location = New System.Drawing.Point(0, 0)
        Me.pnlParamResult.Name = "pnlParamResult"
        Me.pnlParamResult.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'pnlParamResult.Panel1
        '
        Me.pnlParamResult.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.pnlParamResult.Panel1.Controls.Add(Me.pnlTestParams)
        '
        'pnlParamResult.Panel2
        '
        Me.pnlParamResult.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.pnlParamResult.Panel2.Controls.Add(Me.tbResults)
        Me.pnlParamResult.Size = New System.Drawing.Size(419, 610)
        Me.pnlParamResult.SplitterDistance = 333
        Me.pnlParamResult.TabIndex = 0
        '
        'tbResults
        '
        Me.tbResults.ContextMenuStrip = Me.contextMenuParams
        Me.tbResults.Controls.Add(Me.tbResStats)
        Me.tbResults.Controls.Add(Me.tbResdata)
        Me.tbResults.Controls.Add(Me.tbResParams)
        Me.tbResults.Controls.Add(Me.tbResGrades)
        Me.tbResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbResults.Location = New System.Drawing.Point(0, 0)
        Me.tbResults.Name = "tbResults"
        Me.tbResults.Padding = New System.Drawing.Point(0, 0)
        Me.tbResults.SelectedIndex = 0
        Me.tbResults.Size = New System.Drawing.Size(417, 271)
        Me.tbResults.TabIndex = 0
        '
        'contextMenuParams
        '
        Me.contextMenuParams.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowHideParams, Me.ShowHideInfoToolStripMenuItem, Me.StatisticsToolStripMenuItem})
        Me.contextMenuParams.Name = "contextMenuParams"
        Me.contextMenuParams.Size = New System.Drawing.Size(196, 70)
        '
        'mnuShowHideParams
        '
        Me.mnuShowHideParams.Name = "mnuShowHideParams"
        Me.mnuShowHideParams.Size = New System.Drawing.Size(195, 22)
        Me.mnuShowHideParams.Text = "Show/Hide &Parameters"
        '
        'ShowHideInfoToolStripMenuItem
        '
        Me.ShowHideInfoToolStripMenuItem.Name = "ShowHideInfoToolStripMenuItem"
        Me.ShowHideInfoToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ShowHideInfoToolStripMenuItem.Text = "Show/Hide &Info"
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AVGToolStripMenuItem, Me.MaxToolStripMenuItem, Me.MinToolStripMenuItem, Me.RangeToolStripMenuItem, Me.StdToolStripMenuItem, Me.CODToolStripMenuItem, Me.COVToolStripMenuItem, Me.CLOSEToolStripMenuItem})
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.StatisticsToolStripMenuItem.Text = "Statistics"
        '
        'AVGToolStripMenuItem
        '
        Me.AVGToolStripMenuItem.CheckOnClick = True
        Me.AVGToolStripMenuItem.Name = "AVGToolStripMenuItem"
        Me.AVGToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.AVGToolStripMenuItem.Tag = "1"
        Me.AVGToolStripMenuItem.Text = "AVG"
        '
        'MaxToolStripMenuItem
        '
        Me.MaxToolStripMenuItem.CheckOnClick = True
        Me.MaxToolStripMenuItem.Name = "MaxToolStripMenuItem"
        Me.MaxToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.MaxToolStripMenuItem.Tag = "2"
        Me.MaxToolStripMenuItem.Text = "MAX"
        '
        'MinToolStripMenuItem
        '
        Me.MinToolStripMenuItem.CheckOnClick = True
        Me.MinToolStripMenuItem.Name = "MinToolStripMenuItem"
        Me.MinToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.MinToolStripMenuItem.Tag = "3"
        Me.MinToolStripMenuItem.Text = "MIN"
        '
        'RangeToolStripMenuItem
        '
        Me.RangeToolStripMenuItem.CheckOnClick = True
        Me.RangeToolStripMenuItem.Name = "RangeToolStripMenuItem"
        Me.RangeToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.RangeToolStripMenuItem.Tag = "4"
        Me.RangeToolStripMenuItem.Text = "RANGE"
        '
        'StdToolStripMenuItem
        '
        Me.StdToolStripMenuItem.CheckOnClick = True
        Me.StdToolStripMenuItem.Name = "StdToolStripMenuItem"
        Me.StdToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.StdToolStripMenuItem.Tag = "5"
        Me.StdToolStripMenuItem.Text = "STD"
        '
        'CODToolStripMenuItem
        '
        Me.CODToolStripMenuItem.CheckOnClick = True
        Me.CODToolStripMenuItem.Name = "CODToolStripMenuItem"
        Me.CODToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.CODToolStripMenuItem.Tag = "6"
        Me.CODToolStripMenuItem.Text = "COD"
        '
        'COVToolStripMenuItem
        '
        Me.COVToolStripMenuItem.CheckOnClick = True
        Me.COVToolStripMenuItem.Name = "COVToolStripMenuItem"
        Me.COVToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.COVToolStripMenuItem.Tag = "7"
        Me.COVToolStripMenuItem.Text = "COV"
        '
        'CLOSEToolStripMenuItem
        '
        Me.CLOSEToolStripMenuItem.Name = "CLOSEToolStripMenuItem"
        Me.CLOSEToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.CLOSEToolStripMenuItem.Tag = "0"
        Me.CLOSEToolStripMenuItem.Text = "CLOSE"
        '
        'tbResStats
        '
        Me.tbResStats.Controls.Add(Me.grdStats)
        Me.tbResStats.Location = New System.Drawing.Point(4, 22)
        Me.tbResStats.Name = "tbResStats"
        Me.tbResStats.Size = New System.Drawing.Size(409, 245)
        Me.tbResStats.TabIndex = 0
        Me.tbResStats.Text = "Results"
        Me.tbResStats.UseVisualStyleBackColor = True
        '
        'grdStats
        '
        Me.grdStats.AllowUserToAddRows = False
        Me.grdStats.AllowUserToDeleteRows = False
        Me.grdStats.AllowUserToResizeRows = False
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdStats.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdStats.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdStats.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColResultName, Me.ColAvg, Me.colMax, Me.colMin, Me.colRange, Me.colSTD, Me.colCOD, Me.colCOV})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdStats.DefaultCellStyle = DataGridViewCellStyle6
        Me.grdStats.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdStats.Location = New System.Drawing.Point(0, 0)
        Me.grdStats.Margin = New System.Windows.Forms.Padding(0)
        Me.grdStats.Name = "grdStats"
        Me.grdStats.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdStats.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdStats.RowHeadersVisible = False
        Me.grdStats.RowHeadersWidth = 22
        Me.grdStats.RowTemplate.Height = 18
        Me.grdStats.Size = New System.Drawing.Size(409, 245)
        Me.grdStats.TabIndex = 0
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
        Me.ColAvg.Width = 50
        '
        'colMax
        '
        Me.colMax.DataPropertyName = "MAX"
        Me.colMax.HeaderText = "Max"
        Me.colMax.Name = "colMax"
        Me.colMax.ReadOnly = True
        Me.colMax.Width = 50
        '
        'colMin
        '
        Me.colMin.DataPropertyName = "MIN"
        Me.colMin.HeaderText = "Min"
        Me.colMin.Name = "colMin"
        Me.colMin.ReadOnly = True
        Me.colMin.Width = 50
        '
        'colRange
        '
        Me.colRange.DataPropertyName = "RNG"
        Me.colRange.HeaderText = "Range"
        Me.colRange.Name = "colRange"
        Me.colRange.ReadOnly = True
        Me.colRange.Width = 50
        '
        'colSTD
        '
        Me.colSTD.DataPropertyName = "STD"
        Me.colSTD.HeaderText = "STD"
        Me.colSTD.Name = "colSTD"
        Me.colSTD.ReadOnly = True
        Me.colSTD.Width = 50
        '
        'colCOD
        '
        Me.colCOD.DataPropertyName = "COD"
        Me.colCOD.HeaderText = "COD"
        Me.colCOD.Name = "colCOD"
        Me.colCOD.ReadOnly = True
        Me.colCOD.Width = 50
        '
        'colCOV
        '
        Me.colCOV.DataPropertyName = "COV"
        Me.colCOV.HeaderText = "COV"
        Me.colCOV.Name = "colCOV"
        Me.colCOV.ReadOnly = True
        Me.colCOV.Width = 50
        '
        'tbResdata
        '
        Me.tbResdata.Controls.Add(Me.grdResults)
        Me.tbResdata.Location = New System.Drawing.Point(4, 22)
        Me.tbResdata.Name = "tbResdata"
        Me.tbResdata.Size = New System.Drawing.Size(409, 245)
        Me.tbResdata.TabIndex = 1
        Me.tbResdata.Text = "Data"
        Me.tbResdata.UseVisualStyleBackColor = True
        '
        'grdResults
        '
        Me.grdResults.AllowUserToAddRows = False
        Me.grdResults.AllowUserToDeleteRows = False
        Me.grdResults.AllowUserToResizeRows = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdResults.ColumnHeadersHeight = 21
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdResults.DefaultCellStyle = DataGridViewCellStyle14
        Me.grdResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdResults.Location = New System.Drawing.Point(0, 0)
        Me.grdResults.Name = "grdResults"
        Me.grdResults.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.grdResults.RowHeadersVisible = False
        Me.grdResults.RowHeadersWidth = 20
        Me.grdResults.RowTemplate.Height = 18
        Me.grdResults.RowTemplate.ReadOnly = True
        Me.grdResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdResults.Size = New System.Drawing.Size(409, 245)
        Me.grdResults.TabIndex = 2
        '
        'tbResParams
        '
        Me.tbResParams.Controls.Add(Me.grdResultParams)
        Me.tbResParams.Location = New System.Drawing.Point(4, 22)
        Me.tbResParams.Name = "tbResParams"
        Me.tbResParams.Size = New System.Drawing.Size(409, 245)
        Me.tbResParams.TabIndex = 2
        Me.tbResParams.Text = "Parameters"
        Me.tbResParams.UseVisualStyleBackColor = True
        '
        'grdResultParams
        '
        Me.grdResultParams.AllowUserToAddRows = False
        Me.grdResultParams.AllowUserToDeleteRows = False
        Me.grdResultParams.AllowUserToResizeRows = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResultParams.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdResultParams.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdResultParams.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colParam, Me.colValue})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdResultParams.DefaultCellStyle = DataGridViewCellStyle17
        Me.grdResultParams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdResultParams.Location = New System.Drawing.Point(0, 0)
        Me.grdResultParams.Margin = New System.Windows.Forms.Padding(0)
        Me.grdResultParams.Name = "grdResultParams"
        Me.grdResultParams.ReadOnly = True
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResultParams.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.grdResultParams.RowHeadersVisible = False
        Me.grdResultParams.RowHeadersWidth = 20
        Me.grdResultParams.RowTemplate.Height = 18
        Me.grdResultParams.Size = New System.Drawing.Size(409, 245)
        Me.grdResultParams.TabIndex = 1
        '
        'colParam
        '
        Me.colParam.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colParam.DataPropertyName = "Key"
        Me.colParam.FillWeight = 300.0!
        Me.colParam.HeaderText = "Parameter"
        Me.colParam.Name = "colParam"
        Me.colParam.ReadOnly = True
        '
        'colValue
        '
        Me.colValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colValue.DataPropertyName = "Value"
        Me.colValue.HeaderText = "Value"
        Me.colValue.Name = "colValue"
        Me.colValue.ReadOnly = True
        '
        'tbResGrades
        '
        Me.tbResGrades.Controls.Add(Me.grdGrades)
        Me.tbResGrades.Location = New System.Drawing.Point(4, 22)
        Me.tbResGrades.Name = "tbResGrades"
        Me.tbResGrades.Size = New System.Drawing.Size(409, 245)
        Me.tbResGrades.TabIndex = 3
        Me.tbResGrades.Text = "Grades"
        Me.tbResGrades.UseVisualStyleBackColor = True
        '
        'grdGrades
        '
        Me.grdGrades.AllowUserToAddRows = False
        Me.grdGrades.AllowUserToDeleteRows = False
        Me.grdGrades.AllowUserToResizeRows = False
        Me.grdGrades.AutoGenerateColumns = False
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGrades.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.grdGrades.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGrades.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGradingResName, Me.ColGradingStat, Me.colGradingResValue, Me.colGradingOperator, Me.colGradingSpec})
        Me.grdGrades.DataSource = Me.TestGradeTypeBindingSource
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdGrades.DefaultCellStyle = DataGridViewCellStyle20
        Me.grdGrades.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrades.Location = New System.Drawing.Point(0, 0)
        Me.grdGrades.Name = "grdGrades"
        Me.grdGrades.ReadOnly = True
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGrades.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.grdGrades.RowHeadersVisible = False
        Me.grdGrades.RowHeadersWidth = 20
        Me.grdGrades.RowTemplate.Height = 18
        Me.grdGrades.Size = New System.Drawing.Size(409, 245)
        Me.grdGrades.TabIndex = 1
        '
        'colGradingResName
        '
        Me.colGradingResName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colGradingResName.DataPropertyName = "ResName"
        Me.colGradingResName.HeaderText = "Result"
        Me.colGradingResName.Name = "colGradingResName"
        Me.colGradingResName.ReadOnly = True
        '
        'ColGradingStat
        '
        Me.ColGradingStat.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColGradingStat.DataPropertyName = "Stat"
        Me.ColGradingStat.HeaderText = "Stat"
        Me.ColGradingStat.Name = "ColGradingStat"
        Me.ColGradingStat.ReadOnly = True
        Me.ColGradingStat.Width = 51
        '
        'colGradingResValue
        '
        Me.colGradingResValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colGradingResValue.DataPropertyName = "ResValue"
        Me.colGradingResValue.FillWeight = 25.0!
        Me.colGradingResValue.HeaderText = "Value"
        Me.colGradingResValue.MinimumWidth = 25
        Me.colGradingResValue.Name = "colGradingResValue"
        Me.colGradingResValue.ReadOnly = True
        '
        'colGradingOperator
        '
        Me.colGradingOperator.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colGradingOperator.DataPropertyName = "Oper"
        Me.colGradingOperator.FillWeight = 50.0!
        Me.colGradingOperator.HeaderText = "Oper"
        Me.colGradingOperator.Name = "colGradingOperator"
        Me.colGradingOperator.ReadOnly = True
        Me.colGradingOperator.Width = 55
        '
        'colGradingSpec
        '
        Me.colGradingSpec.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colGradingSpec.DataPropertyName = "Value"
        Me.colGradingSpec.FillWeight = 25.0!
        Me.colGradingSpec.HeaderText = "Spec"
        Me.colGradingSpec.MinimumWidth = 25
        Me.colGradingSpec.Name = "colGradingSpec"
        Me.colGradingSpec.ReadOnly = True
        '
        'TestGradeTypeBindingSource
        '
        Me.TestGradeTypeBindingSource.DataSource = GetType(Quasi97.TestGradeType)
        '
        'ClsTestParamBindingSource
        '
        Me.ClsTestParamBindingSource.DataSource = GetType(Quasi97.clsTestParam)
        '
        'ucLifecycle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.SpinButton2)
        Me.Controls.Add(Me.SpinButton1)
        Me.Location = New System.Drawing.Point(73, 92)
        Me.Name = "ucLifecycle"
        Me.Size = New System.Drawing.Size(956, 610)
        Me.tabCtrlParams.ResumeLayout(False)
        Me.tbStressSeq.ResumeLayout(False)
        Me.tbStressSeq.PerformLayout()
        Me.tbTestDef.ResumeLayout(False)
        CType(Me.tdbTests, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TestsArEBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbElapsed.ResumeLayout(False)
        Me.tbElapsed.PerformLayout()
        Me.pnlTestParams.Panel1.ResumeLayout(False)
        Me.pnlTestParams.Panel1.PerformLayout()
        Me.pnlTestParams.Panel2.ResumeLayout(False)
        CType(Me.pnlTestParams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTestParams.ResumeLayout(False)
        CType(Me.ClsTestResultBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.Panel1.ResumeLayout(False)
        Me.pnlMain.Panel2.ResumeLayout(False)
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlInfoPlot.Panel1.ResumeLayout(False)
        Me.pnlInfoPlot.Panel2.ResumeLayout(False)
        Me.pnlInfoPlot.Panel2.PerformLayout()
        CType(Me.pnlInfoPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfoPlot.ResumeLayout(False)
        CType(Me.grdInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbChartButtons.ResumeLayout(False)
        Me.pnlParamResult.Panel1.ResumeLayout(False)
        Me.pnlParamResult.Panel2.ResumeLayout(False)
        CType(Me.pnlParamResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlParamResult.ResumeLayout(False)
        Me.tbResults.ResumeLayout(False)
        Me.contextMenuParams.ResumeLayout(False)
        Me.tbResStats.ResumeLayout(False)
        CType(Me.grdStats, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbResdata.ResumeLayout(False)
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbResParams.ResumeLayout(False)
        CType(Me.grdResultParams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbResGrades.ResumeLayout(False)
        CType(Me.grdGrades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TestGradeTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClsTestParamBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
