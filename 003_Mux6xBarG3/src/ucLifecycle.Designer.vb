Partial Class ucLifecycle
    Inherits System.Windows.Forms.UserControl

    Public WithEvents tbTestDef As System.Windows.Forms.TabPage
    Public WithEvents tbElapsed As System.Windows.Forms.TabPage
    Public WithEvents tmrUpdateETA As System.Windows.Forms.Timer
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Public WithEvents txtStartingTime As System.Windows.Forms.TextBox
    Public WithEvents cmdRight As System.Windows.Forms.Button
    Public WithEvents cmdDown As System.Windows.Forms.Button
    Public WithEvents cmbOption As System.Windows.Forms.ComboBox
    Public WithEvents cmbParameter As System.Windows.Forms.ComboBox
    Public WithEvents txtValue As System.Windows.Forms.TextBox
    Public WithEvents txtComment As System.Windows.Forms.TextBox
    Public WithEvents cmdLeft As System.Windows.Forms.Button
    Public WithEvents cmbModule As System.Windows.Forms.ComboBox
    Public WithEvents cmdUp As System.Windows.Forms.Button
    Public WithEvents chkEnabled As System.Windows.Forms.CheckBox
    Public WithEvents tdbTests As System.Windows.Forms.DataGridView
    Public WithEvents SpinButton2 As System.Windows.Forms.Button
    Public WithEvents SpinButton1 As System.Windows.Forms.Button
    Public WithEvents lblEstimatedEnd As System.Windows.Forms.Label
    Public WithEvents lblETA As System.Windows.Forms.Label
    Public WithEvents lblNextTest As System.Windows.Forms.Label
    Public WithEvents lblNextTestIn As System.Windows.Forms.Label
    Public WithEvents _lblHeadNum_0 As System.Windows.Forms.Label
    Public WithEvents _lblHeadNum_1 As System.Windows.Forms.Label
    Public WithEvents lblOption As System.Windows.Forms.Label
    Public WithEvents lblModule As System.Windows.Forms.Label
    Public WithEvents lblParameter As System.Windows.Forms.Label
    Public WithEvents lblLoopValue As System.Windows.Forms.Label
    Public WithEvents lblComment As System.Windows.Forms.Label
    Public WithEvents lblHead As System.Windows.Forms.Label
    Public WithEvents lblPartID As System.Windows.Forms.Label
    Public WithEvents _lblElapsedTime_1 As System.Windows.Forms.Label
    Public WithEvents _lblElapsedTime_0 As System.Windows.Forms.Label
    Public WithEvents tv As System.Windows.Forms.TreeView
    Public WithEvents imlIcons As System.Windows.Forms.ImageList
    Public WithEvents Label1 As System.Windows.Forms.Label
End Class
