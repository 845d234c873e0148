' Declares the controls of a Windows Forms user control that implements Quasi97.iQSTUserControl.
' Single controls are held in WithEvents fields so that handlers can attach to them through
' Handles clauses. The same kinds of control (check boxes, combo boxes, text boxes, buttons, group
' boxes and LED indicators) are also gathered into public arrays so they can be reached by index.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class uc12xConstant
    Inherits System.Windows.Forms.UserControl
    Implements Quasi97.iQSTUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-bound
    ''' handlers to that control.
    ''' </summary>
    Friend WithEvents _txtAuxBias_6 As System.Windows.Forms.TextBox
    Friend WithEvents _cmbAuxUnits_6 As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbBiasUnits_6 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtReadBias_6 As System.Windows.Forms.TextBox
    Friend WithEvents _shpPower_6 As LEDIndicator
    Friend WithEvents _fmeCHNum_6 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlParams As System.Windows.Forms.PictureBox
    Friend WithEvents lblCapField As System.Windows.Forms.Label
    Friend WithEvents lblAuxPercent As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColResultName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAvg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblMaxVWarning As System.Windows.Forms.Label
    Friend WithEvents lblStressVWarning As System.Windows.Forms.Label
    ''' <summary>
    ''' These arrays have no bounds, so each stays Nothing until it is allocated. Indexing one
    ''' before then throws NullReferenceException. Array elements cannot use Handles clauses, so
    ''' their events need AddHandler.
    ''' </summary>
    Public chkAuxStress() As System.Windows.Forms.CheckBox
    Public chkReadStress() As System.Windows.Forms.CheckBox
    Public chkWriteStress() As System.Windows.Forms.CheckBox
    Public cmbAuxUnits() As System.Windows.Forms.ComboBox
    Public cmbBiasUnits() As System.Windows.Forms.ComboBox
    Public cmdApplytoAll() As System.Windows.Forms.Button
    Public fmeCHNum() As System.Windows.Forms.GroupBox
    Public txtAuxBias() As System.Windows.Forms.TextBox
    Public txtReadBias() As System.Windows.Forms.TextBox

    Private Const ErrModID As String = "ucSettings6x: "
    ''' <summary>
    ''' Like the arrays above, this stays Nothing until it is allocated.
    ''' </summary>
    Public shpPower() As LEDIndicator
    'variables for iQSTUserControl

    Private _OwnerTestKey As String

End Class
