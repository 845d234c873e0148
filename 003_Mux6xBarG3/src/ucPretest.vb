' A WinForms user control that drives a pretest owned by a clsPreTest. The Setup tab edits the
' fail-on and test lists; the Run-Time tab shows a per-head enable grid, the statistics and grades
' of one head, and a ProEssentials scatter chart. RunTimeInit must set OwnerTest before Load runs,
' because Load does nothing without it. After that, the OwnerTest events (StartingTest,
' NewInfoAvailable, ResultsCleared, DoneWithTheForm) are marshalled onto the UI thread and switch
' tabs, rebind grids and replot. The selected row of grdStats picks the result index that both
' plotting methods use, and OwnerTest.HeadEnableArray holds the head choices shared by the grid,
' the chart and the stored options.
Imports Gigasoft.ProEssentials.Enums
Imports Gigasoft.ProEssentials.Api
Imports Gigasoft.ProEssentials
Imports Q97Shared
Imports Quasi97

Public Class ucPretest
    Implements iQSTUserControl


#Region "Private Member Variable"
    ''' <summary>
    ''' Passed to every ExceptionHandler call so that errors are tagged with this module.
    ''' </summary>
    Private Const ErrModID As String = "ucPretest"

    '0=failons
    '1=tests
    Dim EnhGrid(1) As clsGridCopyPaste
#End Region

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to its events; setting it to Nothing
    ''' in the Disposed handler detaches them.
    ''' </summary>
    Public WithEvents OwnerTest As clsPreTest

    Public Sub New()
        InitializeComponent()
        DoubleBufferedDGV(grdBar, True)
        DoubleBufferedDGV(grdGrades, True)
    End Sub

    Public Property Activate As System.Windows.Forms.MethodInvoker Implements iQSTUserControl.Activate

    ''' <summary>
    ''' When called off the UI thread, re-enters itself through Invoke so the chart is only touched
    ''' on its own thread; the millimetre sizes are multiplied by 100 before export, so 80 x 60
    ''' becomes 8000 x 6000.
    ''' </summary>
    Public Function GetChart(SizeXmm As Integer, SizeYmm As Integer) As System.Drawing.Image Implements iQSTUserControl.GetChart
        If Me.InvokeRequired Then
            Return Me.Invoke(New iQSTUserControl.dGetChart(AddressOf GetChart), {SizeXmm, SizeYmm})
        Else
            System.Windows.Forms.Application.DoEvents() 'so that legend is redrawn
            Dim ms As IO.MemoryStream = grfdata.PeFunction.Image.EmfToStream(100 * SizeXmm, 100 * SizeYmm, EmfType.MicrosoftEnhancedMetafile, EmfDC.Display, True)
            Dim im As Drawing.Image = System.Drawing.Image.FromStream(ms)
            ms.Close()
            Return (im)
        End If
    End Function

    ''' <summary>
    ''' Both labels return the same TestIDandSetup text.
    ''' </summary>
    Public ReadOnly Property LongLabel As String Implements Quasi97.iQSTUserControl.LongLabel
        Get
            Return OwnerTest.TestIDandSetup

        End Get
    End Property
    Public ReadOnly Property ShortLabel As String Implements Quasi97.iQSTUserControl.ShortLabel
        Get
            Return OwnerTest.TestIDandSetup
        End Get
    End Property
    Public ReadOnly Property MenuPTR As System.Windows.Forms.UserControl Implements Quasi97.iQSTUserControl.MenuPTR
        Get
            Return Me
        End Get
    End Property

    Property OwnerTestKey As String Implements Quasi97.iQSTUserControl.OwnerTestKey

    Sub PickResult(rsidx As Short) Implements Quasi97.iQSTUserControl.PickResult
        'nothing for now
    End Sub

    ''' <summary>
    ''' Must run before the control loads, since the Load handler exits early when OwnerTest is
    ''' Nothing.
    ''' </summary>
    Public Sub RunTimeInit(ByRef lOwnerTest As Quasi97.clsQSTTestNET) Implements Quasi97.iQSTUserControl.RunTimeInit
        Me.OwnerTestKey = lOwnerTest.Key
        OwnerTest = lOwnerTest
    End Sub

    ''' <summary>
    ''' The IsDisposed check comes first because Invoke on a disposed control would throw; when a
    ''' saved test key exists, the current test parameters are restored to that test, and Dispose
    ''' then fires the Disposed handler, which stores parameters.
    ''' </summary>
    Private Sub DoneWithForm() Handles OwnerTest.DoneWithTheForm
        If Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf DoneWithForm))
            Return
        End If
        If OwnerTest.SavedCurTestKey <> "" Then
            qst.CurTestParameters = qst.QuasiParameters.TestListLegacy(OwnerTest.SavedCurTestKey).TestPtr
        End If
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Moves to the Run-Time tab and passes mask 2, which enables only that tab and locks Setup
    ''' while the test runs.
    ''' </summary>
    Private Sub StartingTest() Handles OwnerTest.StartingTest
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf StartingTest))
            Return
        End If
        tabCTRLTestParams.SelectedIndex = 1
        EnableTab(2)
    End Sub
    ReadOnly Property ResultsAvailable() As Boolean
        Get
            Return _ResultsAvailable
        End Get
    End Property
    Private _ResultsAvailable As Boolean
    ''' <summary>
    ''' Writes straight through to the owner; Load sets the checkbox from PauseOption only after
    ''' RestoreParameters has run.
    ''' </summary>
    Private Sub chkPause_checkedchanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPause.CheckedChanged
        OwnerTest.PauseOption = chkPause.Checked
    End Sub
    ''' <summary>
    ''' Copies each head's fail-on verdict into its user choice, then ResetBindings(False) refreshes
    ''' grdBar values without a schema change and the chart is rebuilt to match.
    ''' </summary>
    Private Sub cmdApplyFailOn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApplyFailOn.Click

        Try

            For i As Short = 0 To OwnerTest.HeadEnableArray.Count - 1
                OwnerTest.HeadEnableArray(i).EnabByUser = OwnerTest.HeadEnableArray(i).EnabledByFailOn
            Next

            HeadEnabBindingSource.ResetBindings(False)
            PlotResults()


        Catch ex As Exception
            ExceptionHandler("cmdApplyFailOn_Click", ex, ErrModID)

        End Try

    End Sub
    ''' <summary>
    ''' Hands control back to Setup with mask 1 and writes each head's user choice into the HDEnab
    ''' column of hdSelect, using the array index as the head number, then persists the options.
    ''' </summary>
    Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
        OwnerTest.HeadSelectionOccured = True
        tabCTRLTestParams.SelectedIndex = 0
        EnableTab(1)

        For i As Short = 0 To OwnerTest.HeadEnableArray.Count - 1
            qst.OptionsParameters.hdSelect.Value(i, HDSEnum.HDEnab) = OwnerTest.HeadEnableArray(i).EnabByUser
        Next

        qst.OptionsParameters.StoreParameters()

    End Sub
    ''' <summary>
    ''' Restores each head to its state before the test, not to enabled, so heads that were off
    ''' before the test stay off.
    ''' </summary>
    Private Sub cmdEnableAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnableAll.Click

        Try

            For i As Short = 0 To OwnerTest.HeadEnableArray.Count - 1
                OwnerTest.HeadEnableArray(i).EnabByUser = OwnerTest.HeadEnableArray(i).EnabledBeforeTest
            Next

            HeadEnabBindingSource.ResetBindings(False)
            PlotResults()


        Catch ex As Exception
            ExceptionHandler("cmdEnableAll", ex, ErrModID)

        End Try

    End Sub
    ''' <summary>
    ''' The grdBar row index is taken as the absolute head number, so row 3 shows "HD 3"; rows whose
    ''' HeadName is empty are ignored.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefresh.Click

        Try

            If grdBar.CurrentCell Is Nothing Then Exit Sub

            Dim AbsHDNum As Integer = grdBar.CurrentCell.RowIndex

            If OwnerTest.HeadEnableArray(AbsHDNum).HeadName = "" Then Exit Sub

            lblHDResults.Text = "HD " & AbsHDNum

            RefreshGRDStat()
            PlotResults()
        Catch ex As Exception
            ExceptionHandler("cmdRefresh_Click", ex, ErrModID)

        End Try

    End Sub
    Private Sub myActivate()

    End Sub

    ''' <summary>
    ''' ByRef Optional with -1 as the default meaning "use the current grdBar row"; a missing
    ''' current cell then throws and is caught below.
    ''' </summary>
    Private Sub RefreshGRDStat(Optional ByRef AbsHdNum As Integer = -1)
        Try
            If AbsHdNum = -1 Then
                AbsHdNum = grdBar.CurrentCell.RowIndex
            End If

            ' Heads not enabled before the test are skipped, so the previous head's statistics
            ' stay on screen.
            If OwnerTest.HeadEnableArray(AbsHdNum).EnabledBeforeTest = False Then Exit Sub

            If AbsHdNum > -1 Then

                ' ColRSLTCrossRef maps a head number to its slot in colResults; the same slot
                ' feeds the statistics grid and the grades binding.
                grdStats.DataSource = OwnerTest.colResults(OwnerTest.ColRSLTCrossRef(AbsHdNum)).Results
                TestGradeTypeBindingSource.DataSource = OwnerTest.colResults(OwnerTest.ColRSLTCrossRef(AbsHdNum)).Grades
                DGVRebind(grdGrades)


            End If
        Catch ex As Exception
            ExceptionHandler("RefreshGrdStat", ex, ErrModID)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds both chart subsets from scratch for the statistic in the selected grdStats row.
    ''' Each head i goes to x = i+1; its value goes to subset 0 when enabled and to subset 1
    ''' otherwise, with 0 in the other subset. Example: with 3 heads and head 1 disabled, pdX =
    ''' {1,2,3}, pdY1 = {r0,0,r2} and pdY2 = {0,r1,0}.
    ''' </summary>
    Sub PlotResults()

        Try


            Dim dd As Short = OwnerTest.HeadEnableArray.Count
            Dim pdX(dd - 1) As Single
            Dim pdY1(dd - 1) As Single
            Dim pdY2(dd - 1) As Single

            Dim i As Short
            Dim j As Short

            ' With no selected statistic, j stays 0 and row 0 is selected; if grdStats has no
            ' rows, this throws and the catch handles it.
            If grdStats.CurrentCell IsNot Nothing Then
                j = grdStats.CurrentCell.RowIndex
            Else
                grdStats.CurrentCell = grdStats.Rows(0).Cells(0)
            End If

            With OwnerTest

                For i = 0 To dd - 1

                    pdX(i) = i + 1
                    If .HeadEnabled(i) Then
                        pdY1(i) = .GetSingleResult(i, j)
                        pdY2(i) = 0
                    Else
                        pdY1(i) = 0
                        pdY2(i) = .GetSingleResult(i, j)
                    End If
                Next
            End With


            With grfdata
                .PeString.MainTitle = OwnerTest.TestID & "." & OwnerTest.UserName
                ' The subtitle is column 0 of row j in the first result set, which assumes every
                ' head's table lists statistics in the same row order.
                .PeString.SubTitle = OwnerTest.colResults(0).Results.Rows(j).Item(0)
                .PeData.SubsetByPoint = True
                .PeData.ScaleForXData = 0
                .PeData.ScaleForYData = 0
                .PePlot.Method = SGraphPlottingMethod.SinglePointUnconnected
                .PeUserInterface.HotSpot.Data = True


                .PeColor.SubsetColors(0) = Color.Blue
                .PeColor.SubsetColors(1) = Color.Red
                .PePlot.SubsetLineTypes(0) = Enums.LineType.ThinSolid
                .PePlot.SubsetLineTypes(1) = Enums.LineType.ThinSolid
                .PeString.SubsetLabels(0) = "Enabled Heads"
                .PeString.SubsetLabels(1) = "Disabled Heads"
                .PeLegend.SubsetsToLegend(0) = 0
                .PeLegend.SubsetsToLegend(1) = 1
                .PeData.RandomSubsetsToGraph(-1) = 0
                ' tell it that this information is available (this is set to 0 by the RESET
                ' command. Change this value to indicate the number of displayable subsets present
                .PeData.Subsets = 2

                ' The point count is only ever raised here, never reduced.
                If .PeData.Points < pdX.Length Then
                    .PeData.Points = pdX.Length
                End If
                ' Each array block is written at offset 0 for subset 0 and at offset pdX.Length
                ' for subset 1, so both subsets share the same x positions and each y block lines
                ' up with its subset.
                PEvsetEx(.PeSpecial.HObject, 2135, 0, pdX.Length, pdX, 0)
                PEvsetEx(.PeSpecial.HObject, 2135, pdX.Length, pdX.Length, pdX, 0)
                PEvsetEx(.PeSpecial.HObject, 2140, 0, pdY1.Length, pdY1, 0)
                PEvsetEx(.PeSpecial.HObject, 2140, pdY1.Length, pdY1.Length, pdY2, 0)
                .PeData.RandomSubsetsToGraph(0) = 0 'Set Current SubSet to Standard Data
                .PeData.RandomSubsetsToGraph(1) = 1 'Set Current SubSet to Standard Data

                .PeFunction.ReinitializeResetImage()
                .Invalidate()
            End With

        Catch ex As Exception
            ExceptionHandler("PlotResults", ex, ErrModID)

        End Try

    End Sub
    ''' <summary>
    ''' Updates one head's point in place instead of rebuilding the chart, using the same subset
    ''' rule as PlotResults; autoscaling is turned off first, and a negative HeadNum only redraws.
    ''' </summary>
    Sub PlotHeadState(ByRef HeadNum As Short, ByRef State As Boolean)
        Try
            If grdStats.CurrentCell Is Nothing Then Exit Sub

            Dim j As Short = grdStats.CurrentCell.RowIndex

            grfdata.PeData.AutoScaleData = False

            If HeadNum >= 0 Then
                If State Then

                    grfdata.PeData.Y(0, HeadNum) = OwnerTest.GetSingleResult(HeadNum, j)
                    grfdata.PeData.Y(1, HeadNum) = 0
                Else
                    grfdata.PeData.Y(0, HeadNum) = 0
                    grfdata.PeData.Y(1, HeadNum) = OwnerTest.GetSingleResult(HeadNum, j)
                End If
            End If

            grfdata.PeFunction.ReinitializeResetImage()
            grfdata.Invalidate()
        Catch ex As Exception
            ExceptionHandler("PlotHeadState", ex, ErrModID)

        End Try
    End Sub

    ''' <summary>
    ''' Selects and refreshes each user-enabled head in turn, so each pass rebinds and replots and
    ''' the last enabled head is the one left on screen.
    ''' </summary>
    Sub DisplayResults()
        Try
            HeadEnabBindingSource.ResetBindings(False)

            For i As Short = 0 To OwnerTest.HeadEnableArray.Count - 1
                If OwnerTest.HeadEnableArray(i).EnabByUser Then
                    ' Selecting column 1 of the row is enough to make RowIndex the head number
                    ' that cmdRefresh_Click reads.
                    grdBar.CurrentCell = grdBar.Rows(i).Cells(1) 'select "row" the fastest way possible
                    cmdRefresh_Click(cmdRefresh, New System.EventArgs())
                End If
            Next
        Catch ex As Exception
            ExceptionHandler("DisplayResults", ex, ErrModID)

        End Try
    End Sub

    ''' <summary>
    ''' The head array is rebound, then head 0's statistics are shown and the chart is redrawn; the
    ''' constant 0 is passed ByRef as a copy.
    ''' </summary>
    Private Sub NewInfoAvail() Handles OwnerTest.NewInfoAvailable
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf NewInfoAvail))
            Return
        End If

        HeadEnabBindingSource.DataSource = OwnerTest.HeadEnableArray
        DGVRebind(grdBar)
        RefreshGRDStat(0)
        PlotResults()
    End Sub

    ''' <summary>
    ''' Configures the chart once (zooming, which btnReset undoes), restores the owner's parameters
    ''' before any control reads them, then binds the setup grids and the head grid.
    ''' </summary>
    Private Sub frmPreLifeStress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        If OwnerTest Is Nothing Then Exit Sub

        Try
            With grfdata
                .PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
                .PePlot.Option.CurveGranularity = Enums.CurveGranularity.Medium
                .PeAnnotation.Graph.TextSize = 50
                .PeAnnotation.Line.TextSize = 50
                .PePlot.Option.HiddenLinesInArea = True
                .PeSpecial.CustomParms = True
                .PeString.SubTitle = ""
                .PeString.MainTitle = OwnerTest.TestID & "." & OwnerTest.UserName

            End With

            OwnerTest.RestoreParameters()
            Me.chkPause.Checked = OwnerTest.PauseOption

            EnhGrid(0) = New clsGridCopyPaste(grdPreStressFailOns)
            EnhGrid(1) = New clsGridCopyPaste(grdPreStressTests)

            colStat.DataSource = [Enum].GetValues(GetType(Result.ResultStats))

            ' The blank first row gives the test combo columns an empty choice; the same table
            ' backs both combo columns, so their items always match.
            Dim Dt As New DataTable
            Dt.Columns.Add("V")
            Dt.Columns.Add("D")
            Dt.Rows.Add("", "")
            FillTestItems(Dt, 2)
            colTest.ValueMember = "V"
            colTest.DisplayMember = "D"
            colTest.DataSource = Dt

            colTestFailon.ValueMember = "V"
            colTestFailon.DisplayMember = "D"
            colTestFailon.DataSource = Dt

            PreTestTeBindingSource.DataSource = OwnerTest.TestsAr
            PreTestFEBindingSource.DataSource = OwnerTest.FailOns

            ' An empty head array unbinds the head grid rather than binding an empty list.
            If OwnerTest.HeadEnableArray.Count = 0 Then
                HeadEnabBindingSource.DataSource = Nothing
            Else
                HeadEnabBindingSource.DataSource = OwnerTest.HeadEnableArray
            End If

            'due to quirks in setting activate, it has to be the last thing done
            'and it can only be set once due to frmmain needing to relect the image.
            EnableTab(1)
            Activate = New MethodInvoker(AddressOf myActivate)
            myActivate()
        Catch ex As Exception
            ExceptionHandler("LOAD", ex, ErrModID)

        End Try

    End Sub
    ''' <summary>
    ''' Bit 1 of the mask controls the Setup tab and the fail-on grid; bit 2 controls the Run-Time
    ''' tab and grdBar. A mask of 3 enables both, and a disabled tab gets a bracketed title such as
    ''' "[Setup]".
    ''' </summary>
    Public Sub EnableTab(ByVal tabMask As Short)
        Dim tab1 As Boolean
        Dim tab2 As Boolean
        tab1 = (tabMask And 1) <> 0
        tab2 = (tabMask And 2) <> 0
        tabCTRLTestParams.TabPages(0).Enabled = tab1
        If tab1 Then
            tabCTRLTestParams.TabPages(0).Text = "Setup"
        Else
            tabCTRLTestParams.TabPages(0).Text = "[Setup]"
        End If
        grdPreStressFailOns.Enabled = tab1

        tabCTRLTestParams.TabPages(1).Enabled = tab2
        grdBar.Enabled = tab2
        If tab2 Then
            tabCTRLTestParams.TabPages(1).Text = "Run-Time"
        Else
            tabCTRLTestParams.TabPages(1).Text = "[Run-Time]"
        End If
    End Sub

    ''' <summary>
    ''' Runs on every dispose path, including DoneWithForm, so head selection is flagged and
    ''' parameters are stored before the owner reference is dropped.
    ''' </summary>
    Private Sub frmPreLifeStress_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        If OwnerTest IsNot Nothing Then
            OwnerTest.HeadSelectionOccured = True
            OwnerTest.StoreParameters()
            OwnerTest = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Column 1 is the head-enable checkbox, and its new value is redrawn at once; the commit in
    ''' the dirty-state handler makes this fire on each click.
    ''' </summary>
    Private Sub grdBar_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdBar.CellValueChanged

        If grdBar.CurrentCell Is Nothing Then Exit Sub

        Try

            If e.ColumnIndex = 1 Then
                PlotHeadState(grdBar.CurrentCell.RowIndex, (grdBar.CurrentCell.Value))
            End If

        Catch ex As Exception
            ExceptionHandler("grdBar_AftercolUpdate", ex, ErrModID)

        End Try

    End Sub


    ''' <summary>
    ''' For a combo editor, refills the choices with the results of the test that the row's pTestkey
    ''' refers to, so each fail-on row only lists results of its own test.
    ''' </summary>
    Private Sub grdPreStressFailOns_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grdPreStressFailOns.EditingControlShowing

        If Me.grdPreStressFailOns.CurrentCell Is Nothing Then Exit Sub

        If TypeOf e.Control Is dgvEditControl Then
            Dim res As String() = FillResultItems(Me.OwnerTest.FailOns(Me.grdPreStressFailOns.CurrentRow.Index).pTestkey)
            Dim cb As ComboBox = DirectCast(e.Control, dgvEditControl)
            cb.Items.Clear()
            cb.Items.AddRange(res)
        End If
    End Sub

    'added because clicking back to a grid for the first time would just focus
    'and needed a second click work...seems to work now and allows enter to go to commit value
    Private Sub tabCTRLTestParams_GotFocus(sender As Object, e As EventArgs) Handles tabCTRLTestParams.GotFocus
        Me.grdBar.EndEdit()
        Me.grdPreStressFailOns.EndEdit()
        Me.grdPreStressTests.EndEdit()
    End Sub

    ''' <summary>
    ''' The point index equals the head index, because PlotResults puts head i at point i. A single
    ''' click selects that head's row. A double click on a point in subset 0 (enabled) disables the
    ''' head, and a double click in subset 1 enables it.
    ''' </summary>
    Private Sub grfdata_PeDataHotSpot(sender As Object, e As EventArg.DataHotSpotEventArgs) Handles grfdata.PeDataHotSpot

        Try

            If e.PointIndex >= OwnerTest.HeadEnableArray.Count Then Exit Sub

            Dim hd As Short = e.PointIndex

            If e.DoubleClick Then
                Dim State As Boolean
                State = (e.SubsetIndex = 0)  'as long as the other set is zero

                OwnerTest.HeadEnableArray(hd).EnabByUser = Not State
                HeadEnabBindingSource.ResetBindings(False)
                grdBar.CurrentCell = grdBar.Rows(hd).Cells(1)
                PlotHeadState(e.PointIndex, Not State)

            Else
                grdBar.CurrentCell = grdBar.Rows(hd).Cells(1) 'select "row" the fastest way possible

            End If


        Catch ex As Exception
            ExceptionHandler("DataHotSpot", ex, ErrModID)

        End Try

    End Sub


    ''' <summary>
    ''' Handling the event with Cancel set keeps all three grids from showing the default
    ''' DataGridView error dialog for bad cell values.
    ''' </summary>
    Private Sub grdBar_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdBar.DataError, grdPreStressFailOns.DataError, grdPreStressTests.DataError
        e.Cancel = True

    End Sub
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        With Me.grfdata
            .PeFunction.UndoZoom()
        End With
    End Sub


    ''' <summary>
    ''' Clearing raises ResultsCleared, whose handler unbinds the statistics and grades.
    ''' </summary>
    Private Sub btnClearResults_Click(sender As Object, e As EventArgs) Handles btnClearResults.Click
        OwnerTest.ClearResults(True)
    End Sub

    ''' <summary>
    ''' Commits only column 1 edits, and only while the cell is dirty, so other columns still commit
    ''' in the usual way.
    ''' </summary>
    Public Sub dataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdBar.CurrentCellDirtyStateChanged

        If grdBar.CurrentCell IsNot Nothing AndAlso _
           grdBar.CurrentCell.ColumnIndex = 1 AndAlso _
           grdBar.IsCurrentCellDirty Then

            'needed for the onchange of the checkbox column to be called
            grdBar.CommitEdit(DataGridViewDataErrorContexts.Commit)
            'method:  on_kbase.microsoft.com/kb/912822
            'problem text: onchange not called 
        End If
    End Sub

    ''' <summary>
    ''' The head grid keeps its binding; only the per-head statistics and grades, which
    ''' RefreshGRDStat binds, are dropped.
    ''' </summary>
    Protected Sub onResultsCleared() Handles OwnerTest.ResultsCleared
        'need to cleanup anything not bound
        Me.grdStats.DataSource = Nothing
        Me.TestGradeTypeBindingSource.DataSource = Nothing

    End Sub
End Class
