<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPretest
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnShowAllCurves As System.Windows.Forms.Button
    Public WithEvents btnResetPlot As System.Windows.Forms.Button
    Public WithEvents btnClearResultsPlot As System.Windows.Forms.Button
    Public WithEvents chkPause As System.Windows.Forms.CheckBox
    Public WithEvents cmdEnableAll As System.Windows.Forms.Button
    Public WithEvents cmdApplyFailOn As System.Windows.Forms.Button
    Public WithEvents cmdRefresh As System.Windows.Forms.Button
    Public WithEvents cmdContinue As System.Windows.Forms.Button
    Public WithEvents grdBar As System.Windows.Forms.DataGridView
    Public WithEvents grdPreStressTests As System.Windows.Forms.DataGridView
    Public WithEvents grdPreStressFailOns As System.Windows.Forms.DataGridView
    Public WithEvents lblHDResults As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdBar = New System.Windows.Forms.DataGridView()
        Me.HeadNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EnabByUserDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TestOutcomeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeadEnabBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblHDResults = New System.Windows.Forms.Label()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.cmdEnableAll = New System.Windows.Forms.Button()
        Me.cmdApplyFailOn = New System.Windows.Forms.Button()
        Me.chkPause = New System.Windows.Forms.CheckBox()
        Me.grdPreStressTests = New System.Windows.Forms.DataGridView()
        Me.colTest = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colEnable = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PreTestTeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.grdPreStressFailOns = New System.Windows.Forms.DataGridView()
        Me.colTestFailon = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colResultFailon = New Quasi97.clsDGVSuggestColumn()
        Me.colStat = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.PEnableDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PMinDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PmaxDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PreTestFEBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tabCTRLTestParams = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClearResults = New System.Windows.Forms.Button()
        Me.grfdata = New Gigasoft.ProEssentials.Pesgo()
        Me.splParamResult = New System.Windows.Forms.SplitContainer()
        Me.tbResults = New System.Windows.Forms.TabControl()
        Me.tbResStats = New System.Windows.Forms.TabPage()
        Me.grdStats = New System.Windows.Forms.DataGridView()
        Me.ColResultName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAvg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSTD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCOD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCOV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbResGrades = New System.Windows.Forms.TabPage()
        Me.grdGrades = New System.Windows.Forms.DataGridView()
        Me.colGradingResName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGradingStat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGradingResValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGradingOperator = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGradingSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TestGradeTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnReset = New System.Windows.Forms.Button()
        CType(Me.grdBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadEnabBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPreStressTests, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreTestTeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPreStressFailOns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreTestFEBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCTRLTestParams.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.splParamResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splParamResult.Panel1.SuspendLayout()
        Me.splParamResult.Panel2.SuspendLayout()
        Me.splParamResult.SuspendLayout()
        Me.tbResults.SuspendLayout()
        Me.tbResStats.SuspendLayout()
        CType(Me.grdStats, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbResGrades.SuspendLayout()
        CType(Me.grdGrades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TestGradeTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdBar
        '
        Me.grdBar.AllowUserToAddRows = False
        Me.grdBar.AllowUserToDeleteRows = False
        Me.grdBar.AllowUserToResizeRows = False
        Me.grdBar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdBar.AutoGenerateColumns = False
        Me.grdBar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HeadNameDataGridViewTextBoxColumn, Me.EnabByUserDataGridViewCheckBoxColumn, Me.TestOutcomeDataGridViewTextBoxColumn})
        Me.grdBar.DataSource = Me.HeadEnabBindingSource
        Me.grdBar.Location = New System.Drawing.Point(145, 2)
        Me.grdBar.Name = "grdBar"
        Me.grdBar.RowHeadersVisible = False
        Me.grdBar.RowHeadersWidth = 25
        Me.grdBar.Size = New System.Drawing.Size(203, 266)
        Me.grdBar.TabIndex = 14
        '
        'HeadNameDataGridViewTextBoxColumn
        '
        Me.HeadNameDataGridViewTextBoxColumn.DataPropertyName = "HeadName"
        Me.HeadNameDataGridViewTextBoxColumn.HeaderText = "Head ID"
        Me.HeadNameDataGridViewTextBoxColumn.Name = "HeadNameDataGridViewTextBoxColumn"
        Me.HeadNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.HeadNameDataGridViewTextBoxColumn.Width = 55
        '
        'EnabByUserDataGridViewCheckBoxColumn
        '
        Me.EnabByUserDataGridViewCheckBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.EnabByUserDataGridViewCheckBoxColumn.DataPropertyName = "EnabByUser"
        Me.EnabByUserDataGridViewCheckBoxColumn.HeaderText = "ON"
        Me.EnabByUserDataGridViewCheckBoxColumn.Name = "EnabByUserDataGridViewCheckBoxColumn"
        Me.EnabByUserDataGridViewCheckBoxColumn.Width = 29
        '
        'TestOutcomeDataGridViewTextBoxColumn
        '
        Me.TestOutcomeDataGridViewTextBoxColumn.DataPropertyName = "TestOutcome"
        Me.TestOutcomeDataGridViewTextBoxColumn.HeaderText = "Grade"
        Me.TestOutcomeDataGridViewTextBoxColumn.Name = "TestOutcomeDataGridViewTextBoxColumn"
        Me.TestOutcomeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'HeadEnabBindingSource
        '
        Me.HeadEnabBindingSource.DataSource = GetType(Mux6xBarG3.clsPreTest.HeadEnab)
        '
        'lblHDResults
        '
        Me.lblHDResults.BackColor = System.Drawing.SystemColors.Window
        Me.lblHDResults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHDResults.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHDResults.Location = New System.Drawing.Point(17, 23)
        Me.lblHDResults.Name = "lblHDResults"
        Me.lblHDResults.Size = New System.Drawing.Size(108, 19)
        Me.lblHDResults.TabIndex = 23
        '
        'cmdContinue
        '
        Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContinue.Location = New System.Drawing.Point(11, 165)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.Size = New System.Drawing.Size(120, 43)
        Me.cmdContinue.TabIndex = 19
        Me.cmdContinue.Text = "Submit && Continue"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefresh.Location = New System.Drawing.Point(17, 45)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(108, 23)
        Me.cmdRefresh.TabIndex = 20
        Me.cmdRefresh.Text = "Refresh"
        '
        'cmdEnableAll
        '
        Me.cmdEnableAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEnableAll.Location = New System.Drawing.Point(17, 107)
        Me.cmdEnableAll.Name = "cmdEnableAll"
        Me.cmdEnableAll.Size = New System.Drawing.Size(108, 31)
        Me.cmdEnableAll.TabIndex = 21
        Me.cmdEnableAll.Text = "Enable All"
        '
        'cmdApplyFailOn
        '
        Me.cmdApplyFailOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApplyFailOn.Location = New System.Drawing.Point(17, 75)
        Me.cmdApplyFailOn.Name = "cmdApplyFailOn"
        Me.cmdApplyFailOn.Size = New System.Drawing.Size(108, 31)
        Me.cmdApplyFailOn.TabIndex = 22
        Me.cmdApplyFailOn.Text = "Apply Fail-On"
        '
        'chkPause
        '
        Me.chkPause.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPause.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPause.Location = New System.Drawing.Point(220, 3)
        Me.chkPause.Name = "chkPause"
        Me.chkPause.Size = New System.Drawing.Size(125, 17)
        Me.chkPause.TabIndex = 24
        Me.chkPause.Text = "Pause In Lifecycle"
        '
        'grdPreStressTests
        '
        Me.grdPreStressTests.AllowUserToResizeRows = False
        Me.grdPreStressTests.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPreStressTests.AutoGenerateColumns = False
        Me.grdPreStressTests.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTest, Me.colEnable})
        Me.grdPreStressTests.DataSource = Me.PreTestTeBindingSource
        Me.grdPreStressTests.Location = New System.Drawing.Point(3, 3)
        Me.grdPreStressTests.Name = "grdPreStressTests"
        Me.grdPreStressTests.RowHeadersWidth = 25
        Me.grdPreStressTests.Size = New System.Drawing.Size(211, 142)
        Me.grdPreStressTests.TabIndex = 17
        '
        'colTest
        '
        Me.colTest.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTest.DataPropertyName = "pTestkey"
        Me.colTest.DisplayStyleForCurrentCellOnly = True
        Me.colTest.HeaderText = "Test"
        Me.colTest.Name = "colTest"
        Me.colTest.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTest.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colEnable
        '
        Me.colEnable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colEnable.DataPropertyName = "pEnable"
        Me.colEnable.HeaderText = "Enable"
        Me.colEnable.Name = "colEnable"
        Me.colEnable.Width = 46
        '
        'PreTestTeBindingSource
        '
        Me.PreTestTeBindingSource.DataSource = GetType(Mux6xBarG3.clsPreTest.PreTestTe)
        '
        'grdPreStressFailOns
        '
        Me.grdPreStressFailOns.AllowUserToResizeRows = False
        Me.grdPreStressFailOns.AutoGenerateColumns = False
        Me.grdPreStressFailOns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTestFailon, Me.colResultFailon, Me.colStat, Me.PEnableDataGridViewCheckBoxColumn, Me.PMinDataGridViewTextBoxColumn, Me.PmaxDataGridViewTextBoxColumn})
        Me.grdPreStressFailOns.DataSource = Me.PreTestFEBindingSource
        Me.grdPreStressFailOns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdPreStressFailOns.Location = New System.Drawing.Point(0, 0)
        Me.grdPreStressFailOns.Name = "grdPreStressFailOns"
        Me.grdPreStressFailOns.RowHeadersWidth = 25
        Me.grdPreStressFailOns.Size = New System.Drawing.Size(348, 113)
        Me.grdPreStressFailOns.TabIndex = 18
        '
        'colTestFailon
        '
        Me.colTestFailon.DataPropertyName = "pTestkey"
        Me.colTestFailon.DisplayStyleForCurrentCellOnly = True
        Me.colTestFailon.HeaderText = "Test"
        Me.colTestFailon.Name = "colTestFailon"
        Me.colTestFailon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTestFailon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colResultFailon
        '
        Me.colResultFailon.DataPropertyName = "pResult"
        Me.colResultFailon.HeaderText = "Result"
        Me.colResultFailon.Name = "colResultFailon"
        Me.colResultFailon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colResultFailon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colStat
        '
        Me.colStat.DataPropertyName = "pStat"
        Me.colStat.DisplayStyleForCurrentCellOnly = True
        Me.colStat.HeaderText = "Stat"
        Me.colStat.Name = "colStat"
        Me.colStat.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStat.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colStat.Width = 50
        '
        'PEnableDataGridViewCheckBoxColumn
        '
        Me.PEnableDataGridViewCheckBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.PEnableDataGridViewCheckBoxColumn.DataPropertyName = "pEnable"
        Me.PEnableDataGridViewCheckBoxColumn.HeaderText = "Grade"
        Me.PEnableDataGridViewCheckBoxColumn.Name = "PEnableDataGridViewCheckBoxColumn"
        Me.PEnableDataGridViewCheckBoxColumn.Width = 42
        '
        'PMinDataGridViewTextBoxColumn
        '
        Me.PMinDataGridViewTextBoxColumn.DataPropertyName = "pMin"
        Me.PMinDataGridViewTextBoxColumn.HeaderText = "Min"
        Me.PMinDataGridViewTextBoxColumn.Name = "PMinDataGridViewTextBoxColumn"
        '
        'PmaxDataGridViewTextBoxColumn
        '
        Me.PmaxDataGridViewTextBoxColumn.DataPropertyName = "pmax"
        Me.PmaxDataGridViewTextBoxColumn.HeaderText = "Max"
        Me.PmaxDataGridViewTextBoxColumn.Name = "PmaxDataGridViewTextBoxColumn"
        '
        'PreTestFEBindingSource
        '
        Me.PreTestFEBindingSource.DataSource = GetType(Mux6xBarG3.clsPreTest.PreTestFE)
        '
        'tabCTRLTestParams
        '
        Me.tabCTRLTestParams.Controls.Add(Me.TabPage1)
        Me.tabCTRLTestParams.Controls.Add(Me.TabPage2)
        Me.tabCTRLTestParams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCTRLTestParams.Location = New System.Drawing.Point(0, 0)
        Me.tabCTRLTestParams.Name = "tabCTRLTestParams"
        Me.tabCTRLTestParams.SelectedIndex = 0
        Me.tabCTRLTestParams.Size = New System.Drawing.Size(362, 297)
        Me.tabCTRLTestParams.TabIndex = 27
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(354, 271)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Setup"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkPause)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grdPreStressTests)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grdPreStressFailOns)
        Me.SplitContainer1.Size = New System.Drawing.Size(348, 265)
        Me.SplitContainer1.SplitterDistance = 148
        Me.SplitContainer1.TabIndex = 28
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grdBar)
        Me.TabPage2.Controls.Add(Me.lblHDResults)
        Me.TabPage2.Controls.Add(Me.cmdApplyFailOn)
        Me.TabPage2.Controls.Add(Me.cmdContinue)
        Me.TabPage2.Controls.Add(Me.cmdEnableAll)
        Me.TabPage2.Controls.Add(Me.cmdRefresh)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(354, 271)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Run-Time"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'splMain
        '
        Me.splMain.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.splMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splMain.Location = New System.Drawing.Point(0, 0)
        Me.splMain.Name = "splMain"
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.splMain.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.splParamResult)
        Me.splMain.Size = New System.Drawing.Size(970, 582)
        Me.splMain.SplitterDistance = 602
        Me.splMain.TabIndex = 28
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnReset, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClearResults, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grfdata, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(600, 580)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnClearResults
        '
        Me.btnClearResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClearResults.Location = New System.Drawing.Point(3, 553)
        Me.btnClearResults.Name = "btnClearResults"
        Me.btnClearResults.Size = New System.Drawing.Size(193, 24)
        Me.btnClearResults.TabIndex = 11
        Me.btnClearResults.Text = "Clear Results"
        Me.btnClearResults.UseVisualStyleBackColor = True
        '
        'grfdata
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.grfdata, 3)
        Me.grfdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grfdata.Location = New System.Drawing.Point(3, 3)
        Me.grfdata.Name = "grfdata"
        Me.grfdata.Size = New System.Drawing.Size(594, 544)
        Me.grfdata.TabIndex = 3
        Me.grfdata.Text = "Pesgo1"
        '
        'splParamResult
        '
        Me.splParamResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.splParamResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splParamResult.Location = New System.Drawing.Point(0, 0)
        Me.splParamResult.Name = "splParamResult"
        Me.splParamResult.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splParamResult.Panel1
        '
        Me.splParamResult.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.splParamResult.Panel1.Controls.Add(Me.tabCTRLTestParams)
        '
        'splParamResult.Panel2
        '
        Me.splParamResult.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.splParamResult.Panel2.Controls.Add(Me.tbResults)
        Me.splParamResult.Size = New System.Drawing.Size(364, 582)
        Me.splParamResult.SplitterDistance = 299
        Me.splParamResult.TabIndex = 0
        '
        'tbResults
        '
        Me.tbResults.Controls.Add(Me.tbResStats)
        Me.tbResults.Controls.Add(Me.tbResGrades)
        Me.tbResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbResults.Location = New System.Drawing.Point(0, 0)
        Me.tbResults.Name = "tbResults"
        Me.tbResults.Padding = New System.Drawing.Point(0, 0)
        Me.tbResults.SelectedIndex = 0
        Me.tbResults.Size = New System.Drawing.Size(362, 277)
        Me.tbResults.TabIndex = 1
        '
        'tbResStats
        '
        Me.tbResStats.Controls.Add(Me.grdStats)
        Me.tbResStats.Location = New System.Drawing.Point(4, 22)
        Me.tbResStats.Name = "tbResStats"
        Me.tbResStats.Size = New System.Drawing.Size(354, 251)
        Me.tbResStats.TabIndex = 0
        Me.tbResStats.Text = "Results"
        Me.tbResStats.UseVisualStyleBackColor = True
        '
        'grdStats
        '
        Me.grdStats.AllowUserToAddRows = False
        Me.grdStats.AllowUserToDeleteRows = False
        Me.grdStats.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdStats.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdStats.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdStats.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColResultName, Me.ColAvg, Me.colMax, Me.colMin, Me.colRange, Me.colSTD, Me.colCOD, Me.colCOV})
        Me.grdStats.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdStats.Location = New System.Drawing.Point(0, 0)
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
        Me.grdStats.Size = New System.Drawing.Size(354, 251)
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
        'tbResGrades
        '
        Me.tbResGrades.Controls.Add(Me.grdGrades)
        Me.tbResGrades.Location = New System.Drawing.Point(4, 22)
        Me.tbResGrades.Name = "tbResGrades"
        Me.tbResGrades.Size = New System.Drawing.Size(354, 251)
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGrades.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdGrades.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGrades.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGradingResName, Me.ColGradingStat, Me.colGradingResValue, Me.colGradingOperator, Me.colGradingSpec})
        Me.grdGrades.DataSource = Me.TestGradeTypeBindingSource
        Me.grdGrades.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrades.Location = New System.Drawing.Point(0, 0)
        Me.grdGrades.Name = "grdGrades"
        Me.grdGrades.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGrades.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdGrades.RowHeadersVisible = False
        Me.grdGrades.RowHeadersWidth = 20
        Me.grdGrades.RowTemplate.Height = 18
        Me.grdGrades.Size = New System.Drawing.Size(354, 251)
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
        'btnReset
        '
        Me.btnReset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnReset.Location = New System.Drawing.Point(202, 553)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(194, 24)
        Me.btnReset.TabIndex = 13
        Me.btnReset.Text = "Reset Plot"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'ucPretest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splMain)
        Me.Location = New System.Drawing.Point(6, 147)
        Me.Name = "ucPretest"
        Me.Size = New System.Drawing.Size(970, 582)
        CType(Me.grdBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadEnabBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPreStressTests, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreTestTeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPreStressFailOns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreTestFEBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCTRLTestParams.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.splParamResult.Panel1.ResumeLayout(False)
        Me.splParamResult.Panel2.ResumeLayout(False)
        CType(Me.splParamResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splParamResult.ResumeLayout(False)
        Me.tbResults.ResumeLayout(False)
        Me.tbResStats.ResumeLayout(False)
        CType(Me.grdStats, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbResGrades.ResumeLayout(False)
        CType(Me.grdGrades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TestGradeTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabCTRLTestParams As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents splParamResult As System.Windows.Forms.SplitContainer
    Protected WithEvents grfdata As Gigasoft.ProEssentials.Pesgo
    Protected WithEvents btnClearResults As System.Windows.Forms.Button
    Public WithEvents tbResults As System.Windows.Forms.TabControl
    Friend WithEvents tbResStats As System.Windows.Forms.TabPage
    Protected WithEvents grdStats As System.Windows.Forms.DataGridView
    Friend WithEvents ColResultName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAvg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRange As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSTD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCOD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCOV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbResGrades As System.Windows.Forms.TabPage
    Friend WithEvents grdGrades As System.Windows.Forms.DataGridView
    Friend WithEvents colGradingResName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGradingStat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGradingResValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGradingOperator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGradingSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TestGradeTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colTest As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colEnable As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PreTestTeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PreTestFEBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colTestFailon As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colResultFailon As Quasi97.clsDGVSuggestColumn
    Friend WithEvents colStat As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents PEnableDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PMinDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PmaxDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeadEnabBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents HeadNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EnabByUserDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TestOutcomeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Protected WithEvents btnReset As System.Windows.Forms.Button

End Class
