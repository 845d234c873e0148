' Runs a temperature controller, ExTemperature, as a stress step and records temperature, ambient
' and humidity as a test result. RunStress calls SetTemperature, which waits until the controller
' reports settling, an abort, or Timeout seconds. It then holds for SoakTime seconds while pumping
' messages. Settling comes either from SettlingChanged events through TempEvents, or from polling
' IsSettled if registering for events fails. Parameters are saved in an OleDb table keyed by
' Setup, and SetDBase must supply the connection before they can be stored or restored.
Imports System.Runtime.InteropServices
Imports Quasi97
Imports Q97Shared
Imports System.Data.OleDb

Public Class clsTemperature
    Inherits Quasi97.clsQSTTestNET
    Implements iStressModule
    Const ErrModID = "clsTemperature"
    ''' <summary>
    ''' Table with one row of saved parameters per Setup value.
    ''' </summary>
    Const MyTable = "HGA_Lifecycle_Temperature"

    ''' <summary>
    ''' Supplied by SetDBase. While it is Nothing, StoreParameters and RestoreParameters do nothing,
    ''' and RemoveRecord sets it back to Nothing.
    ''' </summary>
    Private Dbptr As System.Data.OleDb.OleDbConnection

    Private mvarTemperature As Single
    Private mvarSoakTime As Single
    ''' <summary>
    ''' Settling timeout in seconds, which RunStress passes to SetTemperature.
    ''' </summary>
    Public Timeout As Integer
    Private LastStartDate As Date

    ''' <summary>
    ''' Set by SetTemperature and by the SettlingChanged handler, and read by the wait loop in
    ''' SetTemperature.
    ''' </summary>
    Private TemperatureSettled As Boolean
    ''' <summary>
    ''' Set only while SetTemperature is registered with the controller's notifier. WithEvents
    ''' routes its SettlingChanged event to TempEvents_SettlingChanged.
    ''' </summary>
    Private WithEvents TempEvents As clsMessageExchange
    Public HeaterOffAtTheEnd As Boolean

    Public Shared SharedTestID As String = "12x_Temperature"

    Public Property SoakTime() As Single
        Get
            SoakTime = mvarSoakTime
        End Get
        Set(ByVal value As Single)
            mvarSoakTime = value
        End Set
    End Property

    Public Property Temperature() As Single
        Get
            Temperature = mvarTemperature
        End Get
        Set(ByVal value As Single)
            mvarTemperature = value
        End Set
    End Property
    Public ReadOnly Property ExpectedExecutionTime() As Single Implements iStressModule.ExpectedExecutionTime
        Get
            ' Estimated time in seconds is the soak time plus a fixed 203, so a 60 s soak gives
            ' 263.
            Return 3 + SoakTime + 200
        End Get
    End Property

    ''' <summary>
    ''' Returns SoakTime as the time used even when the soak was cut short by an abort, or returns 0
    ''' after an exception.
    ''' </summary>
    Public Function RunStress(Optional ByRef doPartial As Short = 0) As Single Implements iStressModule.RunStress
        Dim tmr As CStopWatchMM = New CStopWatchMM
        Try
            LastStartDate = StartDate
            SetTemperature(mvarTemperature, Timeout)

            tmr.Reset()
            ' SoakTime is in seconds and the stopwatch counts milliseconds, so a 30 s soak ends at
            ' 30000 ms elapsed.
            While Not modMain.qst.QuasiParameters.AbortTest And
                (tmr.ElapsedTimems < (SoakTime * 1000))

                Application.DoEvents()
            End While

            'Entire time used
            RunStress = SoakTime
        Catch ex As Exception
            ExceptionHandler("RunStress", ex, ErrModID)
            RunStress = 0
        End Try
    End Function

    Public Property StartDate() As Date = Date.MinValue Implements iStressModule.StartDate
    Sub FinalCleanup() Implements iStressModule.FinalCleanup
        ' The heater is switched off only when HeaterOffAtTheEnd is set and a controller exists.
        If HeaterOffAtTheEnd Then
            If Not ExTemperature Is Nothing Then
                ExTemperature.HeaterOff()
            End If
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        RegisterResults2(myNV)

        ' Registers Temperature and SoakTime as editable parameters by property name, taking their
        ' Single types from the current values.
        colParameters.Add(New clsTestParam("Temperature (deg)", "Temperature", Me, Temperature.GetType, True, True, Nothing, Nothing))
        colParameters.Add(New clsTestParam("Soak Time (s)", "SoakTime", Me, SoakTime.GetType, True, True, Nothing, Nothing))
    End Sub
    ''' <summary>
    ''' Returns the reading taken after the wait as a string. It returns "0" when there is no
    ''' controller and "" after an exception.
    ''' </summary>
    Public Function SetTemperature(ByVal TempToSet As Double, ByRef tempsettimeout As Integer) As String
        Dim cansettlenotifierevents As Boolean
        Try
            If ExTemperature Is Nothing Then Return "0"

            Dim tstart As Date = Now
            qst.QstStatus.Message = "Setting Temperature " & TempToSet.ToString("F1")

            'Wait until temperature is settled
            'Option 1 register for a notification from temperature controller
            Try
                TempEvents = New clsMessageExchange
                ' If registration succeeds, settling is signalled only through the event handler.
                ' If it throws, the loop below polls instead.
                TempHOption.GetHandle.AddNotifier(TempEvents)

                cansettlenotifierevents = True
            Catch
                cansettlenotifierevents = False
            End Try


            ' Below the controller minimum, the chamber is driven only to the minimum, and only if
            ' it is above it now, waiting until it settles there. Otherwise it counts as settled,
            ' and the heater is turned off after the wait.
            If TempToSet < ExTemperature.MinimumTemperature Then
                If ExTemperature.GetTemperature > ExTemperature.MinimumTemperature Then
                    ExTemperature.SetTemperature(ExTemperature.MinimumTemperature)
                    TemperatureSettled = ExTemperature.IsSettled
                Else
                    TemperatureSettled = True
                End If
            Else
                ExTemperature.SetTemperature(TempToSet)
                TemperatureSettled = ExTemperature.IsSettled
            End If

            ' Exits once settled, on abort, or after more than tempsettimeout seconds. With a 200
            ' s timeout, the loop keeps going at 200 s and stops at 201 s. DoEvents is what lets
            ' the SettlingChanged handler run inside this loop.
            Do
                Application.DoEvents()
                'Option 2 Poll if it has not been completed yet
                If cansettlenotifierevents = False Then _
                    TemperatureSettled = TemperatureSettled Or _
                        ExTemperature.IsSettled
            Loop Until (TemperatureSettled = True) Or qst.QuasiParameters.AbortTest Or Math.Abs(DateDiff(DateInterval.Second, tstart, Now)) > tempsettimeout
            If TempToSet < ExTemperature.MinimumTemperature Then
                ExTemperature.HeaterOff()
            End If
            Dim TempNow As Double = ExTemperature.GetTemperature
            ' Unregisters so the controller stops raising events into this instance after the
            ' wait.
            If cansettlenotifierevents Then
                TempHOption.GetHandle.RemoveNotifier(TempEvents)
                TempEvents = Nothing
            End If
            qst.QstStatus.Message = ""
            Return TempNow

        Catch ex As Exception
            ExceptionHandler("SetTemperature", ex, ErrModID)
            ' Unregisters on failure as well, but only if registration had succeeded.
            If cansettlenotifierevents And TempEvents IsNot Nothing Then
                TempHOption.GetHandle.RemoveNotifier(TempEvents)
                TempEvents = Nothing
            End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Has no Try, so controller exceptions reach the caller, where RunTest catches them.
    ''' </summary>
    Function GetTemperature() As Double
        Return ExTemperature.GetTemperature
    End Function

    Function GetAmbient() As Double
        Try
            ' Any exception, including a missing controller, gives 0 instead.
            Return ExTemperature.GetAmbient
        Catch
            Return 0
        End Try
    End Function

    Function GetHumidity() As Double
        Try
            Return ExTemperature.GetHumidity
        Catch
            Return 0
        End Try
    End Function

    Private Sub TempEvents_SettlingChanged(ByVal settled As Boolean) Handles TempEvents.SettlingChanged
        TemperatureSettled = settled
    End Sub

    Public Overrides Function CheckRecords(ByVal NewDBase As String) As System.Collections.Generic.List(Of Short)
        Return GenericCheckRecords(NewDBase, MyTable)
    End Function

    Public Overrides Sub ClearResults(Optional ByVal doRefreshPlot As Boolean = False)
        colResults.Clear()
        RaiseResultsCleared(doRefreshPlot)
    End Sub
    Public Overrides ReadOnly Property ContainsGraph() As Short
        Get
            Return GraphType.None
        End Get
    End Property

    Public Overrides ReadOnly Property ContainsResultPerCycle() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property DualChannelCapable() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Combines the bit flags 1, 2, 16, 32 and 64 into the value 115.
    ''' </summary>
    Public Overrides ReadOnly Property FeatureVector() As UInteger
        Get
            Return 1 + 2 + 16 + 32 + 64
        End Get
    End Property

    Public Overrides Sub RemoveRecord()
        GenericRemoveRecord(Dbptr, MyTable)

        Dbptr = Nothing
    End Sub

    Public Overrides Sub RestoreParameters()
        If Dbptr Is Nothing = False Then
            Try
                Dbptr.Open()
                Dim cmd As New OleDbCommand("SELECT * FROM HGA_Lifecycle_Temperature WHERE Setup=" & Setup.ToString, Dbptr)
                Dim Read As OleDbDataReader = cmd.ExecuteReader
                ' When the current Setup has no row, a row with only Setup filled is inserted and
                ' then read back.
                If Read.Read = False Then
                    'Record is not in table insert record
                    Dim cmdins As New OleDbCommand("INSERT INTO HGA_Lifecycle_Temperature (Setup) VALUES (" & Setup.ToString & ")", Dbptr)

                    ' The open reader must be closed before the connection can run another
                    ' command.
                    Read.Close()
                    cmdins.ExecuteNonQuery()
                    Read = cmd.ExecuteReader
                    Read.Read()

                End If
                With Read
                    ' A DBNull column makes a conversion throw, and the handler below catches it.
                    mvarTemperature = CSng(.Item("Temperature"))
                    SoakTime = CSng(.Item("SoakTime"))
                    Timeout = .Item("TimeOut")
                    HeaterOffAtTheEnd = .Item("HeaterOFF")
                End With

            Catch ex As Exception
                ExceptionHandler("RestoreParameters", ex, ErrModID)
            Finally
                ' State is nonzero when the connection is open, so it is closed on both the
                ' success and failure paths.
                If Dbptr.State Then Dbptr.Close()
            End Try
        End If
        End Sub

    ''' <summary>
    ''' Result names passed to RegisterResults2 and used as keys by RunTest.
    ''' </summary>
    Private Class nv
        Public Temp As String = "Temperature"
        Public Amb As String = "Ambient"
        Public Hum As String = "Humidity"
    End Class
    Dim myNV As New nv

    Public Overrides Sub RunTest()
        Try

            Dim results As New ResultNet
            ' Each run inserts its result set at position 0, so the newest one comes first.
            colResults.Insert(0, results)
            ' Readings are formatted to two decimals, e.g. 25.346 becomes "25.35".
            results.AddResult2(myNV.Temp, GetTemperature.ToString("F2"), 1, False)
            results.AddResult2(myNV.Amb, GetAmbient.ToString("F2"), 1, False)
            results.AddResult2(myNV.Hum, GetHumidity.ToString("F2"), 1, False)
            results.AddInfo2(Me, 0, qst.QuasiParameters.CurInfo)

        Catch ex As Exception
            ExceptionHandler("RunTest", ex, ErrModID)
        End Try
    End Sub

    Public Overrides Sub SetDBase(ByRef NewDBase As String, Optional ByRef voidParam As Object = Nothing)
        Call GenericSetDBase(Dbptr, NewDBase)
    End Sub

    Public Overrides Sub StoreParameters()
        If Dbptr Is Nothing = False Then
            Try

                ' The existing row for this Setup is removed before the insert, so each Setup
                ' keeps a single row.
                GenericRemoveRecord((Dbptr), MyTable)
                Dbptr.Open()
                Dim cmd As New OleDbCommand("INSERT INTO HGA_Lifecycle_Temperature (SoakTime,Temperature, Timeout,Setup,HeaterOff) " & _
                                            "VALUES (" & SoakTime.ToString & "," & Temperature & "," & Timeout & "," & Setup & "," & HeaterOffAtTheEnd & ")", Dbptr)
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                ExceptionHandler("StoreParameters", ex, ErrModID)
            Finally
                If Dbptr.State Then Dbptr.Close()
            End Try
        End If
    End Sub
    Public Overrides ReadOnly Property TestID() As String
        Get
            Return SharedTestID
        End Get
    End Property
End Class
