' Declares the state of a Windows Forms user control that implements iQSTUserControl: its tab
' pages, grids and grid columns, chart data arrays, timing values, and delegate fields bound to
' its own methods. The constructor runs InitializeComponent first, so every grid it touches
' already exists, then calls DoubleBufferedDGV on five grids and turns off column auto-generation
' on four. Dispose releases the components container before handing off to the base control.
Option Strict On
Imports System.Threading
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums
Imports System.Collections.Generic
Imports Quasi97
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucLifecycle
    Inherits System.Windows.Forms.UserControl
    Implements Quasi97.iQSTUserControl

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents tabCtrlParams As System.Windows.Forms.TabControl
    Public WithEvents tbStressSeq As System.Windows.Forms.TabPage
    Friend WithEvents colParam As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbResGrades As System.Windows.Forms.TabPage
    Friend WithEvents grdGrades As System.Windows.Forms.DataGridView
    Friend WithEvents colGradingResName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGradingStat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGradingResValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGradingOperator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGradingSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TestGradeTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colTest As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colTestResult As Quasi97.clsDGVSuggestColumn
    Friend WithEvents colStat As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colPlot As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colFailCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colFailDelta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFailMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFailMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colShowPercent As System.Windows.Forms.DataGridViewCheckBoxColumn

    Private Const ErrModID As String = "ucLifeStress"

#Region "Declarations"
    Private EnhGrid As Quasi97.clsGridCopyPaste

    ''' <summary>
    ''' Created with the instance, so the list is empty rather than Nothing when the constructor
    ''' body starts.
    ''' </summary>
    Private StressRef As New List(Of ucLifecycle.TestAndSetup)
    Private RefreshNodeInprogress As Boolean
    Public Const ChartNullY As Single = 1.0E+07!

    'Grafic data series data arrays
    Private XVals() As Single
    Private YVals() As Single
    Private DisableRowColChange As Boolean

    Private NumberOfSubsetsChanged As Boolean
    Public CurIDX As Short
    Public LocalElapsedTime As Single
    Private LocTimerVal As New CStopWatchMM
    Private mvarCurrentWaitTime As Single
    Public ApproximateCompletion As DateTime

    Private boldFont As Font
    Private DataPTR As OleDb.OleDbConnection
    Private rs As System.Data.DataTable
    ''' <summary>
    ''' Initialized at declaration like StressRef, so code using it can add entries without a
    ''' Nothing check.
    ''' </summary>
    Protected SubsetRsltCrossRef As List(Of ResultNet) = New List(Of ResultNet)
    Protected NumberOfPointsChanged As Boolean = False

#End Region

    Protected grfDataRefreshed As Boolean = False
    ''' <summary>
    ''' Each delegate is created once per instance by the field initializers, which run before the
    ''' constructor body. Each one targets this instance's own method, so the same delegate object
    ''' can be handed out repeatedly.
    ''' </summary>
    Private ptrGetChart As iQSTUserControl.dGetChart = AddressOf GetChart
    Private ptrDisplayInfo As MethodInvoker = AddressOf DisplayInfo
    Private ptrDisplayResult As clsQSTTestNET.dDisplayResult = AddressOf DisplayResults
    Private ptrClearResults As clsQSTTestNET.dClearResults = AddressOf ClearResults
    Private ptrNewData As clsQSTTestNET.dNewData = AddressOf AddSubset

    Private ReBinding As Boolean = False


#Region "Form Initialization"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        DoubleBufferedDGV(grdInfo, True)
        ' These calls come after InitializeComponent, because before it these grid fields are
        ' still Nothing.
        DoubleBufferedDGV(grdResults, True)
        DoubleBufferedDGV(grdStats, True)
        DoubleBufferedDGV(grdGrades, True)
        DoubleBufferedDGV(grdResultParams, True)

        ' With auto-generation off, a bound grid shows only the columns declared for it instead of
        ' adding one column per property of its data source.
        grdGrades.AutoGenerateColumns = False
        grdStats.AutoGenerateColumns = False
        grdResultParams.AutoGenerateColumns = False
        tdbTests.AutoGenerateColumns = False

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' When Disposing is False, the call comes from finalization, where other managed objects
        ' must not be touched, so the container is released only on an explicit Dispose.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

#Region "Properties"
    Private _Activate As Windows.Forms.MethodInvoker

#End Region

#End Region

    ''' <summary>
    ''' This is a public field with no initializer, so it holds Nothing until outside code assigns
    ''' it.
    ''' </summary>
    Public GetPlottingMethod As delGetPlottingMethod

End Class
