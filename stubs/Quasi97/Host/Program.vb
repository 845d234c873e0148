' The host program (stand-in): starts the host window with the settings it reads from the environment.
Module Program
    ''' <summary>
    ''' HOST_SETTINGS: the settings database (default settings.db in the data folder); HOST_12X_PORT and
    ''' HOST_MICROSCOPE_PORT: the board ports of the 12x control and the microscope options (default COM3, COM5).
    ''' </summary>
    Sub Main()
        System.Windows.Forms.Application.Run(New Quasi97.frmHost(
            If(Environment.GetEnvironmentVariable("HOST_SETTINGS"), IO.Path.Combine(Quasi97.frmHost.DataFolder, "settings.db")),
            If(Environment.GetEnvironmentVariable("HOST_12X_PORT"), "COM3"),
            If(Environment.GetEnvironmentVariable("HOST_MICROSCOPE_PORT"), "COM5")))
    End Sub
End Module
