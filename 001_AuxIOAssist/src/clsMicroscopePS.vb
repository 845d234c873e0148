''' <summary>
''' Built by clsMicroscopeOpt.Initialize3. Intrf is the clsIF whose events that class handles.
''' </summary>
Public Class clsMicroscopePS
    'This class contains all the state and parameter information
    'for the instrument.  It would hold pointers to all class members
    'that provide access to instrument information here.
    Public Intrf As clsIF
    Public ValidateOption As Short
End Class
