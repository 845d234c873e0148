' Shows the results of a life-cycle test in a user control: a grid of result runs (grdInfo),
' detail grids, and a ProEssentials chart (grfdata). Owner-test events are handed to the UI thread
' through BeginInvoke on stored delegates. AddSubset adds each run's data columns to the chart one
' series at a time and records the owning ResultNet of each series in SubsetRsltCrossRef.
' ShowSubsets uses that list to pick which series are drawn, and ClearResults empties it. Choosing
' a grdInfo row calls DisplayResults, which binds the detail grids and calls ChangedHead;
' ChangedHead loads up to 500 rows into rs and redraws them through PlotDataPoints.
Imports System.Data.OleDb
Imports Quasi97

Partial Public Class ucLifecycle
    Inherits System.Windows.Forms.UserControl
    Implements iQSTUserControl  '--> Enables that this UC may be used within the tree

#Region "LIFESTRESSTEST FUNCTIONALITY"

    'The new style RS...


    Public Sub PlotDataPoints(ByRef doRefresh As Boolean)
        ' These counts sit outside the Try so the chart setup below can use them; when doRefresh
        ' is False or CurIDX is out of range they stay 0, so the chart gets zero points and no
        ' axes.
        Dim NumCols As Int16
        Dim NumRows As Int16
        ' Per plotted column, 1 means raw values are plotted; 0 marks a percentage column whose
        ' factor is still to be taken from its first nonzero value.
        Dim ScaleFactor(10) As Single
        Dim DataCol(255) As Int16

        Try
            If NumberOfSubsetsChanged Then PlotInitialize()
            Dim NumSubsets As Integer
            Dim PointIdx As Integer
            Dim TestIdx As Int16
            Dim RowIdx As Int16
            Dim myRow As DataRow
            Dim ColIdx As Int16

            If doRefresh And CurIDX > -1 And CurIDX < OwnerTest.colResults.Count Then
                NumRows = CShort(rs.Rows.Count)
                If NumRows < 1 Then Exit Sub
                NumSubsets = grfdata.PeData.Subsets
                ' The arrays are sized for every subset times every row, but only numeric cells of
                ' the chosen columns are written; any remaining slots keep 0.
                ReDim XVals(NumSubsets * NumRows - 1)
                ReDim YVals(NumSubsets * NumRows - 1)
                NumCols = 0
                'Find the columns to plot, at most 4
                For TestIdx = 0 To OwnerTest.TestsAr.Count - 1
                    If OwnerTest.TestsAr(TestIdx).Plot Then
                        If OwnerTest.TestsAr(TestIdx).ShowPerCent Then
                            ScaleFactor(NumCols) = 0
                        Else
                            ScaleFactor(NumCols) = 1
                        End If
                        ' In rs, column 2 holds the X value and test TestIdx sits at column
                        ' TestIdx+3, so the first test is read from column 3.
                        DataCol(NumCols) = TestIdx + 2S + 1S
                        NumCols += 1S
                        If NumCols = 4 Then Exit For
                    End If
                Next
                PointIdx = 0
                For ColIdx = 0 To NumCols - 1S
                    For RowIdx = 0 To NumRows - 1S
                        myRow = rs.Rows(RowIdx)
                        ' X is written for every row, but PointIdx only advances on a numeric Y,
                        ' so a non-numeric row's X is overwritten by the next row.
                        XVals(PointIdx) = CSng(myRow(2))
                        If IsNumeric(myRow(DataCol(ColIdx))) Then
                            'Percentage values are scaled to the first value
                            If ScaleFactor(ColIdx) = 0 And Not CSng(myRow(DataCol(ColIdx))) = 0 Then
                                ' The first nonzero value sets the scale so that it plots as 100:
                                ' a first value of 50 gives a factor of 2, and a later 40 then
                                ' plots as 80.
                                ScaleFactor(ColIdx) = 100 / CSng(myRow(DataCol(ColIdx)))
                            End If
                            YVals(PointIdx) = CSng(myRow(DataCol(ColIdx))) * ScaleFactor(ColIdx)
                            PointIdx += 1
                        End If
                    Next
                Next
            End If

            With grfdata
                .PeData.Points = NumRows
                .PeGrid.LineControl = Gigasoft.ProEssentials.Enums.GridLineControl.YAxis
                .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.ThinPlusTick
                .PeData.ScaleForXData = 0
                ' Each plotted column gets its own Y axis holding one subset, with equal heights:
                ' with 4 columns each axis takes 0.25 of the plot.
                For AxisIdx As Integer = 0 To NumCols - 1
                    .PeGrid.MultiAxesSubsets(AxisIdx) = 1
                    .PeGrid.WorkingAxis = AxisIdx
                    .PeData.ScaleForYData = 0
                    .PeGrid.MultiAxesProportions(AxisIdx) = 1.0F / NumCols
                    .PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Line
                    .PeGrid.Option.MultiAxesSeparators = Gigasoft.ProEssentials.Enums.MultiAxesSeparators.ThinPlusTick
                Next
                .PeLegend.Show = False
                ' The full XVals and YVals arrays are written from index 0 through the raw API
                ' under ids 2135 and 2140, the same ids AddSubset reads and writes.
                Gigasoft.ProEssentials.Api.PEvsetEx(.PeSpecial.HObject, 2135, 0, XVals.Length, XVals, 0)
                Gigasoft.ProEssentials.Api.PEvsetEx(.PeSpecial.HObject, 2140, 0, YVals.Length, YVals, 0)
                .PeFunction.ReinitializeResetImage()
                .Invalidate()
            End With
        Catch ex As Exception
            ExceptionHandler("PlotDataPoints", ex, ErrModID)
        End Try
    End Sub

    Private Sub ChangedHead()
        If grdInfo.CurrentRow Is Nothing = False Then
            Try
                Dim curHead As Integer

                ' The grid row index is used directly as the HD value in the query.
                curHead = grdInfo.CurrentRow.Index
                DataPTR.Open()
                'Read all the data variables into a recordset
                Dim da As New OleDb.OleDbDataAdapter("SELECT * FROM (SELECT TOP 500 * FROM [Data_" & clsLifeCycle.StripIllegalChars(OwnerTest.UserName) & "] WHERE HD=" & curHead.ToString & " ORDER BY Cycle DESC) ORDER BY Cycle ASC", DataPTR)
                rs = New System.Data.DataTable
                da.Fill(rs)

                ' rs is always refilled, but it is bound and plotted only when the row maps to an
                ' existing result.
                If curHead < OwnerTest.colResults.Count Then
                    grdResults.DataSource = rs
                    PlotDataPoints(True)
                End If
            Catch ex As Exception
                ExceptionHandler("ChangedHead", ex, ErrModID)
                Exit Sub
            Finally
                ' The connection is closed after both success and error, unless it is already
                ' closed.
                If DataPTR.State <> ConnectionState.Closed Then DataPTR.Close()
            End Try
        End If
    End Sub

