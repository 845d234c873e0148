Partial Class uc12xConstant
    Inherits UserControl

    Private dtStressBiasModes As New DataTable
    Private dtAuxBiasModes As New DataTable

    <DebuggerNonUserCode()>
    Sub New()
        InitializeComponent()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents chkMeasureRes As System.Windows.Forms.CheckBox
    Public WithEvents txtField As System.Windows.Forms.TextBox
    Public WithEvents txtAuxBiasPercent As System.Windows.Forms.TextBox
    Public WithEvents cmdStressOff As System.Windows.Forms.Button
    Public WithEvents cmdRunStress As System.Windows.Forms.Button
    Public WithEvents txtReadBiasPercent As System.Windows.Forms.TextBox
    Public WithEvents _cmdApplytoAll_7 As System.Windows.Forms.Button
    Public WithEvents _chkWriteStress_7 As System.Windows.Forms.CheckBox
    Public WithEvents _chkReadStress_7 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAuxStress_7 As System.Windows.Forms.CheckBox
    Public WithEvents _txtAuxBias_7 As System.Windows.Forms.TextBox
    Public WithEvents _cmbAuxUnits_7 As System.Windows.Forms.ComboBox
    Public WithEvents _cmbBiasUnits_7 As System.Windows.Forms.ComboBox
    Public WithEvents _txtReadBias_7 As System.Windows.Forms.TextBox
    Public WithEvents _shpPower_7 As Mux6xBarG3.LEDIndicator
    Public WithEvents _fmeCHNum_7 As System.Windows.Forms.GroupBox
    Public WithEvents _cmdApplytoAll_11 As System.Windows.Forms.Button
    Public WithEvents _txtReadBias_11 As System.Windows.Forms.TextBox
    Public WithEvents _cmbBiasUnits_11 As System.Windows.Forms.ComboBox
    Public WithEvents _cmbAuxUnits_11 As System.Windows.Forms.ComboBox
    Public WithEvents _txtAuxBias_11 As System.Windows.Forms.TextBox
    Public WithEvents _chkAuxStress_11 As System.Windows.Forms.CheckBox
    Public WithEvents _chkReadStress_11 As System.Windows.Forms.CheckBox
    Public WithEvents _chkWriteStress_11 As System.Windows.Forms.CheckBox
    Public WithEvents _shpPower_11 As Mux6xBarG3.LEDIndicator
    Public WithEvents _fmeCHNum_11 As System.Windows.Forms.GroupBox
    Public WithEvents _cmdApplytoAll_10 As System.Windows.Forms.Button
    Public WithEvents _txtReadBias_10 As System.Windows.Forms.TextBox
    Public WithEvents _cmbBiasUnits_10 As System.Windows.Forms.ComboBox
    Public WithEvents _cmbAuxUnits_10 As System.Windows.Forms.ComboBox
    Public WithEvents _txtAuxBias_10 As System.Windows.Forms.TextBox
    Public WithEvents _chkAuxStress_10 As System.Windows.Forms.CheckBox
    Public WithEvents _chkReadStress_10 As System.Windows.Forms.CheckBox
    Public WithEvents _chkWriteStress_10 As System.Windows.Forms.CheckBox
    Public WithEvents _shpPower_10 As Mux6xBarG3.LEDIndicator
    Public WithEvents _fmeCHNum_10 As System.Windows.Forms.GroupBox
    Public WithEvents _cmdApplytoAll_9 As System.Windows.Forms.Button
    Public WithEvents _txtReadBias_9 As System.Windows.Forms.TextBox
    Public WithEvents _cmbBiasUnits_9 As System.Windows.Forms.ComboBox
    Public WithEvents _cmbAuxUnits_9 As System.Windows.Forms.ComboBox
    Public WithEvents _txtAuxBias_9 As System.Windows.Forms.TextBox
    Public WithEvents _chkAuxStress_9 As System.Windows.Forms.CheckBox
    Public WithEvents _chkReadStress_9 As System.Windows.Forms.CheckBox
    Public WithEvents _chkWriteStress_9 As System.Windows.Forms.CheckBox
    Public WithEvents _shpPower_9 As Mux6xBarG3.LEDIndicator
    Public WithEvents _fmeCHNum_9 As System.Windows.Forms.GroupBox
    Public WithEvents _cmdApplytoAll_8 As System.Windows.Forms.Button
    Public WithEvents _txtReadBias_8 As System.Windows.Forms.TextBox
    Public WithEvents _cmbBiasUnits_8 As System.Windows.Forms.ComboBox
    Public WithEvents _cmbAuxUnits_8 As System.Windows.Forms.ComboBox
    Public WithEvents _txtAuxBias_8 As System.Windows.Forms.TextBox
    Public WithEvents _chkAuxStress_8 As System.Windows.Forms.CheckBox
    Public WithEvents _chkReadStress_8 As System.Windows.Forms.CheckBox
    Public WithEvents _chkWriteStress_8 As System.Windows.Forms.CheckBox
    Public WithEvents _shpPower_8 As Mux6xBarG3.LEDIndicator
    Public WithEvents _fmeCHNum_8 As System.Windows.Forms.GroupBox
    Public WithEvents _cmdApplytoAll_5 As System.Windows.Forms.Button
    Public WithEvents _chkWriteStress_5 As System.Windows.Forms.CheckBox
    Public WithEvents _chkReadStress_5 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAuxStress_5 As System.Windows.Forms.CheckBox
    Public WithEvents _txtAuxBias_5 As System.Windows.Forms.TextBox
    Public WithEvents _cmbAuxUnits_5 As System.Windows.Forms.ComboBox
    Public WithEvents _cmbBiasUnits_5 As System.Windows.Forms.ComboBox
    Public WithEvents _txtReadBias_5 As System.Windows.Forms.TextBox
    Public WithEvents _shpPower_5 As Mux6xBarG3.LEDIndicator
    Public WithEvents _fmeCHNum_5 As System.Windows.Forms.GroupBox
End Class
