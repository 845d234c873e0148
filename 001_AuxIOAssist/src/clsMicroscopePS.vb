''' <summary>
''' Built by clsMicroscopeOpt.Initialize3. Intrf is the clsIF whose events that class handles.
''' </summary>
Public Class clsMicroscopePS
    'This class contains all the state and parameter information
    'for the instrument.  It would hold pointers to all class members
    'that provide access to instrument information here.
    Public Intrf As clsIF
    Public ValidateOption As Short
    Const ShutterRelay As Short = 3  'the board relay that drives the TTL shutter

    Public Property OpenShutter() As Boolean
        Get
            Return mvarOpenShutter
        End Get
        Set(ByVal value As Boolean)
            If Intrf Is Nothing Then Exit Property
            Intrf.SetRelay(ShutterRelay, value)
            mvarOpenShutter = value
        End Set
    End Property
    Private mvarOpenShutter As Boolean
End Class
