''' <summary>
''' Holds system bias and shield settings as public fields, plus two indexed properties that keep
''' one value per channel in two-element arrays; AuxBias is the default property, so an instance can
''' be indexed directly.
''' </summary>
Public Class clsSystemGhost
    Public ClampVoltage As Single
    Public AuxBiasMode As Integer
    Public AuxBiasOnInReadMode As Integer
    Public ShieldDefault As Integer
    Public ShieldBiasMode As Integer
    Public ShieldBiasOnInReadMode As Integer
    Public BiasOnInWriteMode As Integer
    Public DefaultWriteCurrent As Single


    ''' <summary>
    ''' Both arrays have only indices 0 and 1, so any other channel number makes the indexers throw
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private _AuxBias(1) As Single
    Private _ELGBias(1) As Single
    Public DefaultReadBiasCh1 As Single
    Public DefaultReadBiasCh2 As Single
    Default Public Property AuxBias(ByVal channum As Integer) As Single
        Get
            Return _AuxBias(channum)
        End Get
        Set(ByVal value As Single)
            _AuxBias(channum) = value
        End Set
    End Property
    ''' <summary>
    ''' ShieldVolt stores its values in _ELGBias.
    ''' </summary>
    Public Property ShieldVolt(ByVal channum As Integer) As Single

        Get
            Return _ELGBias(channum)
        End Get
        Set(ByVal value As Single)
            _ELGBias(channum) = value
        End Set
    End Property
    Public AuxBiasEnable As Integer
    Public ShieldVoltEnable As Integer
End Class
