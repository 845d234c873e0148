' Stand-in for the host program's start and main window: loads 003 (Mux6xBarG3.dll) and 001 (AuxIOAssist.exe)
' from beside it, hands 003 the host and its hardware options, registers its own basic test and 003's tests and
' shows their controls, one tab each.
Imports System.Reflection
Imports Mono.Data.Sqlite

Namespace Quasi97
    ''' <summary>The host's window: the list of tests, the open controls, Run / Abort, the status and the hardware options.</summary>
    Public Class frmHost
        Inherits Form

        ''' <summary>The data folder, AppDataPath of the plug-ins.</summary>
        Public Shared ReadOnly DataFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Northwind Instruments Co", "Quasi97")
        ''' <summary>
        ''' The tests the host registers, each with its control (Sim12x has none), each after the tests that its stored
        ''' steps may name: it restores them as it registers, and a step is found only among the tests already listed.
        ''' </summary>
        Private Shared ReadOnly TestClasses As String(,) = {{"Sim12x", ""}, {"cls12xConstant", "uc12xConstant"}, {"cls12xPulsed", "ucPulsedBias"},
            {"clsTemperature", "ucTemperature"}, {"clsPreTest", "ucPretest"}, {"clsLifeCycle", "ucLifecycle"}}

        Public ReadOnly Host As New Application
        ''' <summary>The temperature hardware option (clsTempOption, around AuxIOAssist.cls12xControlOpt) and the microscope option.</summary>
        Public ReadOnly TempOption As clsHardwareOption
        Public ReadOnly Microscope As Object
        Public WithEvents lstTests As New ListBox With {.Dock = DockStyle.Left, .Width = 170}
        ''' <summary>One tab per open control, named by its test's key.</summary>
        Public ReadOnly tabTests As New TabControl With {.Dock = DockStyle.Fill}
        Public ReadOnly lblStatus As New Label With {.Dock = DockStyle.Bottom, .Height = 22, .BorderStyle = BorderStyle.Fixed3D}
        Public WithEvents cmdRun As New Button With {.Text = "Run"}
        Public WithEvents cmdAbort As New Button With {.Text = "Abort"}
        Public WithEvents cmdClose As New Button With {.Text = "Close"}
        Public WithEvents cmd12x As New Button With {.Text = "12x Control", .AutoSize = True}
        Public WithEvents cmdDiag As New Button With {.Text = "IO Diagnostics", .AutoSize = True}
        Public WithEvents cmdMicroscope As New Button With {.Text = "Microscope", .AutoSize = True}
        Private WithEvents tmrStatus As New Timer With {.Interval = 200, .Enabled = True}
        Private ReadOnly plugin As Assembly
        Private ReadOnly controlNames As New Dictionary(Of String, String)

        ''' <summary>The control of the tab in front, or Nothing.</summary>
        Public ReadOnly Property ShownControl As iQSTUserControl
            Get
                Return If(tabTests.SelectedTab Is Nothing, Nothing, Host.QuasiParameters.TestControls(tabTests.SelectedTab.Name))
            End Get
        End Property

        ''' <param name="settingsDb">the settings database, made from 003's schema when absent</param>
        ''' <param name="port12x">board port of the 12x control option; portMicroscope that of the microscope option</param>
        Public Sub New(settingsDb As String, port12x As String, portMicroscope As String)
            Dim dir As String = IO.Path.GetDirectoryName(GetType(frmHost).Assembly.Location)
            IO.Directory.CreateDirectory(DataFolder)
            If Not IO.File.Exists(settingsDb) Then
                Using db As New SqliteConnection("Data Source=" & settingsDb)
                    db.Open()
                    Call New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(dir, "SettingsSchema.sql")), db).ExecuteNonQuery()
                End Using
            End If
            plugin = Assembly.LoadFrom(IO.Path.Combine(dir, "Mux6xBarG3.dll"))
            Dim options As Assembly = Assembly.LoadFrom(IO.Path.Combine(dir, "AuxIOAssist.exe"))
            Dim opt As Object = options.CreateInstance("AuxIOAssist.cls12xControlOpt")
            opt.AddNotifier(Host.QstStatus)
            opt.Initialize3(port12x, Host)
            Dim temperature As New Q97Shared.clsTempController(Function() opt.Hardware.GetAmbient(), Function() opt.Hardware.GetHumidity())
            TempOption = New clsHardwareOption(New clsTempOption(temperature, opt))
            plugin.GetType("Mux6xBarG3.modMain").GetMethod("Start").Invoke(Nothing, {Host, temperature, TempOption})
            Microscope = options.CreateInstance("AuxIOAssist.clsMicroscopeOpt")
            Microscope.AddNotifier(Host.QstStatus)
            Microscope.Initialize3(portMicroscope, Host)
            Register(New clsResistanceTest, "", settingsDb)
            For i As Integer = 0 To TestClasses.GetUpperBound(0)
                Register(plugin.CreateInstance("Mux6xBarG3." & TestClasses(i, 0)), TestClasses(i, 1), settingsDb)
            Next
            Host.GetMainModNew.RootForm = Me
            AddHandler Host.CurTestChanged, AddressOf ShowTest
            AddHandler Host.GetMainModNew.TestMenusRequested, AddressOf OpenControls
            Text = "Host - tests"
            Size = New Size(1200, 800)
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
            bar.Controls.AddRange({cmdRun, cmdAbort, cmdClose, cmd12x, cmdDiag, cmdMicroscope})
            Controls.AddRange({tabTests, lstTests, bar, lblStatus})
        End Sub

        ''' <summary>Registers a test with the settings database and lists it; control is the name of its control in 003, or "".</summary>
        Private Sub Register(test As clsQSTTestNET, control As String, settingsDb As String)
            test.UserName = CStr(test.Setup)
            test.Key = test.TestIDandSetup
            test.SetDBase(settingsDb)
            test.RestoreParameters()
            Host.QuasiParameters.TestListLegacy.Add(test.Key, New TestShell With {.Key = test.Key, .TestPtr = test, .TestID = test.TestID, .UserName = test.UserName, .Setup = test.Setup})
            controlNames(test.Key) = control
            lstTests.Items.Add(test.Key)
        End Sub

        ''' <summary>The chosen test becomes the current one (a click on it again reopens its closed control).</summary>
        Private Sub lstTests_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTests.SelectedIndexChanged, lstTests.Click
            If lstTests.SelectedItem Is Nothing Then Exit Sub
            Host.CurTestParameters = Host.QuasiParameters.TestListLegacy(CStr(lstTests.SelectedItem)).TestPtr
        End Sub

        ''' <summary>The current test's control comes to the front, opened if need be.</summary>
        Private Sub ShowTest(test As Object)
            Dim page As TabPage = OpenControl(test.Key)
            If page IsNot Nothing Then tabTests.SelectedTab = page
        End Sub

        ''' <summary>The controls a plug-in asks for open beside the others.</summary>
        Private Sub OpenControls(keyList As String())
            For Each key As String In keyList
                OpenControl(key)
            Next
        End Sub

        ''' <summary>
        ''' The tab of the test's control, opened if it is not yet, or Nothing for a test without one. A control that is
        ''' disposed (closed, or disposing itself) loses its tab; it stores its parameters as it goes.
        ''' </summary>
        Private Function OpenControl(key As String) As TabPage
            Dim control As String = ""
            If Not controlNames.TryGetValue(key, control) OrElse control = "" Then Return Nothing
            If tabTests.TabPages.ContainsKey(key) Then Return tabTests.TabPages(key)
            Dim uc As iQSTUserControl = plugin.CreateInstance("Mux6xBarG3." & control)
            uc.RunTimeInit(Host.QuasiParameters.TestListLegacy(key).TestPtr)
            Host.QuasiParameters.TestControls(key) = uc
            uc.MenuPTR.Location = Point.Empty
            Dim page As New TabPage(key) With {.Name = key, .AutoScroll = True}
            page.Controls.Add(uc.MenuPTR)
            tabTests.TabPages.Add(page)
            AddHandler uc.MenuPTR.Disposed, Sub()
                                                Host.QuasiParameters.TestControls.Remove(key)
                                                page.Dispose()
                                            End Sub
            Return page
        End Function

        Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
            If ShownControl IsNot Nothing Then ShownControl.MenuPTR.Dispose()
        End Sub

        Private Sub cmdRun_Click(sender As Object, e As EventArgs) Handles cmdRun.Click
            If lstTests.SelectedItem Is Nothing Then Exit Sub
            Host.QuasiParameters.AbortTest = False
            Host.QuasiParameters.Start = True
            Host.QuasiParameters.TestListLegacy(CStr(lstTests.SelectedItem)).RunTest()
        End Sub

        Private Sub cmdAbort_Click(sender As Object, e As EventArgs) Handles cmdAbort.Click
            Host.QuasiParameters.AbortTest = True
        End Sub

        Private Sub tmrStatus_Tick(sender As Object, e As EventArgs) Handles tmrStatus.Tick
            lblStatus.Text = Host.QstStatus.Message
        End Sub

        Private Sub cmd12x_Click(sender As Object, e As EventArgs) Handles cmd12x.Click
            TempOption.ShowUserMenu()
        End Sub

        Private Sub cmdDiag_Click(sender As Object, e As EventArgs) Handles cmdDiag.Click
            TempOption.GetHandle.ShowDiagnostics()
        End Sub

        Private Sub cmdMicroscope_Click(sender As Object, e As EventArgs) Handles cmdMicroscope.Click
            Microscope.ShowUserMenu()
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            For Each uc As iQSTUserControl In Host.QuasiParameters.TestControls.Values.ToArray
                uc.MenuPTR.Dispose()
            Next
            tmrStatus.Enabled = False
            TempOption.GetHandle.Terminate()
            Microscope.Terminate()
            MyBase.OnFormClosed(e)
        End Sub
    End Class
End Namespace
