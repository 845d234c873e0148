Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports Quasi97
Imports Quasi97.cls2xBarG3

Public Class cls12xConstant
    Inherits Quasi97.clsQSTTestNET
    Implements iStressModule

    Private Dbptr As OleDbConnection
    Private Const ErrModID As String = "clsSettings6x: "
    Private AllResults(11) As ResultNet 'results objects; one for each head
    Private MyMainTable As String = "6xMuxG3_Common"
    Private PerChTable As String = "6xMuxG3_Independent"
    Private myNV As New NV
    Public MeasureStressRes As Boolean

    Public Shared SharedTestID As String = "12x_Constant"
    ''' <summary>
    ''' mA is 0. The bias search treats 0 as a fixed current and any other unit as a value to be
    ''' held constant.
    ''' </summary>
    Public Enum eBiasUnits As Short
        mA
        mV
        mW
    End Enum
    Public Event UpdateElapsedTime(ByVal ElapsedTime As String)

    Private _StartDate As Date               'date that stress was started
    Public Property StartDate() As Date Implements iStressModule.StartDate
        Get
            StartDate = _StartDate
        End Get
        Set(ByVal value As Date)
            _StartDate = value
        End Set
    End Property

    Dim LastStartDate As Date = #12:00:00 AM#

    ''' <summary>
    ''' One settings object for each of the six boards.
    ''' </summary>
    Private objSystemGhost() As clsSystemGhost = {New clsSystemGhost, New clsSystemGhost, New clsSystemGhost, New clsSystemGhost, New clsSystemGhost, New clsSystemGhost}
    Dim _StressTime As Single
    Private mvarClampingV As Single
    Private _StressBiasMode As EAuxMode
    Private _AuxBiasMode As EAuxMode
    Private mvarReadBiasMin As Single
    Private mvarReadBiasMax As Single
    Private _AuxBiasMin As Single
    Private _AuxBiasMax As Single
    Private mvarWriteCurrent As Single = 40
    Private mvarWriteFrequency As Single = 25

    Private _StressBiasON(11) As Boolean
    Private mvarWriteOn(11) As Boolean
    Private mvarAuxOn(11) As Boolean
    Private _StressBiasUnit(11) As eBiasUnits
    Private _AuxUnit(11) As eBiasUnits
    ''' <summary>
    ''' Column 0 holds the user setting for each head. Column 1 holds the value actually programmed,
    ''' divided back by BiasPercent/100. For example, if BiasPercent is 50 and FindBias settles on
    ''' 0.2, column 1 stores 0.4.
    ''' </summary>
    Private _stressBias(11, 1) As Single
    ''' <summary>
    ''' Same two-column layout as the stress bias: column 0 is the setting, column 1 is the
    ''' programmed aux value divided by AuxBiasPercent/100.
    ''' </summary>
    Private mvarauxbias(11, 1) As Single
    Private mvarMagneticField As Single

    Public Property AuxBiasPercent As Single = 100
    Public Property BiasPercent As Single = 100
    Public Property MeasureAuxR As Boolean = False 'Set if using resistor in place of element to measure current thru resistor

    Dim AuxRes(11) As Single
    Dim RdElgRes(11) As Single 'resistance of stress element measured with lo gain and cal resistor in place of element
    Private _StressOn As eELGPins = eELGPins.gbWrite

    Public Property StressOn() As eELGPins
        Get
            StressOn = _StressOn
        End Get
        Set(ByVal value As eELGPins)
            _StressOn = value
        End Set
    End Property

    Public Property MagneticField() As Single
        Get
            MagneticField = mvarMagneticField
        End Get
        Set(ByVal Value As Single)
            ' A value outside ±|MaximumField| is rejected and the previous field is kept.
            If modMain.ValidateItem(Value, -Math.Abs(qst.SystemParameters.MaximumField), Math.Abs(qst.SystemParameters.MaximumField), TestID & "." & UserName & " : MagneticField") Then mvarMagneticField = Value
        End Set
    End Property

    Public Property StressTime() As Single
        Get
            StressTime = _StressTime
        End Get
        Set(ByVal Value As Single)
            _StressTime = Value
        End Set
    End Property

    Public Property ClampingV() As Single
        Get
            ClampingV = mvarClampingV
        End Get
        Set(ByVal Value As Single)
            mvarClampingV = Value
        End Set
    End Property

    ''' <summary>
    ''' As the Default property, obj(i) is StressBiasON(i). The index must be 0..11.
    ''' </summary>
    Default Public Property StressBiasON(ByVal chanidx As Short) As Boolean
        Get
            StressBiasON = _StressBiasON(chanidx)
        End Get
        Set(ByVal Value As Boolean)
            _StressBiasON(chanidx) = Value
        End Set
    End Property

    Public Property WriteOn(ByVal chanidx As Short) As Boolean
        Get
            WriteOn = mvarWriteOn(chanidx)
        End Get
        Set(ByVal Value As Boolean)
            mvarWriteOn(chanidx) = Value
        End Set
    End Property

    Public Property AuxOn(ByVal chanidx As Short) As Boolean
        Get
            AuxOn = mvarAuxOn(chanidx)
        End Get
        Set(ByVal Value As Boolean)
            mvarAuxOn(chanidx) = Value
        End Set
    End Property

    Public Property StressBiasUnit(ByVal chanidx As Short) As eBiasUnits
        Get
            StressBiasUnit = _StressBiasUnit(chanidx)
        End Get
        Set(ByVal Value As eBiasUnits)
            _StressBiasUnit(chanidx) = Value
        End Set
    End Property

    Public Property AuxUnit(ByVal chanidx As Short) As eBiasUnits
        Get
            AuxUnit = _AuxUnit(chanidx)
        End Get
        Set(ByVal Value As eBiasUnits)
            _AuxUnit(chanidx) = Value
        End Set
    End Property

    Public Property StressBias(ByVal chanidx As Short) As Single
        Get
            StressBias = _stressBias(chanidx, 0)
        End Get
        Set(ByVal Value As Single)
            _stressBias(chanidx, 0) = Value
        End Set
    End Property

    Public Property AuxBias(ByVal chanidx As Short) As Single
        Get
            AuxBias = mvarauxbias(chanidx, 0)
        End Get
        Set(ByVal Value As Single)
            mvarauxbias(chanidx, 0) = Value
        End Set
    End Property

    ''' <summary>
    ''' channum is ignored: every head shares one read mode. The same applies to the bias limits
    ''' below.
    ''' </summary>
    Public Property ReadMode(Optional ByVal channum As Short = 0) As EAuxMode
        Get
            ReadMode = _StressBiasMode
        End Get
        Set(ByVal Value As EAuxMode)
            _StressBiasMode = Value
        End Set
    End Property

    Public Property AuxMode(Optional ByVal channum As Short = 0) As EAuxMode
        Get
            AuxMode = _AuxBiasMode
        End Get
        Set(ByVal Value As EAuxMode)
            _AuxBiasMode = Value
        End Set
    End Property

    Public Property ReadBiasMin(Optional ByVal channum As Short = 0) As Single
        Get
            ReadBiasMin = mvarReadBiasMin
        End Get
        Set(ByVal Value As Single)
            mvarReadBiasMin = Value
        End Set
    End Property

    Public Property ReadBiasMax(Optional ByVal channum As Short = 0) As Single
        Get
            ReadBiasMax = mvarReadBiasMax
        End Get
        Set(ByVal Value As Single)
            mvarReadBiasMax = Value
        End Set
    End Property

    Public Property AuxBiasMin(Optional ByVal channum As Short = 0) As Single
        Get
            AuxBiasMin = _AuxBiasMin
        End Get
        Set(ByVal Value As Single)
            _AuxBiasMin = Value
        End Set
    End Property

    Public Property AuxBiasMax(Optional ByVal channum As Short = 0) As Single
        Get
            AuxBiasMax = _AuxBiasMax
        End Get
        Set(ByVal Value As Single)
            _AuxBiasMax = Value
        End Set
    End Property

    '------------------------------------------------------------------------------------
    'PROPERTY: set the stress write Freq (during write time)
    'PARAMETERS:
    'RETURN VALUE:
    'REQUIREMENTS:
    'PROMISES:
    'EXCEPTION SAFE:
    '------------------------------------------------------------------------------------
    Public Property WriteFrequency() As Single
        Get
            WriteFrequency = mvarWriteFrequency
        End Get
        Set(ByVal Value As Single)
            mvarWriteFrequency = Value
        End Set
    End Property

    Public Property WriteCurrent() As Single
        Get
            WriteCurrent = mvarWriteCurrent
        End Get
        Set(ByVal Value As Single)
            mvarWriteCurrent = Value
        End Set
    End Property

    'PROPERTY: Expected execution time (not including seek time) of the stress test.
    'PARAMETERS: none
    'RETURN VALUE: expected time (seconds) 
    'REQUIREMENTS:
    'PROMISES: Returns expected execution time (not including seek time) of the stress test.
    '             Depends on number of passes, number of samples, etc.
    'EXCEPTION SAFE: yes
    Public ReadOnly Property ExpectedExecutionTime() As Single Implements iStressModule.ExpectedExecutionTime
        Get
            ' Only the stress time is counted.
            ExpectedExecutionTime = StressTime
        End Get
    End Property

    'logic
    'to program a variable bias
    'call FindBias

    '---------------------------------------------------------------
    'SUB     : cls12xConstant CONSTRUCTOR
    'PURPOSE : To initialize table values
    'INPUT   : none
    'OUTPUT  : none
    'NOTES   : see vb help for details on class initialize/terminate
    '---------------------------------------------------------------
    Public Sub New()
        Dim i As Integer
        Dim resultcol As Integer

        Try
            colParameters.Add(New clsTestParam("Bias (%)", "BiasPercent", Me, BiasPercent.GetType(), True, True, Nothing, Nothing))
            colParameters.Add(New clsTestParam("Aux Bias (%)", "AuxBiasPercent", Me, AuxBiasPercent.GetType(), True, True, Nothing, Nothing))
            colParameters.Add(New clsTestParam("Stress Time (s)", "StressTime", Me, StressTime.GetType(), True, True, Nothing, Nothing))
            colParameters.Add(New clsTestParam("Magnetic Field (Oe)", "MagneticField", Me, MagneticField.GetType(), True, True, Nothing, Nothing))

            ' Add the test results to the local results collection.

            RegisterResults2(myNV)

            ' Each of the twelve heads gets a full result table seeded with every registered
            ' result name and the value 0. RunTest can therefore report before any stress has run.
            For i = 0 To UBound(AllResults)
                AllResults(i) = New ResultNet
                AllResults(i).Results.Rows.Clear()
                For resultcol = 0 To colResultNames.Count - 1
                    AllResults(i).Results.Rows.Add(New Object() {colResultNames(resultcol).ResultID, 0})
                Next resultcol
            Next i

        Catch ex As System.Exception
            ExceptionHandler("New", ex, ErrModID)

        End Try
    End Sub

    Private _ReAdjustStressVBias As Boolean = False
    Public Property ReAdjustStressVBias() As Boolean
        Get
            ReAdjustStressVBias = _ReAdjustStressVBias
        End Get
        Set(ByVal value As Boolean)
            _ReAdjustStressVBias = value
        End Set
    End Property

    '-------------------------------------+-------------------------------------
    '       *** cls12xConstant.RunStress ***
    'If Dopartial = 1 or -1 then only part of the stress loop is done (see below)
    'Do partial = 1 then set up the hardware, write path
    'Do partial = -1 then set up the read path, and set up the hardware
    'Do partial = 0 then do partial = 1 and setup the read path
    'Do partial = 2 then non existent
    'Perform the entire stress loop
    '-------------------------------------+-------------------------------------
    Public Function RunStress(Optional ByRef DoPartial As Short = 0) As Single Implements iStressModule.RunStress
        ' The stopwatch, start times, write mask and board order are kept from the setup call for
        ' a DoPartial -1 call that ends the stress.
        Static HdMuxAddr As Short
        Dim oldFreqSynth As Single
        Dim WriteElapsed As Single
        Dim i, j As Short
        Static prWrRdMode As Short
        Dim WorkingHead As Short
        Static StressTimeMs As New CStopWatchMM

        Static WriteStartTime(5) As Single
        Dim ActualTimeMS As Single

        Dim resistancegain As Short
        Dim ReadOnSides(1) As Boolean

        ' Per-head resistances are cleared on every call. Only FindBias fills them again, so a
        ' call that runs no search reports 0 for mV and mW heads.
        ReDim AuxRes(11), RdElgRes(11)

        ' Without START no hardware is changed and the function returns 0.
        If Not qst.QuasiParameters.Start Then
            MsgBox("START must be pressed before running this stress", MsgBoxStyle.Exclamation)
            Return 0
        End If

        Try

            Dim TimeRefresh As Boolean
            ' A new StartDate means a new stress run, so biases are searched again from
            ' ReadBiasMin. With the same StartDate, the column 1 values from the previous call are
            ' reused as they are.
            TimeRefresh = StartDate <> LastStartDate
            LastStartDate = StartDate

            ' DoPartial 1 runs only the setup and leaves the stress running. DoPartial -1 skips
            ' the setup and only measures and ends the stress. DoPartial 0 runs setup, the timed
            ' wait, measurement and restore.
            If DoPartial >= 0 Then
                qst.QuasiParameters.AbortTest = False
                AbortTest = False
                HdMuxAddr = 0
                prWrRdMode = 0

                Dim SelectedBoard As Short = qst.Mux6x.SelectBoard(True)

                oldFreqSynth = qst.SynthBoardParameters.Frequency
                qst.QSTHardware.BiasOnDuringWrite = True
                If WriteFrequency <> 0 Then qst.SynthBoardParameters.Frequency = WriteFrequency
                'find the bias that keeps a constant voltage--seems to only work for devices below a gig???

                For i = 0 To UBound(_StressBiasON)
                    If NeedsBiasAdjust(i, True) Then 'need to adjust the read bias
                        If TimeRefresh Then _stressBias(i, 1) = ReadBiasMin(i) 'change unit stored in here to V
                    Else
                        ' Heads that need no adjustment program their setting directly, so column
                        ' 0 is copied into column 1 on every call. Later code reads only column 1.
                        _stressBias(i, 1) = _stressBias(i, 0) 'output voltage needs to be copied back to real array since real array may have changed (used for V units)
                    End If

                    If NeedsBiasAdjust(i, False) Then 'need to adjust the read bias
                        If TimeRefresh Then mvarauxbias(i, 1) = AuxBiasMin(i)
                    Else
                        mvarauxbias(i, 1) = mvarauxbias(i, 0)
                    End If

                Next i

                ' Bias is switched off on every board before it is changed, so no board carries a
                ' stale bias through the switching.
                qst.Barx2G3Parameters.ReadBias(2) = False 'make sure bias on ch2 and ch1 are both turned off when were done changing bias

                For j = 0 To 5
                    qst.Mux6x.SelectBoard(False) = j 'we want coil to float when turning on or off bias

                    qst.Barx2G3Parameters.RDChan.Bias(2) = 0
                Next j

                For j = 0 To 5
                    If BoardPresent(j) Then

                        ' Head j*2 is the front head and is driven through the Ch2 side. Head
                        ' j*2+1 is the back head and is driven through Ch1. For this reason the
                        ' front head uses index 1 of ShieldVolt and AuxBias, and the back head
                        ' uses index 0.
                        ReadOnSides(0) = qst.OptionsParameters.hdSelect.Value(j * 2, HDSEnum.HDEnab)
                        ReadOnSides(1) = qst.OptionsParameters.hdSelect.Value(j * 2 + 1, HDSEnum.HDEnab)

                        'Clear all results
                        AllResults(j * 2).Results.Rows.Clear()
                        AllResults(j * 2 + 1).Results.Rows.Clear()

                        ' Every source on the board starts off. Only the heads enabled both in
                        ' hdSelect and by their own flags are switched on below.
                        objSystemGhost(j).ShieldDefault = StressOn
                        objSystemGhost(j).ShieldVolt(0) = 0 'ch1 aux current-always turn off
                        objSystemGhost(j).ShieldVolt(1) = 0 'ch2 aux current-always turn off
                        objSystemGhost(j).DefaultReadBiasCh2 = 0
                        objSystemGhost(j).DefaultReadBiasCh1 = 0
                        objSystemGhost(j).ShieldVoltEnable = 0 'always set the default mux address to the write pin
                        objSystemGhost(j).BiasOnInWriteMode = 0
                        objSystemGhost(j).DefaultWriteCurrent = WriteCurrent
                        objSystemGhost(j).AuxBiasMode = AuxMode() 'set the auxsupply mode
                        objSystemGhost(j).ShieldBiasMode = ReadMode() 'set the read bias mode
                        objSystemGhost(j).ClampVoltage = 2

                        If Me.StressBiasON(j * 2) And ReadOnSides(0) Then 'Channel 2 side is enabled and being stressed using a read bias

                            If StressOn = eELGPins.gbWrite Then
                                ' The percent scales the programmed value. For example,
                                ' BiasPercent 80 with column 1 at 0.5 gives 0.4.
                                objSystemGhost(j).DefaultReadBiasCh2 = BiasPercent / 100 * _stressBias(j * 2 + 0, 1)
                                objSystemGhost(j).BiasOnInWriteMode = 1
                            Else
                                objSystemGhost(j).ShieldVolt(1) = BiasPercent / 100 * _stressBias(j * 2 + 0, 1)
                                objSystemGhost(j).ShieldBiasOnInReadMode = 1
                                objSystemGhost(j).ShieldVoltEnable = 1
                            End If

                        End If
                        If Me.StressBiasON(j * 2 + 1) And ReadOnSides(1) Then 'Channel 1 side is enabled and being stressed using a read bias
                            If StressOn = eELGPins.gbWrite Then
                                objSystemGhost(j).DefaultReadBiasCh1 = BiasPercent / 100 * _stressBias(j * 2 + 1, 1)
                                objSystemGhost(j).BiasOnInWriteMode = 1
                            Else
                                objSystemGhost(j).ShieldVolt(0) = BiasPercent / 100 * _stressBias(j * 2 + 1, 1)
                                objSystemGhost(j).ShieldBiasOnInReadMode = 1
                                objSystemGhost(j).ShieldVoltEnable = 1
                            End If

                        End If

                        'set up the bias circuits
                        If AuxOn(j * 2) And ReadOnSides(0) Then objSystemGhost(j).AuxBias(1) = AuxBiasPercent / 100 * mvarauxbias(j * 2 + 0, 1) Else objSystemGhost(j).AuxBias(1) = 0
                        If AuxOn(j * 2 + 1) And ReadOnSides(1) Then objSystemGhost(j).AuxBias(0) = AuxBiasPercent / 100 * mvarauxbias(j * 2 + 1, 1) Else objSystemGhost(j).AuxBias(0) = 0
                        'Note: As an added safely in case we forget to set AuxBiasON to false for a channel...use the HeadSelect function to turn off the aux supply on the non selected side
                        If (AuxOn(2 * j) And ReadOnSides(0)) Or (AuxOn(2 * j + 1) And ReadOnSides(1)) Then
                            objSystemGhost(j).AuxBiasOnInReadMode = 1 'leave aux bias on when switching between ch1/ch2 but turn it off when doing the stress (this code helps a lot when calling get_biastable)
                            objSystemGhost(j).AuxBiasEnable = 1
                        End If

                        qst.Mux6x.SelectBoard(True) = j 'we want coil to float when turning on or off bias

                        'activate bias circuits-draws current compliance on the aux supply and shield voltages
                        If TimeRefresh Then
                            qst.Barx2G3Parameters.ActivateBoard(objSystemGhost(j), 0)
                            AdjustVariableBias(j, objSystemGhost(j))
                        End If

                        ' On a repeated run only mV or mW aux units cause a search again. Read
                        ' units reuse column 1 without a search.
                        If (Not TimeRefresh) And (AuxUnit(2 * j) = eBiasUnits.mW Or AuxUnit(2 * j + 1) = eBiasUnits.mW Or AuxUnit(2 * j) = eBiasUnits.mV Or AuxUnit(2 * j + 1) = eBiasUnits.mV) Then
                            qst.Barx2G3Parameters.ActivateBoard(objSystemGhost(j), 0) 'Need to turn on the aux current for mW and mV Stress
                            AdjustVariableBias(j, objSystemGhost(j)) 'Need to adjust the aux current for mW and mV stress
                        End If

                        ' This applies the board settings, including any values the search just
                        ' produced.
                        qst.Barx2G3Parameters.ActivateBoard(objSystemGhost(j), 0) 'go back to old settings

                        If (WriteOn(j * 2) And ReadOnSides(0)) Or (WriteOn(j * 2 + 1) And ReadOnSides(1)) Then 'add to write pins if this is a drive stress
                            ' HdMuxAddr ends as the highest write board. The two loops below start
                            ' from the board after it.
                            HdMuxAddr = j 'this will be used below when resetting heads
                            ' Bit j marks board j as a write board. The register write shifts this
                            ' mask into bits 8..13, which is the mask &H3F00. For example, boards
                            ' 0 and 2 give 5, which is written as &H0500.
                            prWrRdMode = prWrRdMode Or (1 << (j And &HF)) 'add this head to the list of write heads

                            ' Both sides writing uses servo mode. Front only selects channel 1 and
                            ' back only selects channel 0. The write current is recorded as 0 on a
                            ' side that does not write.
                            If WriteOn(j * 2) And ReadOnSides(0) And (WriteOn(j * 2 + 1) And ReadOnSides(1)) Then
                                qst.Barx2G3Parameters.ServoMode = True
                                qst.CurPreampParameters.RaisePreampEvent("ServoMode ON")
                                AllResults(j * 2).AddResult2(myNV.WrCur, WriteCurrent, 1, False)
                                AllResults(j * 2 + 1).AddResult2(myNV.WrCur, WriteCurrent, 1, False)
                            ElseIf WriteOn(j * 2) And ReadOnSides(0) Then
                                qst.Barx2G3Parameters.SelectChannel = 1
                                AllResults(j * 2).AddResult2(myNV.WrCur, WriteCurrent, 1, False)
                                AllResults(j * 2 + 1).AddResult2(myNV.WrCur, 0, 1, False)
                            ElseIf WriteOn(j * 2 + 1) And ReadOnSides(1) Then
                                qst.Barx2G3Parameters.SelectChannel = 0
                                AllResults(j * 2).AddResult2(myNV.WrCur, 0, 1, False)
                                AllResults(j * 2 + 1).AddResult2(myNV.WrCur, WriteCurrent, 1, False)
                            Else
                                AllResults(j * 2).AddResult2(myNV.WrCur, 0, 1, False)
                                AllResults(j * 2 + 1).AddResult2(myNV.WrCur, 0, 1, False)
                            End If
                        Else
                            AllResults(j * 2).AddResult2(myNV.WrCur, 0, 1, False)
                            AllResults(j * 2 + 1).AddResult2(myNV.WrCur, 0, 1, False)
                        End If
                    End If
                Next j

                'head select modes
                qst.Mux6x.SetRegBits(REGS.INT6xTESTENABLE, REGBITS.int6xTESTEN_RW, prWrRdMode << 8)

                ' With a WriteFrequency of 0 the synthesizer frequency is left unchanged and the
                ' oscillator stays off.
                qst.QSTHardware.OscSwitch = (WriteFrequency <> 0)
                ' Any write board puts the hardware in write-only mode. After the stress it goes
                ' back to partial mode.
                If prWrRdMode Then qst.QSTHardware.PrWrRdMode = 0 'set to write only mode

                If MagneticField <> 0 Then
                    qst.QSTHardware.SetField(qst.QSTHardware.FieldChannel, MagneticField)
                End If

                Dim MeasuredField As Single
                ' The field read back here is recorded in the results, not the set value.
                MeasuredField = qst.QSTHardware.GetField(qst.QSTHardware.FieldChannel)

                ' This visits all six boards exactly once, starting with the board after the last
                ' write board and wrapping with Mod 6. For example, HdMuxAddr = 3 gives i = 4..9,
                ' which is boards 4, 5, 0, 1, 2, 3. With no write board, HdMuxAddr stays 0 and the
                ' order starts at board 1.
                For i = HdMuxAddr + 1 To HdMuxAddr + 1 + 5
                    Dim FrontHd As Short
                    Dim BackHd As Short
                    Dim BoardNum As Short

                    FrontHd = (i Mod 6) * 2
                    BackHd = (FrontHd + 1)

                    qst.CurPreampParameters.RaisePreampEvent("IdleHeadSelectOFF")
                    ' The stopwatch is reset only for the first board. Each later board's start
                    ' offset is kept in WriteStartTime so that its end time can be measured from
                    ' its own start.
                    If i = HdMuxAddr + 1 Then StressTimeMs.Reset() 'reset the stress time when we are starting the stress on this head
                    BoardNum = i Mod 6
                    WriteStartTime(BoardNum) = StressTimeMs.ElapsedTimems() 'record the time each board started stressing (not all boards start stressing at same time)
                    If BoardPresent(BoardNum) Then
                        qst.Mux6x.SelectBoard(True) = BoardNum 'we want coil to float when turning on or off bias
                        WorkingHead = BoardNum * 2
                        ' Only one head per board is selected, and the front head takes
                        ' precedence.
                        If WriteOn(WorkingHead) Then
                            qst.Barx2G3Parameters.HeadSelect(WorkingHead, True)
                        ElseIf WriteOn(WorkingHead + 1) Then
                            qst.Barx2G3Parameters.HeadSelect(WorkingHead + 1, True)
                        End If
                        qst.Barx2G3Parameters.ReadBiasNew(2, objSystemGhost(BoardNum)) = True

                        If StressOn = eELGPins.gbWrite Then
                            AllResults(FrontHd).AddResult2(myNV.StressBias, (0.01 * BiasPercent * _stressBias(BoardNum * 2, 1)).ToString("F4"), 1, False)
                            AllResults(BackHd).AddResult2(myNV.StressBias, (0.01 * BiasPercent * _stressBias(BoardNum * 2 + 1, 1)).ToString("F4"), 1, False)
                        Else
                            AllResults(FrontHd).AddResult2(myNV.StressBias, (0.01 * BiasPercent * _stressBias(BoardNum * 2, 1)).ToString("F4"), 1, False)
                            AllResults(BackHd).AddResult2(myNV.StressBias, (0.01 * BiasPercent * _stressBias(BoardNum * 2 + 1, 1)).ToString("F4"), 1, False)
                        End If
                        AllResults(FrontHd).AddResult2(myNV.RBias, objSystemGhost(BoardNum).DefaultReadBiasCh2.ToString("F4"), 1, False)
                        AllResults(BackHd).AddResult2(myNV.RBias, objSystemGhost(BoardNum).DefaultReadBiasCh1.ToString("F4"), 1, False)
                        AllResults(FrontHd).AddResult2(myNV.AuxBias, objSystemGhost(BoardNum).AuxBias(1).ToString("F4"), 1, False)
                        AllResults(BackHd).AddResult2(myNV.AuxBias, objSystemGhost(BoardNum).AuxBias(0).ToString("F4"), 1, False)
                        AllResults(FrontHd).AddResult2(myNV.MagField, MeasuredField.ToString("F4"), 1, False)
                        AllResults(BackHd).AddResult2(myNV.MagField, MeasuredField.ToString("F4"), 1, False)
                    End If
                    qst.CurPreampParameters.RaisePreampEvent("IdleHeadSelectON")
                Next i
            End If

            RaiseEvent UpdateElapsedTime("")
            ' The common wait ends 100 ms before the nominal time. For example, StressTime 10
            ' gives 9900 ms. Each board is then held in the loop below until its own full time has
            ' passed.
            WriteElapsed = 1000 * StressTime - 100 'in miliseconds
            If DoPartial = 0 Then
                While (StressTimeMs.ElapsedTimems() < WriteElapsed) And (Not qst.QuasiParameters.AbortTest)
                    RaiseEvent UpdateElapsedTime((StressTimeMs.ElapsedTimems() / 1000).ToString("F2"))
                    Application.DoEvents()
                    ' In current mode on the write pin the bias is always corrected during the
                    ' wait. In other cases it is corrected only when ReAdjustStressVBias is set.
                    If ReAdjustStressVBias Or (_StressBiasMode = EAuxMode.AuxCurrent And StressOn = eELGPins.gbWrite) Then
                        ' No correction is started in the last 60 ms, so the correction does not
                        ' overlap the end of the stress.
                        If StressTimeMs.ElapsedTimems() + 60 < WriteElapsed Then 'make sure there is at least 60 ms of stress end...don't want to break IH loop
                            ReAdjustStressBias()
                        End If
                    End If
                End While
            End If
            If DoPartial <= 0 Then
                If prWrRdMode Then
                    qst.QSTHardware.PrWrRdMode = 1  'set to partial mode
                End If

                'reset the heads
                For i = HdMuxAddr + 1 To HdMuxAddr + 1 + 5
                    Dim FrontHd As Short
                    Dim BackHd As Short
                    Dim BoardNum As Short
                    FrontHd = (i Mod 6) * 2
                    BackHd = FrontHd + 1
                    BoardNum = i Mod 6
                    qst.Mux6x.SelectBoard(True) = BoardNum

                    ' The gain is saved per board because measuring switches to gain 4. It is
                    ' restored below.
                    resistancegain = qst.Barx2G3Parameters.ResistanceGainSelect 'Save Gain and restore at the end
                    If MeasureAuxR Or MeasureStressRes Then 'Use the best gain for measuring voltage thru the resistor or stress device
                        qst.Barx2G3Parameters.ResistanceGainSelect = 4
                    End If
                    If MeasureStressRes And ReadMode() <> EAuxMode.AuxCurrent Then 'read is configured as a voltage bias
                        If StressOn = eELGPins.gbWrite Then
                            ' For example, a reading of 0.05 with a programmed bias of 0.5 gives
                            ' 1000 * 0.05 / 0.5 = 100.
                            Dim Ch2res As Single = 1000 * qst.QSTHardware.HReadLoGain(1, 100, 0) / (0.01 * BiasPercent * _stressBias(BoardNum * 2 + 0, 1)) 'use lo gain reading the the bias
                            Dim Ch1res As Single = 1000 * qst.QSTHardware.HReadLoGain(0, 100, 0) / (0.01 * BiasPercent * _stressBias(BoardNum * 2 + 1, 1)) 'use lo gain reading the the bias
                            Select Case StressBiasUnit(FrontHd)
                                Case eBiasUnits.mA
                                    AllResults(FrontHd).AddResult2(myNV.StrDevRes, Ch2res.ToString("F2"), 1, False)
                                Case eBiasUnits.mV, eBiasUnits.mW
                                    ' For mV and mW heads the resistance found by the bias search
                                    ' is reported instead of a new reading.
                                    AllResults(FrontHd).AddResult2(myNV.StrDevRes, RdElgRes(FrontHd), 1, False) 'Measured resistance of the device with lo gain and a calibration resistor in place of the device
                            End Select
                            Select Case StressBiasUnit(BackHd)
                                Case eBiasUnits.mA
                                    AllResults(BackHd).AddResult2(myNV.StrDevRes, Ch1res.ToString("F2"), 1, False)
                                Case eBiasUnits.mV, eBiasUnits.mW
                                    AllResults(BackHd).AddResult2(myNV.StrDevRes, RdElgRes(BackHd), 1, False) 'Measured resistance of the device with lo gain and a calibration resistor in place of the device
                            End Select
                        Else
                            Dim origMuxAddr As Short = qst.Barx2G3Parameters.MuxAddr
                            qst.Barx2G3Parameters.MuxAddr = StressDeviceMuxAddr(StressOn, False)
                            ' A shield voltage of 0 makes this Single division give Infinity or
                            ' NaN, not an exception.
                            Dim Ch2res As Single = qst.QSTHardware.HReadLoGain(1, 10, 0) / (objSystemGhost(BoardNum).ShieldVolt(1) * 0.001)
                            Dim Ch1res As Single = qst.QSTHardware.HReadLoGain(0, 10, 0) / (objSystemGhost(BoardNum).ShieldVolt(0) * 0.001)
                            Select Case StressBiasUnit(FrontHd)
                                Case eBiasUnits.mA
                                    AllResults(FrontHd).AddResult2(myNV.StrDevRes, Ch2res.ToString("F2"), 1, False)
                                Case eBiasUnits.mV, eBiasUnits.mW
                                    AllResults(FrontHd).AddResult2(myNV.StrDevRes, RdElgRes(FrontHd), 1, False) 'Measured resistance of the device with lo gain and a calibration resistor in place of the device
                            End Select
                            Select Case StressBiasUnit(BackHd)
                                Case eBiasUnits.mA
                                    AllResults(BackHd).AddResult2(myNV.StrDevRes, Ch1res.ToString("F2"), 1, False)
                                Case eBiasUnits.mV, eBiasUnits.mW
                                    AllResults(BackHd).AddResult2(myNV.StrDevRes, RdElgRes(BackHd), 1, False) 'Measured resistance of the device with lo gain and a calibration resistor in place of the device
                            End Select
                            qst.Barx2G3Parameters.MuxAddr = origMuxAddr
                        End If
                    Else
                        ' Infinity is the text recorded when the resistance was not measured.
                        AllResults(FrontHd).AddResult2(myNV.StrDevRes, Single.PositiveInfinity.ToString, 1, False)
                        AllResults(BackHd).AddResult2(myNV.StrDevRes, Single.PositiveInfinity.ToString, 1, False)
                    End If
                    ' The aux resistance is measured only when aux is not in current mode. For mA
                    ' heads it is read now; for mV and mW heads the value from the search is used.
                    If MeasureAuxR And AuxMode() <> EAuxMode.AuxCurrent Then 'aux is configured as a voltage bias
                        Dim origMuxAddr As Short = qst.Barx2G3Parameters.MuxAddr
                        qst.Barx2G3Parameters.MuxAddr = AuxChanMuxAddr(True)
                        Select Case AuxUnit(FrontHd)
                            Case eBiasUnits.mA
                                AllResults(FrontHd).AddResult2(myNV.StrAuxRes, System.Math.Round(qst.QSTHardware.HReadLoGain(1, 10, 0) / (objSystemGhost(BoardNum).AuxBias(1) * 0.001), 3), 1, False)
                            Case eBiasUnits.mV, eBiasUnits.mW
                                AllResults(FrontHd).AddResult2(myNV.StrAuxRes, AuxRes(FrontHd), 1, False)
                        End Select

                        Select Case AuxUnit(BackHd)
                            Case eBiasUnits.mA
                                AllResults(BackHd).AddResult2(myNV.StrAuxRes, System.Math.Round(qst.QSTHardware.HReadLoGain(0, 10, 0) / (objSystemGhost(BoardNum).AuxBias(0) * 0.001), 3), 1, False)
                            Case eBiasUnits.mV, eBiasUnits.mW
                                AllResults(BackHd).AddResult2(myNV.StrAuxRes, AuxRes(BackHd), 1, False)
                        End Select
                        qst.Barx2G3Parameters.MuxAddr = origMuxAddr
                    Else
                        AllResults(FrontHd).AddResult2(myNV.StrAuxRes, Single.PositiveInfinity.ToString, 1, False)
                        AllResults(BackHd).AddResult2(myNV.StrAuxRes, Single.PositiveInfinity.ToString, 1, False)
                    End If

                    If MeasureAuxR Or MeasureStressRes Then qst.Barx2G3Parameters.ResistanceGainSelect = resistancegain

                    'wait till stress time is done
                    WriteElapsed = 1000 * StressTime + WriteStartTime(i Mod 6) 'specific time this board should be done stressing
                    ' This waits until StressTime has passed since this board started. For
                    ' example, StressTime 5 with a start at 240 ms waits until 5240 ms. Boards
                    ' that started later are switched off later. With DoPartial nonzero there is
                    ' no wait.
                    While (StressTimeMs.ElapsedTimems() < WriteElapsed) And (Not AbortTest) And (DoPartial = 0)
                    End While
                    ActualTimeMS = StressTimeMs.ElapsedTimems() - WriteStartTime(i Mod 6) 'actual time the board was stressing
                    RaiseEvent UpdateElapsedTime((ActualTimeMS / 1000).ToString("F2"))

                    'end the stress
                    qst.Barx2G3Parameters.ReadBias(2) = False
                    ' Duration is this board's own actual stress time in seconds.
                    AllResults(FrontHd).AddResult2(myNV.Dur, ActualTimeMS / 1000, 1, False)
                    AllResults(BackHd).AddResult2(myNV.Dur, ActualTimeMS / 1000, 1, False)
                    qst.Barx2G3Parameters.ServoMode = False
                    qst.CurPreampParameters.RaisePreampEvent("ServoMode OFF")
                Next i
                qst.QSTHardware.OscSwitch = False
                If MagneticField <> 0 Then
                    qst.QSTHardware.SetField(qst.QSTHardware.FieldChannel, 0)
                End If
            End If

            ' The write frequency and the bias-during-write setting are restored only after a full
            ' run. A DoPartial 1 run leaves the stress running.
            If DoPartial = 0 Then
                qst.SynthBoardParameters.Frequency = oldFreqSynth
                qst.QSTHardware.BiasOnDuringWrite = qst.SystemParameters.BiasOnInWriteMode
            End If
            If DoPartial <= 0 Then
                ResetSystemParameters(False)
                ' CurrentHead \ 2 is the board of the current head, so the board is selected again
                ' before its normal read bias is applied.
                qst.Mux6x.SelectBoard(True) = qst.QuasiParameters.CurrentHead \ 2
                qst.Barx2G3Parameters.ReadBiasNew(2, qst.SystemParameters) = True
            End If
            Return StressTime
        Catch ex As System.Exception
            ExceptionHandler("RunStress", ex, ErrModID)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' For the board idx, this searches the mV or mW biases of its front head and then its back
    ''' head. The results are written into the board's ghost settings. The front head uses FindBias
    ''' channel 3 for read and channel 1 for aux; the back head uses channels 2 and 0.
    ''' </summary>
    Private Sub AdjustVariableBias(ByRef idx As Short, ByRef systemghostObj As clsSystemGhost)
        Dim newbias As Single
        Dim j As Short
        Dim sendsystemghostobj As Boolean

        Try
            'Adjust Front, Constant Voltage
            j = idx * 2
            If (NeedsBiasAdjust(j, True) Or NeedsBiasAdjust(j, False)) Then
                qst.Barx2G3Parameters.ReadBiasNew(1, systemghostObj) = True
                sendsystemghostobj = True
            End If

            If NeedsBiasAdjust(j, True) Then
                newbias = FindBias(3, BiasPercent / 100 * _stressBias(j, 0), StressBiasUnit(j), "RD", j)
                ' Dividing by the percent keeps column 1 in setting units, because the programming
                ' code multiplies by the percent again.
                _stressBias(j, 1) = newbias / (BiasPercent / 100) 'used when reading
                If StressOn = eELGPins.gbWrite Then
                    qst.Barx2G3Parameters.AuxBias(CType(7, eDACCHAN)) = 0
                    systemghostObj.DefaultReadBiasCh2 = newbias
                Else
                    qst.Barx2G3Parameters.AuxBias(CType(3, eDACCHAN)) = 0 'ch1 default aux supply
                    systemghostObj.ShieldVolt(1) = newbias
                End If
            End If
            If NeedsBiasAdjust(j, False) Then
                newbias = FindBias(1, AuxBiasPercent / 100 * mvarauxbias(j, 0), AuxUnit(j), "AUX", j)
                mvarauxbias(j, 1) = newbias / (AuxBiasPercent / 100) 'used when reading
                qst.Barx2G3Parameters.AuxBias(eDACCHAN.Ch2Aux) = 0 'ch2 default aux supply
                systemghostObj.AuxBias(1) = newbias 'in the aux supply mode set the aux current
            End If

            'Adjust Back, Constant Voltage
            j = idx * 2 + 1
            If (NeedsBiasAdjust(j, True) Or NeedsBiasAdjust(j, False)) Then
                qst.Barx2G3Parameters.ReadBiasNew(0, systemghostObj) = True
                sendsystemghostobj = True
            End If

            If NeedsBiasAdjust(j, True) Then
                newbias = FindBias(2, BiasPercent / 100 * _stressBias(j, 0), StressBiasUnit(j), "RD", j)
                _stressBias(j, 1) = newbias / (BiasPercent / 100)

                If StressOn = eELGPins.gbWrite Then
                    qst.Barx2G3Parameters.AuxBias(CType(6, eDACCHAN)) = 0 'ch2 default aux supply
                    systemghostObj.DefaultReadBiasCh1 = newbias
                Else
                    qst.Barx2G3Parameters.AuxBias(CType(2, eDACCHAN)) = 0 'ch2 default aux supply
                    systemghostObj.ShieldVolt(0) = newbias
                End If
            End If
            If NeedsBiasAdjust(j, False) Then
                newbias = FindBias(0, AuxBiasPercent / 100 * mvarauxbias(j, 0), AuxUnit(j), "AUX", j)
                mvarauxbias(j, 1) = newbias / (AuxBiasPercent / 100) 'used when reading
                qst.Barx2G3Parameters.AuxBias(eDACCHAN.Ch1Aux) = 0 'ch2 default aux supply
                systemghostObj.AuxBias(0) = newbias 'ch2 default aux supply
            End If

            If sendsystemghostobj Then qst.Barx2G3Parameters.ReadBiasNew(2, systemghostObj) = False 'force a reset

        Catch ex As Exception
            ExceptionHandler("AdjustVariableBias", ex, ErrModID)
        End Try
    End Sub

    'hdnum is head number (0-11)
    'readnotaux is true for a read bias (V or mW); false for Aux voltage or current
    Private Function NeedsBiasAdjust(ByRef hdnum As Short, ByRef readnotaux As Boolean) As Boolean
        ' Only mV and mW units (unit not 0) in a mode other than AuxCurrent need a search. mA
        ' settings are programmed directly.
        NeedsBiasAdjust = False

        If readnotaux Then
            'only adjust for constant V or W?
            If Me.StressBiasON(hdnum) And Me.StressBiasUnit(hdnum) <> eBiasUnits.mA And ReadMode() <> EAuxMode.AuxCurrent Then
                NeedsBiasAdjust = True
            End If
        Else
            If (AuxOn(hdnum)) And (AuxUnit(hdnum) <> eBiasUnits.mA) And (Me.AuxMode() <> EAuxMode.AuxCurrent) Then
                NeedsBiasAdjust = True
            End If
        End If
    End Function

    ''' <summary>
    ''' auxChan 0 and 1 go straight to DAC 0 and 1. Channels 2 and 3 map to DAC 6 and 7 when
    ''' stressing on the write pin, and to DAC 2 and 3 otherwise. For example, auxChan 3 goes to DAC
    ''' 7 on the write pin and to DAC 3 on another pin.
    ''' </summary>
    Private Sub SetBiasLL(ByVal auxChan As Short, ByRef bias As Single)
        If (auxChan \ 2) = 0 Then
            qst.Barx2G3Parameters.AuxBias(CType(auxChan Mod 2, eDACCHAN)) = bias
        Else
            If StressOn = eELGPins.gbWrite Then
                qst.Barx2G3Parameters.AuxBias(CType(6 + (auxChan Mod 2), eDACCHAN)) = bias
            Else
                qst.Barx2G3Parameters.AuxBias(CType(2 + (auxChan Mod 2), eDACCHAN)) = bias
            End If
        End If
    End Sub

    'Function uses RDAuxCh to send the bias
    'call it BIAS or CONST...RD/AUX   (short)auxchan is channel number 0-5 (0&1 write, 2&3 ch2, 4&5 ch1)
    'Sets bias to required value
    'Bias Range for RD (Ch2, Ch1): 500 nA-4 uA
    'Bias Range for RD for SH (Ch2, Cha1): 100 nA - 3 MA
    '  (Sel Gain 0)0-1000 = 10 nA resolution
    'Bias Range for AUX (Ch2, Ch1, And Wr): 30 nA-150 uA
    '  (Sel Gain 0)0-5000= 30 nA
    '  (Sel Gain 0)0-10000=60 nA
    'returns the output bias value (Volts for ch2 and Ch1; Current for Wr)
    Public Function FindBias(ByRef auxchan As Short, ByRef Bias As Single, ByRef biasunit As Short, ByVal RDorAUX As String, ByVal idx As Short) As Single
        ' The search sets an estimate, reads the voltage at low gain, computes the resistance, and
        ' derives the next estimate from Ohm's law (mV) or from P = I²R (mW).
        Dim elgres As Single 'resistance of the element
        Dim j As Short
        Dim resistancegain As Short
        Dim oldmuxaddr As Short
        Dim irbiasgain As Single
        Dim imbiasgain As Single
        Dim maxbiasvoltage As Single
        Dim elgvolt As Single
        ' The first two passes are damped to 50% and 90% of the computed value so the first steps
        ' do not overshoot. stepfactor is indexed by the pass count j, which the loop limits to
        ' 0..5.
        Dim stepfactor() As Single = {0.5F, 0.9F, 1, 1, 1, 1}
        Dim EstimateBias As Single
        Dim sign As Short
        Dim MinBias As Single

        resistancegain = qst.Barx2G3Parameters.ResistanceGainSelect 'Need to restore gain after this routine (need low gain)
        oldmuxaddr = qst.Barx2G3Parameters.MuxAddr 'mux control is used to select which device to apply the bias voltage/current to (Elg or ShieldR)
        FindBias = 0
        'set the bias on aux channel to met the required setting
        Try

            If biasunit = eBiasUnits.mA Then
                SetBiasLL(auxchan, Bias) 'Mode--Aux Current
            Else
                If (auxchan \ 2) = 0 Then
                    qst.Barx2G3Parameters.MuxAddr = MUXCOMBO.DFH4PT 'write channel
                Else
                    qst.Barx2G3Parameters.MuxAddr = StressDeviceMuxAddr(StressOn, False)
                End If
                ' One DAC step: the channel full scale divided by 32768. The loop stops once a
                ' change would be smaller than half a step.
                irbiasgain = qst.Barx2G3Parameters.AuxBiasMaxVal(auxchan, EAuxMode.None) / 32768.0!  'max value/fs
                qst.Barx2G3Parameters.ResistanceGainSelect = 4
                ' Gain 4 was just selected, so this is 5000. imbiasgain is then about 0.153 per
                ' step, and a reading within 3 steps of the target ends the loop.
                maxbiasvoltage = MaxVoltage()  'no gain

                imbiasgain = maxbiasvoltage / 32768.0!
                elgvolt = Bias 'desired voltage across the element

                ' A target of 0 counts as negative here, so the minimum magnitude below becomes
                ' -0.001.
                If elgvolt > 0 Then sign = 1 Else sign = -1 'sign of the current

                MinBias = ReadBiasMin()
                If biasunit = eBiasUnits.mV Then 'aux voltage--keep the output voltage constant
                    Do
                        ' The first pass applies ReadBiasMin, even for an AUX search. Every later
                        ' pass applies the value computed in the pass before.
                        EstimateBias = MinBias 'need to jump start the estimate (find resistance and current first)
                        SetBiasLL(auxchan, EstimateBias)
                        ' The DAC has already received the 0. The 0.001 only avoids dividing by
                        ' zero in the resistance.
                        If EstimateBias = 0 Then EstimateBias = 0.001
                        ' auxchan Mod 2 picks the reading channel: 1 for the front head (channels
                        ' 3 and 1), 0 for the back head (channels 2 and 0).
                        elgres = ((1000 * qst.QSTHardware.HReadLoGain(auxchan Mod 2, 100, 0)) / EstimateBias)
                        If elgres = 0 Then elgres = 0.001

                        ' For example, a target of 100 with 200 measured gives 0.5, damped to 0.25
                        ' on the first pass.
                        MinBias = elgvolt / elgres * stepfactor(j) 'based on Ohm's law
                        If Math.Abs(MinBias) < 0.001 Then MinBias = sign * 0.001
                        Select Case RDorAUX
                            Case "RD"

                                'limit to min and max value
                                If Math.Abs(MinBias) > ReadBiasMax() Then
                                    MinBias = sign * ReadBiasMax()
                                End If
                            Case "AUX"
                                'limit to min and max value
                                If Math.Abs(MinBias) > AuxBiasMax() Then
                                    MinBias = sign * AuxBiasMax()
                                End If
                        End Select
                        'make sure bias is not larger than full scale
                        If Math.Abs(MinBias) > irbiasgain * 32768 Then
                            MinBias = sign * irbiasgain * 32768 'limiting factor for this device
                        End If

                        j = j + 1 '6 iterations
                    Loop Until (Math.Abs(MinBias - EstimateBias) < irbiasgain / 2) _
                        Or (elgres * EstimateBias < (elgvolt + imbiasgain * 3) And elgres * EstimateBias > (elgvolt - imbiasgain * 3)) _
                        Or elgres * EstimateBias > maxbiasvoltage _
                        Or j > 5
                    ' The estimate that was last applied is returned, not the last value computed.
                    ' This keeps the returned value equal to what the hardware is set to.
                    FindBias = EstimateBias 'record the output bias

                Else 'power--keep the output power constant (Oersted's Formula)
                    Do
                        EstimateBias = MinBias
                        SetBiasLL(auxchan, EstimateBias)
                        If EstimateBias = 0 Then EstimateBias = 0.001
                        ' Abs keeps the resistance positive when the current is negative, so the
                        ' square root below always has a non-negative argument.
                        elgres = 1000 * Math.Abs(qst.QSTHardware.HReadLoGain(auxchan Mod 2, 100, 0) / EstimateBias)
                        If elgres = 0 Then elgres = 0.001
                        'in Ohm's abs(current) yeilds a neg. resitance if we don't use this...Oersted's formula: the current thru a conductor produces a magnetic field (B=I/10r)
                        MinBias = sign * 1000 * (Math.Abs(elgvolt * 0.001) / elgres) ^ 0.5 * stepfactor(j) 'based on Oersted's Formula (factor of 1000 converts current to mA)

                        If Math.Abs(MinBias) < 0.001 Then MinBias = sign * 0.001
                        Select Case RDorAUX
                            Case "RD"
                                'limit to min and max value
                                If Math.Abs(MinBias) > ReadBiasMax() Then MinBias = sign * ReadBiasMax()
                            Case "AUX"
                                'limit to min and max value
                                If Math.Abs(MinBias) > AuxBiasMax() Then MinBias = sign * AuxBiasMax()
                        End Select
                        'make sure bias is not larger than full scale
                        If Math.Abs(MinBias) > irbiasgain * 32768 Then
                            MinBias = sign * irbiasgain * 32768 'limiting factor for this device
                        End If

                        j = j + 1 '6 iterations
                    Loop Until (Math.Abs(MinBias - EstimateBias) < irbiasgain / 2) _
                        Or (Math.Abs(1000 * (Math.Abs(elgvolt * 0.001 * elgres)) ^ 0.5 - EstimateBias * elgres) < imbiasgain * 3) _
                        Or elgres * EstimateBias > maxbiasvoltage _
                        Or j > 5

                    FindBias = EstimateBias 'record the output bias
                End If
            End If

            ' The last measured resistance is kept per head for the result table. In mA units
            ' nothing was measured, so 0 is stored and 0 is returned.
            Select Case RDorAUX
                Case "RD"
                    RdElgRes(idx) = elgres
                Case "AUX"
                    AuxRes(idx) = elgres
                Case Else
                    Throw New System.Exception("Unknown type: RDorAUX")
            End Select
        Catch ex As System.Exception
            ExceptionHandler("FindBias", ex, ErrModID)
        Finally
            ' The mux address and gain are restored even when the search throws. The callers
            ' depend on the board being left as it was found.
            qst.Barx2G3Parameters.MuxAddr = oldmuxaddr
            qst.Barx2G3Parameters.ResistanceGainSelect = resistancegain 'Need to restore gain after this routine (need low gain)
        End Try
    End Function

    ''' <summary>
    ''' Full-scale voltage for each gain code. Gain 4 and any unknown code give 5000.
    ''' </summary>
    Private Function MaxVoltage() As Single
        Select Case qst.Barx2G3Parameters.ResistanceGainSelect
            Case eResGain.ResGain0 'gain0--x1
                MaxVoltage = 3000
            Case eResGain.ResGain1 'gain1--x3
                MaxVoltage = 1000
            Case eResGain.ResGain2 'gain2--x10
                MaxVoltage = 300
            Case eResGain.ResGain3 'gain3--x30
                MaxVoltage = 100
            Case Else 'gain4--x0.5
                MaxVoltage = 5000
        End Select
    End Function

    ''' <summary>
    ''' Picks the gain with the smallest full scale that still holds VmV. For example, 500 gives
    ''' gain 1 (1000), and 50 gives gain 3 (100).
    ''' </summary>
    Private Function BestGain(ByVal VmV As Single) As Short
        If VmV >= 3000 Then
            BestGain = 4
        ElseIf VmV >= 1000 Then
            BestGain = 0
        ElseIf VmV >= 300 Then
            BestGain = 1
        ElseIf VmV >= 100 Then
            BestGain = 2
        Else
            BestGain = 3
        End If
    End Function

    '---------------------------------------------------------------
    'SUB     : Finalize
    'PURPOSE : To perform termination initializations of object
    'INPUT   : none
    'OUTPUT  : none
    'NOTES   : see vb help for details on class initialize/terminate
    '---------------------------------------------------------------
    Public Sub FinalCleanup() Implements iStressModule.FinalCleanup

    End Sub

    '--------------------------------------------------------------------------------------
    'FUNCTION: CheckRecords function for the clsTest base class
    '--------------------------------------------------------------------------------------
    Public Overrides Function CheckRecords(ByVal NewDBase As String) As List(Of Short)
        Return MyBase.GenericCheckRecords(NewDBase, MyMainTable)
    End Function

    Public Overrides Sub ClearResults(Optional ByVal doRefreshPlot As Boolean = False)
        colResults.Clear()
        RaiseResultsCleared(doRefreshPlot)
    End Sub

    Public Overrides ReadOnly Property ContainsGraph() As Short
        Get
            ContainsGraph = GraphType.None 'does not contain a graph
        End Get
    End Property

    Public Overrides ReadOnly Property ContainsResultPerCycle() As Boolean
        Get
            ContainsResultPerCycle = False
        End Get
    End Property

    Public Overrides ReadOnly Property DualChannelCapable() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property FeatureVector() As UInt32
        Get
            FeatureVector = 115
        End Get
    End Property

    '--------------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------
    Public Overrides Sub RemoveRecord()
        Try
            GenericRemoveRecord(Dbptr, MyMainTable)
            GenericRemoveRecord(Dbptr, PerChTable)
            Dbptr = Nothing
        Catch ex As System.Exception
            ExceptionHandler("RemoveRecord", ex, ErrModID)
        End Try
    End Sub

    '-------------------------------------+-------------------------------------
    '                 *** Public Sub RestoreParameters***
    ' purpose        : restores test parameters from stored MDB
    '                  called in format.frm
    ' caveats        : greenladles is not gbread from the mdb..
    '-------------------------------------+-------------------------------------
    Public Overrides Sub RestoreParameters()
        ' Without a database the current in-memory settings stay as they are.
        If Dbptr Is Nothing Then Exit Sub
        Try
            Dbptr.Open()
            Dim cmdSelect As New OleDbCommand("SELECT * FROM " & MyMainTable & " WHERE Setup=?", Dbptr)
            cmdSelect.Parameters.AddWithValue("@Setup", Setup)
            Dim dread As OleDbDataReader
            cmdSelect.ExecuteScalar()
            dread = cmdSelect.ExecuteReader()
            ' A missing setup row is inserted with the database defaults and read again, so the
            ' field reads below always have a row.
            If Not dread.Read Then 'row is missing, create a new row with the default values
                dread.Close()
                Dim cmd As New OleDbCommand("INSERT INTO " & MyMainTable & " (Setup) VALUES (?)", Dbptr)
                cmd.Parameters.AddWithValue("@Setup", Setup)
                cmd.ExecuteNonQuery()
                cmdSelect.ExecuteNonQuery()
                dread = cmdSelect.ExecuteReader()
                dread.Read()
            End If


            If dread IsNot Nothing Then
                _StressTime = CSng(dread.Item("Interval"))
                mvarWriteCurrent = CSng(dread.Item("WriteCurrent"))
                mvarWriteFrequency = CSng(dread.Item("WriteFreq"))

                ' ReadMode is stored one higher than the enum, with 0 meaning None. For example, a
                ' stored 3 becomes enum value 2. StoreParameters writes the same offset.
                Select Case CShort(dread.Item("ReadMode"))
                    Case 0 'old value
                        _StressBiasMode = EAuxMode.None
                    Case Else
                        _StressBiasMode = CShort(dread.Item("ReadMode")) - 1
                End Select
                _AuxBiasMode = CShort(dread.Item("AuxMode"))
                mvarClampingV = CSng(dread.Item("Clamping"))
                mvarReadBiasMin = CSng(dread.Item("ReadBiasMin"))
                _AuxBiasMin = CSng(dread.Item("AuxBiasMin"))
                _AuxBiasMax = CSng(dread.Item("AuxBiasMax"))
                mvarReadBiasMax = CSng(dread.Item("ReadBiasMax"))

                BiasPercent = CSng(dread.Item("BiasPercent"))
                AuxBiasPercent = CSng(dread.Item("AuxBiasPercent"))

                mvarMagneticField = CSng(dread.Item("MagField"))
                MeasureStressRes = CBool(dread.Item("MeasureRD"))
                MeasureAuxR = CBool(dread.Item("MeasureAuxR"))
                ReAdjustStressVBias = CBool(dread.Item("ReAdjustStressVBias"))
                StressOn = CShort(dread.Item("StressON"))
                ' A voltage read mode is not kept together with the write pin; it is reset to
                ' None.
                If StressOn = eELGPins.gbWrite And ReadMode() = EAuxMode.AuxVoltage Then
                    ReadMode() = EAuxMode.None
                End If
            End If
            dread.Close()

            'now process the head specific values
            cmdSelect.CommandText = "SELECT * FROM " & PerChTable & " WHERE Setup=? ORDER BY HeadNum"
            cmdSelect.ExecuteScalar()
            dread = cmdSelect.ExecuteReader()
            Dim iread As Short
            While dread.Read
                iread = CShort(dread.Item("HeadNum"))
                ' Per-head rows with a HeadNum outside 0..11 are skipped.
                If iread >= 0 And iread <= UBound(_StressBiasON) Then
                    _StressBiasON(iread) = CBool(dread.Item("ReadOn"))
                    mvarAuxOn(iread) = CBool(dread.Item("AuxOn"))
                    mvarWriteOn(iread) = CBool(dread.Item("WriteOn"))

                    _StressBiasUnit(iread) = CShort(dread.Item("ReadUnit"))
                    _AuxUnit(iread) = CShort(dread.Item("AuxUnit"))
                    _stressBias(iread, 0) = CSng(dread.Item("ReadBias"))
                    mvarauxbias(iread, 0) = CSng(dread.Item("AuxBias"))
                End If
            End While

        Catch ex As System.Exception
            ExceptionHandler("RestoreParameters", ex, ErrModID)
        Finally
            If Dbptr.State Then Dbptr.Close()
        End Try
    End Sub  'RestoreParameters

    'run test - run this single stress for the current head
    Public Overrides Sub RunTest()
        Try
            'only clear results for the current head
            ClearResults()

            'Empty the set of results into the data structure
            Dim ResultsToAdd As ResultNet
            ' Only the current head's results are reported.
            ResultsToAdd = AllResults(qst.QuasiParameters.CurrentHead)

            'add elapsed time if not count down meter test
            If StartDate = Nothing Then
                ' Column 1 is the value column. When StartDate has never been set, all values are
                ' reported as 0.
                For Each myrow As DataRow In ResultsToAdd.Results.Rows
                    myrow(1) = 0
                Next
            End If

            colResults.Add(ResultsToAdd)
            ResultsToAdd.AddInfo2(Me, StressTime, qst.QuasiParameters.CurInfo)
            RaiseNewInfoAvailable()
            RaiseNewResultsAvailable(New Integer() {0})
        Catch ex As System.Exception
            ExceptionHandler("RunTest", ex, ErrModID)
        End Try
    End Sub 'RunTest

    '-------------------------------------+-------------------------------------
    '               *** Public Sub SetDBase ***
    ' I don't use the aDBase object for anything so we only need the file name.
    ' It grossly inefficient to establish a new connection to the file every
    ' time this is called, but it's guaranteed to be correct. This will provide
    ' ample opportunity to clean up the file, or inform the user that it no
    ' longer exists, etc.
    '-------------------------------------+-------------------------------------
    Public Overrides Sub SetDBase(ByRef NewDBase As String, Optional ByRef voidParam As Object = Nothing)
        Try
            GenericSetDBase(Dbptr, NewDBase)
        Catch ex As System.Exception
            ExceptionHandler("SetDbase", ex, ErrModID)
        End Try
    End Sub

    '-------------------------------------+-------------------------------------
    '        *** Public Sub StoreParameters ***
    '-------------------------------------+-------------------------------------
    Public Overrides Sub StoreParameters()
        If Dbptr Is Nothing Then Exit Sub
        Dim myTable As DataTable
        Dim myadapter As OleDbDataAdapter
        Dim mybuilder As OleDbCommandBuilder

        'Create new Table
        myTable = New DataTable
        myadapter = New OleDbDataAdapter("SELECT * FROM " & MyMainTable & " WHERE Setup=?", Dbptr)
        myadapter.SelectCommand.Parameters.AddWithValue("@Setup", Setup)
        mybuilder = New OleDbCommandBuilder(myadapter)
        mybuilder.QuotePrefix = "["
        mybuilder.QuoteSuffix = "]"

        'remove all instances
        GenericRemoveRecord(Dbptr, PerChTable)

        Try
            Dbptr.Open()

            myadapter.UpdateCommand = mybuilder.GetUpdateCommand
            Try
                ' When no row exists for this setup, an empty row is added and the adapter inserts
                ' it instead of updating.
                If myadapter.Fill(myTable) = 0 Then myTable.Rows.Add()

                'Setup row of values to be stored in the table
                myTable.Rows(0)("Setup") = Setup
                myTable.Rows(0)("Interval") = _StressTime
                myTable.Rows(0)("WriteCurrent") = mvarWriteCurrent
                myTable.Rows(0)("WriteFreq") = mvarWriteFrequency
                Dim StoredReadMode As Short
                If _StressBiasMode = EAuxMode.None Then
                    StoredReadMode = 0
                Else
                    ' This is the inverse of the ReadMode mapping in RestoreParameters. For
                    ' example, enum value 2 is stored as 3.
                    StoredReadMode = CShort(_StressBiasMode) + 1
                End If
                myTable.Rows(0)("ReadMode") = StoredReadMode
                myTable.Rows(0)("AuxMode") = _AuxBiasMode
                myTable.Rows(0)("Clamping") = mvarClampingV
                myTable.Rows(0)("ReadBiasMin") = mvarReadBiasMin
                myTable.Rows(0)("ReadBiasMax") = mvarReadBiasMax
                myTable.Rows(0)("AuxBiasMin") = _AuxBiasMin
                myTable.Rows(0)("AuxBiasMax") = _AuxBiasMax
                myTable.Rows(0)("BiasPercent") = BiasPercent
                myTable.Rows(0)("AuxBiasPercent") = AuxBiasPercent
                myTable.Rows(0)("MagField") = mvarMagneticField
                myTable.Rows(0)("MeasureRD") = MeasureStressRes
                myTable.Rows(0)("StressOn") = StressOn
                myTable.Rows(0)("MeasureAuxR") = MeasureAuxR
                myTable.Rows(0)("ReadjustStressVBias") = ReAdjustStressVBias
                myadapter.Update(myTable)
            Catch ex As System.Exception
                ExceptionHandler("StoreParameters2", ex, ErrModID)
            End Try
            '------------------head specific settings-----------------------------------------

            'added code to save all attributes for each head
            'database is not objectified so build up an sql string to add to the database
            Try
                Dim mystr As String
                mystr = "INSERT INTO " & PerChTable & " (Setup,ReadON,WriteON,AuxOn,ReadUnit,AuxUnit,HeadNum,ReadBias,AuxBias) VALUES "
                Dim cmd As New OleDbCommand("INSERT INTO " & PerChTable & " () VALUES ()", Dbptr)

                ' UBound on this two-dimensional array returns the bound of the first dimension,
                ' 11, so one row is written for each of the twelve heads.
                For j As Short = 0 To UBound(_stressBias)
                    cmd.CommandText = mystr & "(?,?,?,?,?,?,?,?,?)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Setup", Setup)
                    cmd.Parameters.AddWithValue("@ReadON", _StressBiasON(j))
                    cmd.Parameters.AddWithValue("@WriteON", mvarWriteOn(j))
                    cmd.Parameters.AddWithValue("@AuxOn", mvarAuxOn(j))
                    cmd.Parameters.AddWithValue("@ReadUnit", CShort(_StressBiasUnit(j)))
                    cmd.Parameters.AddWithValue("@AuxUnit", CShort(_AuxUnit(j)))
                    cmd.Parameters.AddWithValue("@HeadNum", j)
                    cmd.Parameters.AddWithValue("@ReadBias", _stressBias(j, 0))
                    cmd.Parameters.AddWithValue("@AuxBias", mvarauxbias(j, 0))
                    cmd.ExecuteNonQuery()

                Next j
            Catch ex As System.Exception
                ExceptionHandler("StoreParameters3", ex, ErrModID)
            End Try

        Catch ex As System.Exception
            ExceptionHandler("StoreParameters", ex, ErrModID)
        Finally
            If Dbptr.State Then Dbptr.Close()
        End Try
    End Sub  'StoreParameters

    Public Overrides ReadOnly Property TestID() As String
        Get
            TestID = SharedTestID
        End Get
    End Property
    ''' <summary>
    ''' -1 makes the first round-robin search start at head 0.
    ''' </summary>
    Dim LastReadjustStressHd As Integer = -1

    Private Sub ReAdjustStressBias()
        'First, find the next head to set
        Dim oldresistancegain As Short
        Dim ReadOnSides(1) As Boolean
        Dim HdNum As Short
        Dim BoardNum As Short
        Dim maxBiasVolts As Single
        Dim minVoltage As Single
        Dim cvratio As Single
        Dim ReadbackVolts As Single
        Dim NewBias As Single
        Dim stressbiases(1) As Single
        Dim biasunit As Short
        oldresistancegain = qst.Barx2G3Parameters.ResistanceGainSelect


        ' Each call handles one board, chosen round-robin. The search starts after the head
        ' handled last and takes the first enabled head, wrapping at the head count.
        HdNum = LastReadjustStressHd 'make sure to start looking at the next head...
        Dim HdCount As Integer = qst.OptionsParameters.hdSelect.Count(1)
        For i As Short = 1 To HdCount
            HdNum = (LastReadjustStressHd + i) Mod HdCount
            If qst.OptionsParameters.hdSelect.Value(HdNum, HDSEnum.HDEnab) Then Exit For 'look for an enabled head
        Next
        BoardNum = HdNum >> 1
        ReadOnSides(0) = qst.OptionsParameters.hdSelect.Value(BoardNum * 2, HDSEnum.HDEnab)
        ReadOnSides(1) = qst.OptionsParameters.hdSelect.Value(BoardNum * 2 + 1, HDSEnum.HDEnab)
        qst.Mux6x.SelectBoard(True) = BoardNum

        qst.Barx2G3Parameters.MuxAddr = StressDeviceMuxAddr(StressOn, False)
        qst.Barx2G3Parameters.ResistanceGainSelect = 4

        maxBiasVolts = qst.Barx2G3Parameters.AuxBiasMaxVal(2, EAuxMode.None)
        minVoltage = MaxVoltage() / 32768 'no gain (gain = 4)

        cvratio = BiasPercent() / 100
        For i As Short = 0 To 1
            HdNum = BoardNum * 2 + i
            If ReadOnSides(i) Then
                stressbiases(0) = cvratio * _stressBias(HdNum, 0)
                stressbiases(1) = cvratio * _stressBias(HdNum, 1)
                ' Head offset i reads channel 1 - i: the front head (i = 0) is on channel 1 and
                ' the back head is on channel 0.
                ReadbackVolts = 1000 * qst.Barx2G3Parameters.MeasureV(1 - i, 1)
                NewBias = stressbiases(1)
                If _StressBiasMode = EAuxMode.AuxCurrent Then
                    If Math.Abs(ReadbackVolts) > 0.01 Then
                        ' This is a proportional correction in current mode. For example, a target
                        ' of 100, a readback of 120 and a current of 0.5 give 0.5 * 100 / 120 ≈
                        ' 0.417.
                        NewBias = stressbiases(1) * (stressbiases(0) / ReadbackVolts)
                    End If
                Else
                    biasunit = StressBiasUnit(HdNum)
                    If biasunit = eBiasUnits.mV Then
                        Dim ratio As Single = 1
                        If Math.Abs(stressbiases(1)) > 0.001 Then
                            ratio = ReadbackVolts / stressbiases(1)
                        End If
                        ' In mV units the bias is only lowered, and only when the readback is
                        ' above the programmed value. For example, a setting of 100 with ratio
                        ' 1.25 gives 80.
                        If Math.Abs(ratio) > 1 Then
                            NewBias = stressbiases(0) / ratio
                        End If
                    ElseIf biasunit = eBiasUnits.mW Then
                        Dim ratio As Single = 1
                        If Math.Abs(stressbiases(1)) > 0.001 Then
                            ratio = ReadbackVolts / stressbiases(1)
                        End If
                        If Math.Abs(ratio) > 1 Then
                            ' For example, a 10 mW setting with ratio 2 gives sqrt(0.01 / 2) *
                            ' 1000 ≈ 70.7. The sign of the programmed value is restored below.
                            NewBias = (Math.Abs(stressbiases(0) * 0.001 / ratio)) ^ 0.5 * 1000
                        End If
                        If stressbiases(1) < 0 Then NewBias = -NewBias
                    End If
                End If
                If Math.Abs(NewBias) > maxBiasVolts Then NewBias = maxBiasVolts * Math.Sign(NewBias)
                ' With BiasPercent 0 the stored value is left unchanged, which avoids dividing by
                ' zero.
                If cvratio > 0 Then _stressBias(HdNum, 1) = NewBias / cvratio
                If StressOn = eELGPins.gbWrite Then
                    ' Front head goes to auxChan 7 and back head to 6, which on the write pin are
                    ' DAC 7 and DAC 6.
                    SetBiasLL(6 + (1 - i), NewBias)
                Else
                    SetBiasLL(2 + (1 - i), NewBias)
                End If
            End If
        Next
        ' After the loop HdNum is the back head of this board, so the next call starts with the
        ' next board.
        LastReadjustStressHd = HdNum 'keep track of which head was read
        qst.Barx2G3Parameters.ResistanceGainSelect = oldresistancegain
    End Sub

    '-------------------------------------+-------------------------------------
    '                     ***          Class NV           ***
    '-------------------------------------+-------------------------------------
    Private Class NV
        ''' <summary>
        ''' Each text is the name under which the result is registered and added in RunStress.
        ''' </summary>
        Public WrCur As String
        Public StressBias As String
        Public RBias As String
        Public AuxBias As String
        Public MagField As String
        Public Dur As String
        Public StrDevRes As String
        Public StrAuxRes As String

        ' define variable names and labels
        Public Sub New()
            WrCur = "Write Current (mA)"
            StressBias = "Bias"
            RBias = "Read Bias"
            AuxBias = "Aux Bias"
            MagField = "Magnetic Field (Oe)"
            Dur = "Duration (s)"
            StrDevRes = "Resistance (Ohm)"
            StrAuxRes = "Aux Resistance (Ohm)"
        End Sub
    End Class
End Class
