' Jobs M1, M2 and the host's side of A1-A6: the host program's start (stubs/Quasi97, frmHost) loading 003 and 001
' from beside it, on the simulated AuxIO boards of stubs/SerialPort.
Imports System.Threading
Imports AuxIOAssist
Imports Mux6xBarG3
Imports Quasi97

<TestFixture, Apartment(ApartmentState.STA)>
Public Class HostTests
    Private db As String

    <SetUp> Public Sub Boards()
        Environment.SetEnvironmentVariable("AUXIO_PORTS", "COM3,COM5")
        ' ch0 reference 2.5 V, ch1 humidity 1.25 V, ch2 ambient 1.25 V, ch6 air-pressure contact 1 V
        Environment.SetEnvironmentVariable("AUXIO_ADC", "2.5,1.25,1.25,0,0,0,1,0")
        db = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName(), "settings.db")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(db))
    End Sub

    <TearDown> Public Sub CloseForms()
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList() : f.Close() : Next
        IO.Directory.Delete(IO.Path.GetDirectoryName(db), True)
    End Sub

    ''' <summary>The host's start as its program runs it, with the 12x option on COM3 and the microscope on COM5.</summary>
    Private Function StartHost() As frmHost
        Dim f As New frmHost(db, "COM3", "COM5")
        f.Show()
        Return f
    End Function

    <Test> Public Sub M1_StartSetsThePluginGlobalsAndPowersThePresentBoards()
        modMain.BoardPresent = New Boolean(5) {}
        modMain.VividColors = New Color(7) {}
        Dim f = StartHost()
        Assert.AreSame(f.Host, modMain.qst)
        Assert.AreSame(f.TempOption, modMain.TempHOption)
        Assert.IsInstanceOf(Of Q97Shared.clsTempController)(modMain.ExTemperature)
        Assert.AreEqual({True, True, True, True, True, True}, modMain.BoardPresent)
        Assert.AreEqual({True, True, True, True, True, True, False, False}, f.Host.Mux6x.Boards.Select(Function(b) b.Powered).ToArray())
        Assert.That(modMain.VividColors, Has.None.EqualTo(Color.Empty))
        Assert.AreEqual(frmHost.DataFolder, modMain.AppDataPath.Replace("\", IO.Path.DirectorySeparatorChar))
        Assert.IsTrue(IO.Directory.Exists(frmHost.DataFolder))
        Assert.AreEqual({"12xSim.1", "12x_Constant.1", "12x_PulsingBias.1", "12x_Pretest.1", "12x_Temperature.1", "HGA Lifecycle.1"},
                        f.Host.QuasiParameters.TestListLegacy.Values.Select(Function(t) t.TestPtr.Key).ToArray())
    End Sub

    <Test> Public Sub M2_EachControlOpensForItsTestAndKeepsItsParametersInTheSettingsDatabase()
        Dim temp As String = "12x_Temperature.1"
        Dim keys = {"12x_Constant.1", "12x_PulsingBias.1", "12x_Pretest.1", temp, "HGA Lifecycle.1"}
        Dim controls = {GetType(uc12xConstant), GetType(ucPulsedBias), GetType(ucPretest), GetType(ucTemperature), GetType(ucLifecycle)}
        Dim change As Action(Of Object)() = {Sub(t) t.BiasPercent = 55, Sub(t) t.OnTime = 123,
            Sub(t) t.TestsAr.Add(New clsPreTest.PreTestTe With {.pTestkey = temp}), Sub(t) t.SoakTime = 42,
            Sub(t) t.TestsAr.Add(New Application.TestsArE With {.TestKey = temp, .Result = "Ambient"})}
        Dim kept As Func(Of Object, Object)() = {Function(t) t.BiasPercent, Function(t) t.OnTime, Function(t) t.TestsAr(0).pTestkey,
            Function(t) t.SoakTime, Function(t) t.TestsAr(0).TestKey}
        Dim expected As Object() = {55, 123, temp, 42, temp}
        Dim f = StartHost()
        For i = 0 To 4
            f.lstTests.SelectedItem = keys(i)
            Dim test = f.Host.QuasiParameters.TestListLegacy(keys(i)).TestPtr
            Assert.IsInstanceOf(controls(i), f.ShownControl)
            Assert.AreSame(test, CObj(f.ShownControl).OwnerTest)
            change(i)(test)
        Next
        f.Close()
        f = StartHost()
        For i = 0 To 4
            f.lstTests.SelectedItem = keys(i)
            Assert.AreEqual(expected(i), kept(i)(f.Host.QuasiParameters.TestListLegacy(keys(i)).TestPtr), keys(i))
        Next
    End Sub

    <Test> Public Sub A_HostWiresTheOptionsToTheirBoardsTheTemperatureAndTheButtons()
        Dim f = StartHost()
        Dim opt As cls12xControlOpt = modMain.TempHOption.GetHandle
        Assert.AreEqual(3, opt.Hardware.Intrf.CommPort())
        Assert.AreEqual(35, modMain.ExTemperature.GetAmbient, 0.000001)     ' 1.25 V * 130 / 2.5 V - 30
        Assert.AreEqual(50, modMain.ExTemperature.GetHumidity, 0.000001)    ' 1.25 V * 100 / 2.5 V
        f.lstTests.SelectedItem = "12x_Temperature.1"
        f.cmdRun.PerformClick()
        Dim results As DataTable = f.Host.QuasiParameters.TestListLegacy("12x_Temperature.1").TestPtr.colResults(0).Results
        Assert.AreEqual({"35.00", "50.00"}, {results.Rows.Find("Ambient")(1), results.Rows.Find("Humidity")(1)})
        f.cmdAbort.PerformClick()
        Assert.IsTrue(f.Host.QuasiParameters.AbortTest)
        f.cmd12x.PerformClick() : f.cmdDiag.PerformClick() : f.cmdMicroscope.PerformClick()
        Assert.AreSame(opt.Hardware.Intrf, System.Windows.Forms.Application.OpenForms.OfType(Of frmDiag).Single().DeviceObj)
        Assert.AreSame(opt.Hardware, System.Windows.Forms.Application.OpenForms.OfType(Of frm12xControl).Single().DeviceObj)
        Board("COM5").SetRelay(3, False)
        System.Windows.Forms.Application.OpenForms.OfType(Of frmMicroscope).Single().cmdOpen.PerformClick()
        Assert.AreEqual(1, Board("COM5").GetRelay(3))                         ' the shutter on the microscope's own board
        opt.Hardware.SetTempContPower(True)
        f.Close()
        Assert.AreEqual(0, Board("COM3").GetRelay(1))                         ' the temperature controller's power
        Assert.AreEqual(0, System.Windows.Forms.Application.OpenForms.Count)
    End Sub
End Class
