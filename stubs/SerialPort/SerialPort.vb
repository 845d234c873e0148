' Stand-in for the serial port with an AuxIO board behind it (used off Windows, where Mono's port cannot run clsIF).
' AUXIO_PORTS lists the ports with a board ("COM3,COM5"); AUXIO_ADC (or AUXIO_ADC_COMn for one board) gives
' the voltages of ADC channels 0..7 ("5,2,2.5"); AUXIO_ID the five identification bytes (default "1,2,24,1,1").
Namespace Global.System.IO.Ports

  Public Class SerialDataReceivedEventArgs
    Inherits EventArgs
  End Class

  Public Class SerialPort
    ' Relay states of every board by port name; they outlive the port objects and Open/Close.
    Private Shared ReadOnly Boards As New Dictionary(Of String, Byte())
    Private relays As Byte()
    Private ReadOnly inBuf As New Queue(Of Byte)

    Public Property NewLine As String
    Public Property PortName As String = "COM1"
    Public Property DtrEnable As Boolean
    Public Property RtsEnable As Boolean
    Public Property Handshake As Handshake
    Public Property ReadBufferSize As Integer
    Public Property WriteBufferSize As Integer
    Public Property DiscardNull As Boolean
    Public Property ParityReplace As Byte
    Public Property ReadTimeout As Integer = -1
    Public Property WriteTimeout As Integer = -1
    Public Property BaudRate As Integer = 9600
    Public Property DataBits As Integer = 8
    Public Property Parity As Parity
    Public Property StopBits As StopBits = StopBits.One
    Public ReadOnly Property IsOpen As Boolean

    Public Event DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

    Public Sub Open()
      If _IsOpen Then Throw New InvalidOperationException("The port is already open.")
      Dim name As String = PortName.ToUpperInvariant()
      If Array.IndexOf((Environment.GetEnvironmentVariable("AUXIO_PORTS") & "").ToUpperInvariant().Replace(" ", "").Split(","c), name) < 0 Then
        Throw New IO.IOException("The port '" & PortName & "' does not exist.")
      End If
      SyncLock Boards
        If Not Boards.ContainsKey(name) Then Boards(name) = New Byte(7) {}
        relays = Boards(name)
      End SyncLock
      _IsOpen = True
    End Sub

    Public Sub Close()
      _IsOpen = False
      SyncLock inBuf : inBuf.Clear() : End SyncLock
    End Sub

    Public ReadOnly Property BytesToRead As Integer
      Get
        MustBeOpen()
        SyncLock inBuf : Return inBuf.Count : End SyncLock
      End Get
    End Property

    Public Sub DiscardInBuffer()
      MustBeOpen()
      SyncLock inBuf : inBuf.Clear() : End SyncLock
    End Sub

    Public Function ReadByte() As Integer
      MustBeOpen()
      For pass As Integer = 1 To 2
        SyncLock inBuf
          If inBuf.Count > 0 Then Return inBuf.Dequeue()
        End SyncLock
        If pass = 1 Then Threading.Thread.Sleep(ReadTimeout)
      Next
      Throw New TimeoutException("The operation has timed out.")
    End Function

    Public Sub Write(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
      MustBeOpen()
      Dim before As Integer = BytesToRead
      For i As Integer = offset To offset + count - 1
        Board(buffer(i))
      Next
      ' Like the real port, DataReceived comes on another thread, here for a reply still unread.
      If BytesToRead > before Then Threading.ThreadPool.QueueUserWorkItem(AddressOf RaiseDataReceived)
    End Sub

    Private Sub RaiseDataReceived(ByVal state As Object)
      Threading.Thread.Sleep(20)
      Dim waiting As Boolean
      SyncLock inBuf : waiting = _IsOpen AndAlso inBuf.Count > 0 : End SyncLock
      If waiting Then RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs)
    End Sub

    Private Sub MustBeOpen()
      If Not _IsOpen Then Throw New InvalidOperationException("The port is closed.")
    End Sub

    ' The board: 0xFE only announces a command; every other byte is a command and may queue reply bytes.
    Private Sub Board(ByVal cmd As Byte)
      Select Case cmd
        Case &H0 To &HF ' relay n off (00+n) / on (08+n), acknowledged with 0x55
          relays(cmd And 7) = If(cmd >= 8, 1, 0)
          Reply(&H55)
        Case &H10 To &H17 ' relay n state
          Reply(relays(cmd And 7))
        Case &H96 To &H9D ' ADC 8-bit
          Sample(cmd - &H96, 256)
        Case &H9E To &HA5 ' ADC 10-bit, high byte first
          Sample(cmd - &H9E, 1024)
        Case &HC7 To &HCE ' ADC 12-bit, high byte first
          Sample(cmd - &HC7, 4096)
        Case &HF6 ' identification
          Dim id As String = Environment.GetEnvironmentVariable("AUXIO_ID")
          If String.IsNullOrEmpty(id) Then id = "1,2,24,1,1"
          Dim part() As String = id.Split(","c)
          For i As Integer = 0 To 4
            Reply(CByte(If(i < part.Length, Val(part(i)), 0)))
          Next
      End Select
      ' 0x31 (relay bank), 0xFE and unknown commands get no reply.
    End Sub

    ' Converts the channel's voltage (0..5 V) to a code of the given resolution.
    Private Sub Sample(ByVal ch As Integer, ByVal steps As Integer)
      Dim adc As String = Environment.GetEnvironmentVariable("AUXIO_ADC_" & PortName.ToUpperInvariant())
      If adc Is Nothing Then adc = Environment.GetEnvironmentVariable("AUXIO_ADC") & ""
      Dim part() As String = adc.Split(","c)
      Dim volts As Double = If(ch < part.Length, Val(part(ch)), 0)
      Dim code As Integer = Math.Max(0, Math.Min(steps - 1, CInt(Math.Round(volts * steps / 5))))
      If steps > 256 Then Reply(CByte(code >> 8))
      Reply(CByte(code And 255))
    End Sub

    Private Sub Reply(ByVal b As Byte)
      SyncLock inBuf : inBuf.Enqueue(b) : End SyncLock
    End Sub
  End Class

End Namespace
