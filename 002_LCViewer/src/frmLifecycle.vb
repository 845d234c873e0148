' Shows lifecycle test data from a read-only Access database as a stacked multi-axis line chart,
' with one Y axis per chosen result column. Loading the form lists the database tables. Refreshing
' reads the chosen table's columns into dtCols, which is bound to the plot-choice grid, and its
' distinct HD values into the head list. Any change of head, X column or plot choice goes through
' ChangedHead to PlotDataPoints, which rebuilds the layout through PlotInitialize when the subset
' count may have changed and then refetches the newest rows. The shared connection dbPTR is opened
' and closed around each query, and an optional timer polls the head's row count to replot when
' new rows arrive.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports Gigasoft.ProEssentials

Friend Class frmLifecycle
    Inherits System.Windows.Forms.Form


    Public Const Manufacturer As String = "Northwind Instruments Co"
    ''' <summary>
    ''' Folder under the machine-wide application data directory that holds lifecycle_data.accdb;
    ''' every connection in this form is built from it.
    ''' </summary>
    Private AppDataPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & Manufacturer & "\Quasi97"

    Const errModID As String = "frmLifecycle"
    ''' <summary>
    ''' PlotInitialize and PlotDataPoints both stop at the seventh enabled column, so enabled
    ''' columns after it are not drawn.
    ''' </summary>
    Const MaxSubsetsCanPlot = 7 'maximum number of lines on a graph

    ''' <summary>
    ''' One connection is reused by every handler: each opens it, queries, and closes it in Finally.
    ''' Timer1_Tick and PlotDataPoints do nothing until Form_Load has created it.
    ''' </summary>
    Dim dbPTR As OleDbConnection

    Private dtCols As New List(Of dtColumn)
    Private RawData As New DataTable
    ''' <summary>
    ''' Set when a plot checkbox changes, so the next PlotDataPoints rebuilds subsets, colours and
    ''' axes through PlotInitialize. PlotInitialize clears it only after a layout with at least one
    ''' subset.
    ''' </summary>
    Private NumberOfSubsetsChanged As Boolean
    ''' <summary>
    ''' Row count for the selected head seen at the last timer tick; a different count triggers a
    ''' replot.
    ''' </summary>
    Private oldrecords As Long


    ''' <summary>
    ''' One row of the plot-choice grid: a result column name, whether to draw it, and whether to
    ''' draw it as a percent of its first nonzero value.
    ''' </summary>
    Public Class dtColumn

        Public Sub New()
            RSName = ""
            PlotEnab = False
            PlotPercent = False
            SubsIDX = 0
        End Sub
        ''' <summary>
        ''' Resets every field to its default before taking the arguments, so SubsIDX starts at 0 as
        ''' with the empty constructor.
        ''' </summary>
        Public Sub New(ByVal rsN As String, ByVal plot As Boolean, ByVal plotperc As Boolean)
            RSName = ""
            PlotEnab = False
            PlotPercent = False
            SubsIDX = 0
            RSName = rsN
            PlotEnab = plot
            PlotPercent = plotperc
        End Sub
        Public Property RSName As String
        Public Property PlotEnab As Boolean
        Public Property PlotPercent As Boolean
        Public Property SubsIDX As Short

    End Class



    Private Sub cmbHead_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbHead.SelectedIndexChanged
        ChangedHead()
    End Sub
    Private Sub cmbXValue_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbXValue.SelectedIndexChanged
        ChangedHead()
    End Sub

    Private Sub cmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefresh.Click
        Try
            Try

                Dim dataSource As New OleDb.OleDbConnectionStringBuilder
                dataSource.Provider = "Microsoft.ACE.OLEDB.12.0" 'set oledb provider for 2007 access format
                dataSource.DataSource = AppDataPath & "\" & "lifecycle_data.accdb" ' Set to access db
                Dim curTable As String = cmbDataSources.SelectedItem.ToString
                dbPTR = New OleDb.OleDbConnection
                ' Mode=Read opens the Access file read-only for this session.
                dbPTR.ConnectionString = dataSource.ConnectionString & ";Mode=" & "Read"
                dbPTR.Open()

                '=================================================================
                ' get results column names
                Dim sqlCmd As New OleDb.OleDbDataAdapter("SELECT TOP 1 * FROM [" & curTable & "]", dbPTR)
                ' Only the column names are needed, so TOP 1 keeps the fill to at most one row.
                Dim dt As DataTable = New DataTable
                sqlCmd.Fill(dt)
                dtCols.Clear()
                cmbXValue.Items.Clear()
                For i As Short = 0 To dt.Columns.Count - 1
                    ' HD is the head key and CYCLE the cycle counter, so neither is offered as a
                    ' result. Every other column becomes both a plot choice and an X-axis choice.
                    If dt.Columns(i).ColumnName <> "HD" And dt.Columns(i).ColumnName <> "CYCLE" Then
                        dtCols.Add(New dtColumn(dt.Columns(i).ColumnName, False, False))
                        cmbXValue.Items.Add(dt.Columns(i).ColumnName)
                    End If
                Next
                ' The handler is detached while the list is rebound, so value changes raised by
                ' rebinding neither flag a subset change nor start a replot.
                RemoveHandler grdResults.CellValueChanged, AddressOf grdResults_CheckedChanged
                DtColumnBindingSource.DataSource = dtCols
                ' The same list is refilled, so the binding is told that it changed (under Mono a new
                ' list keeps the old current row, past the end of a shorter list).
                DtColumnBindingSource.ResetBindings(False)
                AddHandler grdResults.CellValueChanged, AddressOf grdResults_CheckedChanged

                '=================================================================
                ' get head names
                Dim HDCmd As New OleDbCommand("SELECT DISTINCT HD FROM [" & curTable & "] ORDER BY HD ASC", dbPTR)
                ' Distinct head values, sorted ascending, fill the head list.
                Dim HDDA As OleDbDataReader = HDCmd.ExecuteReader

                '=================================================================
                cmbHead.Items.Clear()
                While HDDA.Read
                    cmbHead.Items.Add(HDDA.Item(0))
                End While

            Catch ex As Exception
                ExceptionHandler("cmdRefresh_Click", ex, errModID)
            End Try
        Finally
            ' Runs on success and on failure, so the connection is not left open until the next
            ' query.
            dbPTR.Close()
        End Try


        If cmbHead.Items.Count > 0 Then
            ' Selecting the first head and X column raises their change events, so data are
            ' plotted once here before the layout is rebuilt below.
            cmbHead.SelectedIndex = 0
        End If
        If cmbXValue.Items.Count > 0 Then
            cmbXValue.SelectedIndex = 0
        End If

        ' All rebuilt columns start unchecked, so PlotInitialize only applies the base chart
        ' options and leaves before defining subsets. ChangedHead then reads the data for the
        ' first head.
        FormInitialize()
        ChangedHead()

    End Sub
    Private Sub cmdRefresh1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefresh1.Click
        ChangedHead()
        ' The rate is a polling interval in milliseconds; for example, 5000 checks every five
        ' seconds. A positive value starts Timer1 and locks this button until the rate text
        ' changes, while zero or non-numeric text stops polling.
        If Val(txtRate.Text) > 0 Then
            Timer1.Enabled = True
            Timer1.Interval = CType(Val(txtRate.Text), Integer)
            cmdRefresh1.Enabled = False

        Else
            Timer1.Enabled = False
            cmdRefresh1.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Commits edits in column 1 at once, so a checkbox click raises CellValueChanged immediately
    ''' instead of when the cell loses focus.
    ''' </summary>
    Private Sub grdResults_AfterColUpdate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles grdResults.CurrentCellDirtyStateChanged
        If grdResults.CurrentCell Is Nothing Then Return

        Select Case grdResults.CurrentCell.ColumnIndex
            Case 1
                If grdResults.IsCurrentCellDirty Then
                    grdResults.CommitEdit(DataGridViewDataErrorContexts.Commit)
                End If
        End Select
    End Sub
    Private Sub grdResults_CheckedChanged(ByVal eventsender As Object, ByVal e As System.EventArgs)
        ' A checkbox change can alter how many subsets exist, so the layout is flagged for a
        ' rebuild before replotting.
        NumberOfSubsetsChanged = True
        ChangedHead()
    End Sub
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Dim rc As Long
        If dbPTR Is Nothing Then Return
        Try
            ' Stopping the timer while the count is read keeps another tick from starting
            ' mid-query; Finally restarts it even after an error.
            Timer1.Enabled = False
            dbPTR.Open()
            Dim curTable As String = cmbDataSources.SelectedItem.ToString
            Dim totalrcCmd = New OleDbCommand("SELECT COUNT(CYCLE) FROM [" & curTable & "] WHERE HD=?", dbPTR)
            totalrcCmd.Parameters.AddWithValue("@HD", cmbHead.SelectedItem)
            rc = CLng(totalrcCmd.ExecuteScalar)
        Catch ex As Exception
            ExceptionHandler("Timer1_Timer", ex, errModID)
        Finally
            dbPTR.Close()
            Timer1.Enabled = True
        End Try
        ' Only the row count is compared, and the full reread in ChangedHead runs only when it
        ' differs. rc stays 0 if the query failed.
        If rc <> oldrecords Then
            oldrecords = rc
            ChangedHead()
        End If


    End Sub

    Private Sub frmLifeStress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try

            Dim dataSource As New OleDb.OleDbConnectionStringBuilder
            dataSource.Provider = "Microsoft.ACE.OLEDB.12.0" 'set oledb provider for 2007 access format
            dataSource.DataSource = AppDataPath & "\" & "lifecycle_data.accdb" ' Set to access db

            dbPTR = New OleDb.OleDbConnection
            dbPTR.ConnectionString = dataSource.ConnectionString & ";Mode=" & "Read"
            dbPTR.Open()

            '=================================================================
            ' get table names
            Dim tables As DataTable = dbPTR.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() { _
                 Nothing, Nothing, Nothing, "TABLE"})

            cmbDataSources.Items.Clear() 'clear list
            ' The "TABLE" restriction in the fourth slot limits the list to user tables, leaving
            ' out system tables and views. Each name becomes a data-source choice.
            For Each r As DataRow In tables.Rows
                cmbDataSources.Items.Add(r.Item("Table_Name").ToString)
            Next

            If cmbDataSources.Items.Count > 0 Then
                cmbDataSources.SelectedIndex = 0
            End If

        Catch ex As Exception
            ExceptionHandler("Form_Load", ex, errModID)
        Finally
            dbPTR.Close()
        End Try
        ' With dtCols still empty, this only applies the base chart settings.
        PlotInitialize()


    End Sub

    ''' <summary>
    ''' Builds the chart layout from dtCols: general options first, then one subset per enabled
    ''' column up to MaxSubsetsCanPlot. Each subset gets its own stacked Y axis labelled with its
    ''' column name.
    ''' </summary>
    Sub PlotInitialize()
        Try
            With grfData
                .PeConfigure.PrepareImages = True
                .PeString.MainTitle = "HGA Lifecycle"
                .PeString.SubTitle = ""
                .PeString.XAxisLabel = cmbXValue.Text
                .PePlot.Method = Enums.SGraphPlottingMethod.Line

                .PeGrid.Configure.ManualScaleControlX = Enums.ManualScaleControl.None
                .PeGrid.Configure.ManualScaleControlY = Enums.ManualScaleControl.None

                .PeGrid.Configure.XAxisScaleControl = Enums.ScaleControl.Normal
                .PeGrid.Configure.YAxisScaleControl = Enums.ScaleControl.Normal

                .PeUserInterface.Allow.Zooming = Enums.AllowZooming.HorzAndVert

                .PeGrid.Configure.AutoMinMaxPadding = 1

                .PeUserInterface.Cursor.PromptTracking = True
                .PeUserInterface.Cursor.PromptStyle = Enums.CursorPromptStyle.XYValues

                .PeData.SubsetByPoint = False
                .PeData.ScaleForXData = 0
                .PeData.ScaleForYData = 0

                .PeGrid.Option.MultiAxesSeparators = Enums.MultiAxesSeparators.Thick

                ' PlotDataPoints writes this value for cells that are not numeric, so those points
                ' are treated as null rather than as data.
                .PeData.NullDataValueX = -1000000000.0
                .PeData.NullDataValue = -1000000000.0

                'set colors for main line traces
                Dim subsActive As Short
                ' The first pass only counts enabled columns, stopping at the cap, so Subsets is
                ' sized before any per-subset property is written.
                For i As Short = 0 To dtCols.Count - 1
                    If dtCols(i).PlotEnab = True Then subsActive = subsActive + 1
                    If subsActive = MaxSubsetsCanPlot Then
                        Exit For
                    End If
                Next
                ' With no enabled column the method leaves here, so NumberOfSubsetsChanged stays
                ' set and the next plot calls it again.
                If subsActive = 0 Then Return
                .PeData.Subsets = subsActive
                subsActive = 0
                For i As Short = 0 To dtCols.Count - 1

                    If dtCols(i).PlotEnab = True Then
                        ' subsActive, not i, indexes the subset, so unchecked columns leave no
                        ' gaps; for example, enabled columns 1 and 4 become subsets 0 and 1.
                        .PeColor.SubsetColors(subsActive) = VividColors(subsActive)
                        .PePlot.SubsetLineTypes(subsActive) = Enums.LineType.ThickSolid
                        .PeString.SubsetLabels(subsActive) = dtCols(i).RSName
                        subsActive = subsActive + 1
                        If subsActive = MaxSubsetsCanPlot Then
                            Exit For
                        End If
                    End If

                Next
                ' Each subset gets its own axis with an equal share of the height; with 4 subsets
                ' each proportion is 0.25. WorkingAxis selects which axis the following label and
                ' settings apply to.
                For i As Short = 0 To subsActive - 1
                    .PeGrid.MultiAxesSubsets(i) = 1
                    .PeGrid.MultiAxesProportions(i) = 1.0F / subsActive
                    .PeGrid.WorkingAxis = i
                    .PePlot.Method = Enums.SGraphPlottingMethod.Line
                    .PeString.YAxisLabel = .PeString.SubsetLabels(i)

                    .PeGrid.Option.ShowYAxis = Enums.ShowAxis.All
                Next
                ' Settings made after this apply to the first axis again.
                .PeGrid.WorkingAxis = 0

                .PeFunction.ReinitializeResetImage()
                .Invalidate()

            End With
            NumberOfSubsetsChanged = False
        Catch ex As Exception
            ExceptionHandler("PlotInitialize", ex, errModID)

        End Try

    End Sub
    ''' <summary>
    ''' Fetches the newest rows for the selected head and loads them into the chart and the raw-data
    ''' grid. It does nothing when there is no connection or no X column is chosen.
    ''' </summary>
    Sub PlotDataPoints(ByRef RereadData As Boolean)

        Dim ActiveSubsIdx As Short
        Dim CurrentSubsIdx As Short
        Dim TotalCount As Long
        Dim ScaleFactor(10) As Single
        Dim SubsIdcs(255) As Short
        Dim XAxisIdx As Integer

        ' This parse is outside the Try, so a non-numeric count throws to the caller, where
        ' ChangedHead reports it.
        TotalCount = Long.Parse(txtDataPoints.Text)
        If dbPTR Is Nothing Then
        ElseIf cmbXValue.SelectedItem Is Nothing Then

        Else

        ' The layout is rebuilt first, so Subsets matches the columns written below.
        If NumberOfSubsetsChanged Then PlotInitialize()

        Try
            Dim ldata As OleDb.OleDbDataAdapter
            Dim SQL As String
            Dim RowCount As Short
            dbPTR.Open()

            With grfData
                If RereadData = True Then
                    Dim curTable As String = cmbDataSources.SelectedItem.ToString
                    ' The inner query takes the newest TotalCount cycles and the outer one puts
                    ' them back in ascending order. For example, with 100 points and cycles 1 to
                    ' 250, cycles 151 to 250 are shown left to right.
                    SQL = "SELECT TOP " & TotalCount.ToString & " * FROM [" & curTable & "] WHERE HD=? ORDER BY Cycle Desc"
                    Dim tdata As OleDb.OleDbCommand = New OleDbCommand("SELECT * FROM (" & SQL & ") ORDER BY Cycle Asc", dbPTR)
                    tdata.Parameters.AddWithValue("@HD", cmbHead.SelectedItem)

                    ldata = New OleDb.OleDbDataAdapter(tdata)
                    RawData = New DataTable
                    ldata.Fill(RawData)
                    RowCount = CShort(RawData.Rows.Count)

                    ' Exit Sub inside the Try still runs Finally, so the connection is closed, and
                    ' the chart keeps what it showed before.
                    If RowCount < 1 Then
                        Exit Sub
                    End If

                    ActiveSubsIdx = 0
                    For CurrentSubsIdx = 0 To dtCols.Count - 1

                        If dtCols(CurrentSubsIdx).PlotEnab = True Then
                            ' A factor of 0 marks a percent column whose factor is not yet known;
                            ' the first nonzero value fixes it below. Other columns use 1.
                            If dtCols(CurrentSubsIdx).PlotPercent Then
                                ScaleFactor(ActiveSubsIdx) = 0
                            Else
                                ScaleFactor(ActiveSubsIdx) = 1
                            End If
                            ' Records where each subset's column sits in RawData, since subset
                            ' order and column order differ.
                            SubsIdcs(ActiveSubsIdx) = CShort(RawData.Columns.IndexOf(dtCols(CurrentSubsIdx).RSName))
                            ActiveSubsIdx = ActiveSubsIdx + 1
                            If ActiveSubsIdx = MaxSubsetsCanPlot Then
                                Exit For
                            End If
                        End If

                    Next
                    ' XAxisIdx stays 0 when no column matches the chosen X name.
                    For i As Short = 0 To RawData.Columns.Count - 1
                        If RawData.Columns(i).ColumnName = cmbXValue.SelectedItem.ToString Then
                            XAxisIdx = i
                            Exit For
                        End If
                    Next

                    .PeData.Points = RowCount
                    For SubsetCounter As Integer = 0 To (ActiveSubsIdx) - 1
                        For PointCounter As Short = 0 To RawData.Rows.Count - 1
                            Dim row As DataRow = RawData.Rows(PointCounter)
                            ' Every subset gets its own copy of the X values; a non-numeric X such
                            ' as a null is a null point.
                            If IsNumeric(row(XAxisIdx)) Then .PeData.X(SubsetCounter, PointCounter) = CType(row(XAxisIdx), Single) Else .PeData.X(SubsetCounter, PointCounter) = CType(.PeData.NullDataValueX, Single)

                            ' Non-numeric cells such as nulls get the null Y value and cannot fix
                            ' the percent factor.
                            If IsNumeric(row(SubsIdcs(SubsetCounter))) Then
                                ' Percent scaling makes the first nonzero value 100: values 50,
                                ' 45, 40 give a factor of 2 and plot 100, 90, 80. Zeros before
                                ' that value plot as 0, since the factor is still 0.
                                If ScaleFactor(SubsetCounter) = 0.0 Then
                                    If Val(row(SubsIdcs(SubsetCounter))) <> 0 Then ScaleFactor(SubsetCounter) = CType(100 / Val(row(SubsIdcs(SubsetCounter))), Single)
                                End If

                                .PeData.Y(SubsetCounter, PointCounter) = CType((Val(row(SubsIdcs(SubsetCounter))) * (ScaleFactor(SubsetCounter))), Single)
                            Else
                                .PeData.Y(SubsetCounter, PointCounter) = CType(.PeData.NullDataValue, Single)
                            End If
                        Next
                    Next

                    ' The grid shows the same rows that were plotted, in ascending cycle order.
                    grdRawData.DataSource = RawData.DefaultView
                End If
                .PeGrid.LineControl = Enums.GridLineControl.YAxis

                .PeGrid.Option.MultiAxesSeparators = Enums.MultiAxesSeparators.ThinPlusTick

                .PeData.ScaleForXData = 0
                ' Reapplies the per-axis settings for each filled subset, so each axis again gets
                ' 1/n of the height.
                For SubsetCounter As Short = 0 To (ActiveSubsIdx) - 1
                    .PeGrid.MultiAxesSubsets(SubsetCounter) = 1
                    .PeGrid.WorkingAxis = SubsetCounter
                    .PeData.ScaleForYData = 0
                    .PeGrid.MultiAxesProportions(SubsetCounter) = 1.0F / ActiveSubsIdx
                    .PePlot.Method = Enums.SGraphPlottingMethod.Line
                    .PeGrid.Option.MultiAxesSeparators = Enums.MultiAxesSeparators.ThinPlusTick
                Next

                .PeFunction.ReinitializeResetImage()
                .Invalidate()
            End With

        Catch ex As Exception
            ExceptionHandler("PlotDataPoints", ex, errModID)
            Exit Sub
        Finally
            dbPTR.Close()
        End Try
        End If
    End Sub


    Private Sub btnResetPlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnResetPlot.Click
        ' Returns the chart to the full data range after zooming; the data are not reread.
        grfData.PeFunction.UndoZoom()
    End Sub

    ''' <summary>
    ''' Common path for changes of head, X column and plot choice, manual refresh and timer ticks.
    ''' Each call rereads the rows from the database.
    ''' </summary>
    Private Sub ChangedHead()

        Try
            PlotDataPoints(True)

        Catch ex As Exception
            ExceptionHandler("ChangedHead", ex, errModID)
        End Try

    End Sub
    Sub FormInitialize()
        Try
            PlotInitialize()

        Catch ex As Exception
            ExceptionHandler("FormInitialize", ex, errModID)
        End Try
    End Sub


    Private Sub txtRate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRate.TextChanged
        ' Editing the rate re-enables the button that cmdRefresh1_Click disabled, so a new rate
        ' can be applied.
        cmdRefresh1.Enabled = True
    End Sub
End Class
