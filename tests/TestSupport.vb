' Helpers the test fixtures share.
Imports System.Reflection
Imports System.Threading
Imports AuxIOAssist
Imports Quasi97

Module TestSupport
  ''' <summary>A clsIF connected to the simulated board on the port, as a host's second look at it.</summary>
  Function Board(port As String) As clsIF
    Dim intrf As New clsIF
    intrf.Initialize(port)
    Return intrf
  End Function

  ''' <summary>A new folder under the temp folder.</summary>
  Function NewFolder() As String
    Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N"))).FullName
  End Function

  ''' <summary>The host program's window as its program starts it, shown, on the settings database db, with the 12x option on COM3 and the microscope on COM5.</summary>
  Function StartHost(db As String) As frmHost
    Dim f As New frmHost(db, "COM3", "COM5")
    f.Show()
    Return f
  End Function

  ''' <summary>Closes every open form (the host program's window among them), then deletes the folder dir if one is given.</summary>
  Sub CloseAll(Optional dir As String = Nothing)
    For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList() : f.Close() : Next
    If dir IsNot Nothing Then IO.Directory.Delete(dir, True)
  End Sub

  ''' <summary>Pumps messages until the condition holds or ms milliseconds have passed.</summary>
  Sub Pump(until As Func(Of Boolean), Optional ms As Integer = 3000)
    Dim sw = Stopwatch.StartNew()
    Do Until until() OrElse sw.ElapsedMilliseconds > ms
      System.Windows.Forms.Application.DoEvents() : Thread.Sleep(5)
    Loop
  End Sub

  ''' <summary>Runs the action once after ms milliseconds while the caller pumps messages.</summary>
  Sub After(ms As Integer, action As Action)
    Dim t As New System.Windows.Forms.Timer With {.Interval = ms}
    AddHandler t.Tick, Sub()
                         t.Stop()
                         action()
                       End Sub
    t.Start()
  End Sub

  ''' <summary>Closes the message boxes that open while messages are pumped (a test's error path opens them) and keeps their texts.</summary>
  Class BoxCloser
    Public ReadOnly Texts As New List(Of String)
    Private WithEvents Timer As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
      For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList()
        Texts.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
        f.Close()
      Next
    End Sub

    Public Sub [Stop]()
      Timer.Stop()
    End Sub
  End Class
End Module