#End Region

#Region "NEW iQSTUSERCONTROL CODE"

    Private _OwnerTestKey As String
    Public Property OwnerTestKey() As String Implements iQSTUserControl.OwnerTestKey
        Get
            Return _OwnerTestKey
        End Get
        Set(ByVal value As String)
            _OwnerTestKey = value

        End Set
    End Property



    'Event based on UI thread delegates

    Public Property Activate() As MethodInvoker Implements iQSTUserControl.Activate
        Get
            Return _Activate
        End Get
        Set(ByVal value As MethodInvoker)
            _Activate = value
        End Set
    End Property

    ''' <summary>
    ''' Every clear is forwarded; ClearResults refreshes the menu only when doRefreshMenu is True.
    ''' On the UI thread it runs at once, so a run's clear comes before the plot set up by
    ''' StartingTest; from another thread BeginInvoke queues it and returns without waiting.
    ''' </summary>
    Protected Overridable Sub OnResultsCleared(ByVal doRefreshMenu As Boolean) Handles OwnerTest.ResultsCleared
        If Me.InvokeRequired Then Me.BeginInvoke(ptrClearResults, New Object() {doRefreshMenu}) Else ClearResults(doRefreshMenu)
    End Sub

    Protected Overridable Sub onNewDataAvailable(ByVal ColResultsCount As Integer, ByVal colidx As Integer, ByVal DataPointNum As Integer, ByVal subsnum As Integer) Handles OwnerTest.NewDataAvailable
        ' BeginInvoke is used even when already on the UI thread, so new data is always queued and
        ' never handled inside the raising call.
        Me.BeginInvoke(ptrNewData, New Object() {ColResultsCount, colidx, DataPointNum, subsnum})
    End Sub

    Protected Overridable Sub onNewInfoAvailable() Handles OwnerTest.NewInfoAvailable
        Me.BeginInvoke(ptrDisplayInfo)
    End Sub

    Protected Overridable Sub onNewResultsAvailable(ByVal rsList() As Integer) Handles OwnerTest.NewResultsAvailable
        Me.BeginInvoke(ptrDisplayResult, New Object() {rsList})
    End Sub

    Public Sub ClearResults(Optional ByVal DoRefreshMenu As Boolean = False)
        ' Emptying the list makes the next AddSubset start again at subset 0, because it treats an
        ' empty list as the first run.
        SubsetRsltCrossRef.Clear()
        ' The chart is left with one single-point subset at (0,0) rather than with no data.
        grfdata.PeData.Subsets = 1
        grfdata.PeData.Points = 1
        grfdata.PeData.X(0) = 0
        grfdata.PeData.Y(0) = 0
        If DoRefreshMenu = True Then
            grfdata.PeFunction.ReinitializeResetImage()
            grfdata.Invalidate()
            grfDataRefreshed = False
            DisplayInfo()
            DisplayResults()
        End If

    End Sub


    Public Sub DisplayInfo()
        ' The handler is detached while rebinding, so the current-cell changes caused by
        ' ResetBindings do not each trigger DisplayResults.
        RemoveHandler grdInfo.CurrentCellChanged, AddressOf grdInfo_CurrentCellChanged
        ClsTestResultBindingSource.DataSource = OwnerTest.colResults
        ClsTestResultBindingSource.ResetBindings(False)
        AddHandler grdInfo.CurrentCellChanged, AddressOf grdInfo_CurrentCellChanged
        grfdata.PeString.MainTitle = OwnerTest.TestIDandSetup
    End Sub


    Protected Overridable Sub btnShowAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowAll.Click

        If grdInfo.Rows.Count = 0 Then Return

        Dim intRowIdx As Integer
        ' The array is sized for all rows; when rows are selected, intRowIdx ends the loop equal
        ' to the selection count, so the ReDim keeps exactly those entries.
        Dim iTempList(grdInfo.Rows.Count - 1) As Integer
        If grdInfo.SelectedRows.Count > 0 Then
            For intRowIdx = 0 To grdInfo.SelectedRows.Count - 1
                iTempList(intRowIdx) = grdInfo.SelectedRows(intRowIdx).Index
            Next
            ReDim Preserve iTempList(intRowIdx - 1)
        Else
            For intRowIdx = 0 To grdInfo.Rows.Count - 1
                iTempList(intRowIdx) = intRowIdx
            Next intRowIdx
        End If
        Try
            ShowSubsets(iTempList)
        Catch ex As Exception
            ExceptionHandler("btnShowAll", ex, ErrModID)
        End Try

    End Sub

    Public Sub DisplayResults(Optional ByVal rsList() As Integer = Nothing)
        'Only display one at a time now
        Static doingN As Boolean = False
        Dim RowResultsIdx As Integer
        Dim myResultNet As ResultNet

        If doingN Then
            Exit Sub
        Else
            doingN = True
        End If
        ' With no list, index 0 is shown, that is the first entry of colResults.
        If rsList Is Nothing Then ReDim rsList(0)
        RowResultsIdx = rsList(0)


        If RowResultsIdx < OwnerTest.colResults.Count Then
            myResultNet = OwnerTest.colResults.Item(RowResultsIdx)

            'Change this from selection change to current cell change so we photo reader to work.
            RemoveHandler grdInfo.CurrentCellChanged, AddressOf grdInfo_CurrentCellChanged
            ' Old bindings are cleared while the cell-change handler is detached, so ChangedHead
            ' and the rebinding below do not re-enter through grid events.
            clsQSTTestNET.ClearBindings(Me.BindingContext, New DataGridView() {grdStats, grdResults, grdResultParams})


            Call ChangedHead()
            AddHandler grdInfo.CurrentCellChanged, AddressOf grdInfo_CurrentCellChanged

            ' Missing stats columns are added by cloning column 1's cell template, so grdStats
            ' must already have at least two columns; existing columns are reused by position.
            If grdStats.Columns.Count < myResultNet.Results.Columns.Count Then
                For colnum = grdStats.Columns.Count To myResultNet.Results.Columns.Count - 1
                    Dim cc As New DataGridViewColumn(grdStats.Columns(1).CellTemplate)
                    With cc
                        Dim colHeader As String = myResultNet.Results.Columns(colnum).ColumnName
                        .HeaderText = colHeader
                        .DataPropertyName = colHeader
                    End With
                    grdStats.Columns.Add(cc)
                Next
            End If

            grdStats.DataSource = myResultNet.Results.DefaultView
            'USE 2.0 Style databinding
            grdResultParams.DataSource = New Global.System.ComponentModel.BindingList(Of KeyValuePair(Of String, Object))(myResultNet.Parameters)

            TestGradeTypeBindingSource.DataSource = myResultNet.Grades
            TestGradeTypeBindingSource.ResetBindings(False)
            grfdata.PeString.SubTitle = "ID=" & myResultNet.PartID & " Hd=" & myResultNet.Head & " DR=" & myResultNet.DataReference
        Else
            'Clear the source
            grdResults.DataSource = Nothing
            grdStats.DataSource = Nothing
            grdResultParams.DataSource = Nothing
            TestGradeTypeBindingSource.DataSource = Nothing
            grfdata.PeString.SubTitle = "-"
        End If
        doingN = False

    End Sub

    Protected Overridable Sub ShowSubsets(ByVal rslist() As Integer)
        Dim intsubs As Integer
        Dim intrs As Integer
        Dim TempCnt As Integer = 0

        'First, remove all the random subsets
        With grfdata

            Try
                ' The index -1 write comes before the list is refilled from slot 0 upward with
                ' TempCnt.
                .PeData.RandomSubsetsToGraph(-1) = 0

                For intrs = 0 To UBound(rslist)
                    Dim myRes As ResultNet = OwnerTest.colResults(rslist(intrs))
                    ' One ResultNet can own several series, one per data column, and every
                    ' matching index is listed; a run at indexes 2 and 3 shows both.
                    For intsubs = 0 To SubsetRsltCrossRef.Count - 1
                        If SubsetRsltCrossRef(intsubs) Is myRes Then
                            .PeData.RandomSubsetsToGraph(TempCnt) = intsubs
                            TempCnt += 1
                        End If
                    Next
                Next

                .PeFunction.ReinitializeResetImage()
                .Invalidate()
                grfDataRefreshed = False
            Catch ex As Exception
                ExceptionHandler("ShowSubsets", ex, ErrModID)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Adds one data column of one run as a chart series, growing the point count and the subset
    ''' count as needed; ColResultsCount counts runs from the oldest, while colResults holds the
    ''' newest first.
    ''' </summary>
    Public Overridable Sub AddSubset(ByVal ColResultsCount As Integer, ByVal colIDX As Integer, Optional ByVal DataPointNum As Integer = -1, Optional ByVal subsnum As Integer = -1)
        Dim TimeAr() As Single
        Dim TotalAr() As Single
        Dim intsubs As Integer
        Dim ColDif As Integer

        Try
            'In this test the Columns to plot data are aligned back to front, so the last entered is the first column of data.
            ColDif = OwnerTest.colResults.Count - ColResultsCount
            'Plotdata should add data from this column to the graph
            'The lastest is stored. For the analysis it helps to get it the way round from the beginning.

            If ColDif < 0 Then
                ' ColResultsCount is larger than the number of runs.
                Exit Sub
            End If


            ' A ColResultsCount of 0 or less gives an index past the end.
            If ColDif >= OwnerTest.colResults.Count Then
                Exit Sub
            End If

            With grfdata
                ' With 5 runs and ColResultsCount 5, ColDif is 0, the newest entry, since new runs
                ' are inserted at index 0.
                Dim myResultNet As ResultNet = OwnerTest.colResults(ColDif)
                TimeAr = myResultNet.GetDataColumn(0)
                TotalAr = myResultNet.GetDataColumn(colIDX)

                ' The default puts data column colIDX at offset colIDX-1 within the run's series,
                ' so column 1 is offset 0.
                If subsnum < 0 Then subsnum = CShort(colIDX - 1)

                Dim existingSubsetIdx As Integer = -1
                ' A known run reuses its base index; a new run starts at 0 when nothing has been
                ' added, or else at the current Subsets count so its series follow those already
                ' drawn.
                existingSubsetIdx = SubsetRsltCrossRef.FindIndex(Function(rslt) rslt Is myResultNet)
                If existingSubsetIdx < 0 Then
                    If SubsetRsltCrossRef.Count = 0 Then
                        existingSubsetIdx = 0   'Start adding at 0
                    Else
                        existingSubsetIdx = .PeData.Subsets
                    End If
                    SubsetRsltCrossRef.Add(myResultNet)
                    .PeData.RandomSubsetsToGraph(-1) = 0
                End If

                'This allows add to incrementally add points and subsets
                'If multiple sets of column subsets are selected, they must be added individually

                Dim NLVX As Single = CType(.PeData.NullDataValueX, Single)
                Dim NLVY As Single = CType(.PeData.NullDataValue, Single)
                'NB: order is important
                If .PeData.Points < UBound(TimeAr) + 1 Then
                    If OwnerTest.colResults.Count > 1 Then
                        ' Old values are read before Points changes, everything is filled with
                        ' null values, and then each old subset is copied back at the new stride.
                        Dim saveXpts As Integer = .PeData.Points
                        Dim saveX(.PeData.Points * .PeData.Subsets - 1) As Single
                        Dim saveY(UBound(saveX)) As Single
                        Dim s As Integer

                        Gigasoft.ProEssentials.Api.PEvgetW(.PeSpecial.HObject, 2135, saveX)
                        Gigasoft.ProEssentials.Api.PEvgetW(.PeSpecial.HObject, 2140, saveY)
                        .PeData.Points = 1 + UBound(TimeAr)
                        Gigasoft.ProEssentials.Api.PEvsetEx(.PeSpecial.HObject, 2135, 0, .PeData.Points * .PeData.Subsets, 0, NLVX)
                        Gigasoft.ProEssentials.Api.PEvsetEx(.PeSpecial.HObject, 2140, 0, .PeData.Points * .PeData.Subsets, 0, NLVY)
                        Dim setX(.PeData.Points - 1) As Single
                        Dim setY(UBound(setX)) As Single
                        For s = 0 To .PeData.Subsets - 1
                            ' With 100 old points and 120 new, subset s moves from offset s*100 to
                            ' s*120, and its last 20 slots keep the null value.
                            Array.ConstrainedCopy(saveX, s * saveXpts, setX, 0, saveXpts)
                            Array.ConstrainedCopy(saveY, s * saveXpts, setY, 0, saveXpts)
                            Gigasoft.ProEssentials.Api.PEvsetEx(.PeSpecial.HObject, 2135, .PeData.Points * s, saveXpts, setX, 0)
                            Gigasoft.ProEssentials.Api.PEvsetEx(.PeSpecial.HObject, 2140, .PeData.Points * s, saveXpts, setY, 0)
                        Next
                    Else
                        .PeData.Points = 1 + UBound(TimeAr)
                    End If
                End If

                'Shortfall is in 2 parts:
                'shortfallX from existing plotting data
                'remaining Shorfall for new subset
                Dim shortfall As Integer = .PeData.Points - TimeAr.Length

                ' A run based at subset 4 with offset 1 writes subset 5; Subsets and the
                ' cross-reference grow to cover it.
                intsubs = existingSubsetIdx + subsnum
                If intsubs >= .PeData.Subsets Then .PeData.Subsets = intsubs + 1
                If intsubs >= SubsetRsltCrossRef.Count Then SubsetRsltCrossRef.Add(myResultNet)

                'SubsetRsltCrossRef is updated before the data is set since Plotdata is incremental
                'and Showsubsets must not find 2 copies of the same ResultNet in the list.

                Gigasoft.ProEssentials.Api.PEvsetEx(.PeSpecial.HObject, 2135, .PeData.Points * intsubs, UBound(TimeAr) + 1, TimeAr, 0)
                Gigasoft.ProEssentials.Api.PEvsetEx(.PeSpecial.HObject, 2140, .PeData.Points * intsubs, UBound(TotalAr) + 1, TotalAr, 0)
                If shortfall > 0 Then
                    Gigasoft.ProEssentials.Api.PEvsetEx(grfdata.PeSpecial.HObject, 2135, _
                            (.PeData.Points * intsubs) + TimeAr.Length, shortfall, 0, NLVX)
                    Gigasoft.ProEssentials.Api.PEvsetEx(grfdata.PeSpecial.HObject, 2140, _
                            (.PeData.Points * intsubs) + TotalAr.Length, shortfall, 0, NLVY)
                End If
                .PeString.SubsetLabels(intsubs) = myResultNet.Data.Columns(colIDX).ColumnName
                Dim lc As Color
                Dim lt As Integer
                ' Count minus ColDif equals ColResultsCount, so colors follow the run's number
                ' from the oldest.
                OwnerTest.GetSeriesColor(OwnerTest.colResults.Count - ColDif, colIDX, lc, lt)
                .PePlot.SubsetLineTypes(intsubs) = lt
                .PePlot.SubsetColors(intsubs) = lc


                .PeLegend.Show = False
                ' The slot used is the column offset, so the series shown are the last run's, one
                ' per data column.
                .PeData.RandomSubsetsToGraph(subsnum) = intsubs
                'Can't set plotting method until AFTER data is set
                If GetPlottingMethod IsNot Nothing Then
                    ' Plotting methods are set per subset only when a GetPlottingMethod delegate
                    ' is provided.
                    .PePlot.Option.SortPlotMethods = False
                    .PePlot.Methods(intsubs) = GetPlottingMethod(OwnerTest.colResults.Count - ColDif, colIDX)
                End If

                .PeFunction.ReinitializeResetImage()

                .Invalidate()
                ' grfDataRefreshed is cleared after every chart change, here and in ClearResults
                ' and ShowSubsets.
                grfDataRefreshed = False
            End With
        Catch ex As Exception
            ExceptionHandler("AddSubset", ex, ErrModID)
            Exit Sub
        End Try

    End Sub


    Private Sub grdInfo_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The new current row becomes the single result shown.
        If grdInfo.CurrentCell Is Nothing = False Then DisplayResults(New Integer() {grdInfo.CurrentCell.RowIndex})
    End Sub

    Private Sub grdInfo_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdInfo.DataError
        e.Cancel = True
    End Sub

    'Enable Drop data from the DataGridView
    Private Sub grdInfo_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grdInfo.DragDrop
        Try
            'Check we are dropping a set of reults from the same parent test
            'Lifecycle has no sub setup matching options at the moment. Give it a go and see what the results look like.
            Dim myRns As New List(Of ResultNet)
            ' GetData asks for a List(Of ResultNet), so a drop of any other data yields Nothing
            ' and exits.
            myRns = e.Data.GetData(myRns.GetType)

            If myRns Is Nothing OrElse myRns.Count <= 0 Then Exit Sub
            ' Runs are accepted only from a test whose name starts with this TestID but whose full
            ' test ID and setup differ.
            If myRns.Item(0).TestName = OwnerTest.TestIDandSetup Then Exit Sub
            If myRns.Item(0).TestName.StartsWith(OwnerTest.TestID) = False Then Exit Sub
            For Each myRns0 As ResultNet In myRns
                ' Each run is inserted at index 0, keeping newest-first order, and AddTestRun is
                ' passed the new count.
                OwnerTest.colResults.Insert(0, myRns0)
                OwnerTest.AddTestRun(OwnerTest.colResults.Count)
            Next
            DisplayInfo()
            DisplayResults()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grdInfo_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdInfo.RowLeave

    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        grfdata.PeFunction.UndoZoom()
    End Sub

    Private Sub btnClearResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearResults.Click
        OwnerTest.ClearResults(True)
    End Sub


    Private Sub ShowHideTestParametersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowHideParams.Click
        pnlParamResult.Panel1Collapsed = Not pnlParamResult.Panel1Collapsed
    End Sub


    Private Sub ShowHideInfoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowHideInfoToolStripMenuItem.Click
        pnlInfoPlot.Panel1Collapsed = Not (pnlInfoPlot.Panel1Collapsed)
    End Sub

    Private Sub UpdateStats(ByVal sender As Object, ByVal e As System.EventArgs)
        'http://support.microsoft.com/kb/318089
        Dim dgvStat As DataGridView
        Dim tsi As ToolStripMenuItem
        Dim statHasChanged As Boolean

        tsi = DirectCast(sender, ToolStripMenuItem)
        If tsi.Checked = True Then
            ' The Tag holds a bit number: Tag "3" clears bit 8 when the item is checked (shown)
            ' and sets it when unchecked (hidden).
            OwnerTest.StatsToHide = OwnerTest.StatsToHide And Not 1 << CInt(Val(tsi.Tag))
            statHasChanged = True
        Else
            OwnerTest.StatsToHide = OwnerTest.StatsToHide Or 1 << CInt(Val(tsi.Tag))
            statHasChanged = True
        End If
        If statHasChanged = True Then
            dgvStat = grdStats
            ' The grid is passed through a local variable and assigned back after the refresh.
            clsQSTTestNET.RefreshStatColumns(dgvStat, OwnerTest.StatsToHide)
            grdStats = dgvStat
        End If
        tsi = Nothing
    End Sub

    Private Sub StatisticsToolStripMenuItem_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatisticsToolStripMenuItem.DropDownOpened
        ' AutoClose is switched off so several statistics can be ticked without the menu closing;
        ' the CLOSE item switches it back on.
        contextMenuParams.AutoClose = False
    End Sub

    Private Sub CLOSEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CLOSEToolStripMenuItem.Click
        contextMenuParams.AutoClose = True
        Me.StatisticsToolStripMenuItem.DropDown.Close()
        Me.contextMenuParams.Close()
    End Sub

    Private Sub grdInfo_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grdInfo.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub grdInfo_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grdInfo.DragOver
        'Check we are dropping a set of reults from the same parent test
        'Lifecycle has no sub setup matching options at the moment. Give it a go and see what the results look like.
        Try
            Dim myRns As New List(Of ResultNet)

            myRns = e.Data.GetData(myRns.GetType)

            If myRns IsNot Nothing AndAlso myRns.Count > 0 Then
                ' The same rule as in grdInfo_DragDrop sets the cursor effect; data of another
                ' type leaves the Copy effect set on DragEnter.
                If myRns.Item(0).TestName <> OwnerTest.TestIDandSetup AndAlso myRns.Item(0).TestName.StartsWith(OwnerTest.TestID) = True Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub grdInfo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdInfo.MouseMove
        'Start a drag operation
        If e.Button = MouseButtons.Right And grdInfo.SelectedRows.Count > 0 Then
            Dim myRns As New List(Of ResultNet)
            'Get the resultNet objects
            For Each myRow As DataGridViewRow In grdInfo.SelectedRows
                myRns.Add(OwnerTest.colResults(myRow.Index))
            Next
            grdInfo.DoDragDrop(myRns, DragDropEffects.Copy)
        End If
    End Sub

#End Region

#Region "NEW STYLE TEST"

    'Originally GetPlottingMethod was added to the analysis ucontrol, but we cannot access a private property of a protected subcontrol

#End Region

End Class
