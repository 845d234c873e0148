' Helpers the test fixtures share.
Imports System.Reflection
Imports AuxIOAssist

Module TestSupport
  ''' <summary>A clsIF connected to the simulated board on the port, as a host's second look at it.</summary>
  Function Board(port As String) As clsIF
    Dim intrf As New clsIF
    intrf.Initialize(port)
    Return intrf
  End Function

  ''' <summary>Closes the open message boxes (a test's error path opens them) and keeps their texts.</summary>
  Sub CloseMessageBoxes(boxes As List(Of String))
    For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList()
      boxes.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
      f.Close()
    Next
  End Sub
End Module
