' The host program (stand-in): starts the host window with the settings it reads from the environment.
Module Program
    ''' <summary>
    ''' HOST_SETTINGS: the settings database (default settings.db in the data folder); HOST_12X_PORT and
    ''' HOST_MICROSCOPE_PORT: the board ports of the 12x control and the microscope options (default COM3, COM5).
    ''' An exception that an event handler leaves unhandled is shown in a message box, and the program goes on.
    ''' </summary>
    Sub Main()
        AddHandler System.Windows.Forms.Application.ThreadException, Sub(sender, e) ShowError(e.Exception)
        Dim host As New Quasi97.frmHost(
            If(Environment.GetEnvironmentVariable("HOST_SETTINGS"), IO.Path.Combine(Quasi97.frmHost.DataFolder, "settings.db")),
            If(Environment.GetEnvironmentVariable("HOST_12X_PORT"), "COM3"),
            If(Environment.GetEnvironmentVariable("HOST_MICROSCOPE_PORT"), "COM5"))
        ' Mono lets some of them (a Leave handler run by the Tab key) out of the message loop, which then runs on.
        Do
            Try
                System.Windows.Forms.Application.Run(host)
            Catch ex As Exception
                ShowError(ex)
            End Try
        Loop Until host.IsDisposed
    End Sub

    Private Sub ShowError(ex As Exception)
        MsgBox(ex.GetType.Name & ": " & ex.Message, MsgBoxStyle.Critical, "Host")
    End Sub
End Module
