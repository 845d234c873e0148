' Simulates a test for a stress harness by filling a single result set with random values instead
' of measuring anything. Its one tunable parameter is RNDSeed. The constructor must run first,
' because it creates the one ResultNet whose rows RunTest and RunStress write to by index. Most
' framework overrides are empty or return fixed answers.
Imports Quasi97
Public Class Sim12x
    Inherits clsQSTTestNET
    Implements iStressModule
    Public Shared SharedTestID As String = "12xSim"
#Region "Dummy Stress Properties"
    Public ReadOnly Property ExpectedExecutionTime As Single Implements iStressModule.ExpectedExecutionTime
        Get
            ' Yields a value from 0 up to but not including 10, and a new one on every read.
            Return 10 * Rnd()
        End Get
    End Property
    Public Sub FinalCleanup() Implements iStressModule.FinalCleanup
    End Sub
    Public Function RunStress(Optional ByRef doPartial As Short = 0) As Single Implements iStressModule.RunStress
        ' With a positive argument Rnd returns the next number in its sequence. For example,
        ' 0.4991 gives 249.55, which the Int32 conversion rounds to 250, so N falls between 0 and
        ' 500.
        Dim N As Int32 = 500 * Rnd(RNDSeed)
        Me.colResults.Item(0).Results.Rows(0).Item(1) = Rnd()
        Me.colResults.Item(0).Results.Rows(1).Item(1) = N
        ' Returns the seed parameter itself, not N.
        Return RNDSeed
    End Function
    Public Property StartDate As Date Implements iStressModule.StartDate
#End Region
    Public Overrides Function CheckRecords(ByVal NewDBase As String) As List(Of Short)
        ' Reports record 1 whatever database name is passed.
        Return New List(Of Short)(New Short() {1})
    End Function
    Public Overrides Sub ClearResults(Optional ByVal doRefreshPlot As Boolean = False)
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
    Public Overrides ReadOnly Property FeatureVector() As UInteger
        Get
            Return 0
        End Get
    End Property
    Public Overrides Sub RemoveRecord()
    End Sub
    Public Overrides Sub RestoreParameters()
    End Sub
    Public Overrides Sub RunTest()
        colResults.Item(0).Results.Rows(0).Item(1) = Rnd()
    End Sub
    Public Overrides Sub SetDBase(ByRef NewDBase As String, Optional ByRef voidParam As Object = Nothing)
    End Sub
    Public Overrides Sub StoreParameters()
    End Sub
    Public Overrides ReadOnly Property TestID() As String
        Get
            Return SharedTestID
        End Get
    End Property

    Public Sub New()
        ' Registers the seed under the display name "RND Seed", passing this instance and the
        ' property name RNDSeed.
        colParameters.Add(New clsTestParam("RND Seed", "RNDSeed", Me, RNDSeed.GetType, True, True, Nothing, Nothing))
        colResultNames.Add(New ResultName("PartRef"))
        colResultNames.Add(New ResultName("Elapsed time (ms)"))
        ' Clearing first keeps the result set that RunTest and RunStress use at index 0.
        Me.colResults.Clear()
        Me.colResults.Add(New ResultNet)
        ' PartRef is added before Elapsed time (ms), matching rows 0 and 1 as written by RunTest
        ' and RunStress.
        Me.colResults.Item(0).AddResult2("PartRef", "", 1, False)
        Me.colResults.Item(0).AddResult2("Elapsed time (ms)", "", 1, True)
    End Sub

    Public Property RNDSeed As Single = 1

End Class
    ''' <summary>
    ''' Sim12x fills this contract with random values.
    ''' </summary>
    Interface iStressModule
        Property StartDate As Date
        Function RunStress(Optional ByRef doPartial As Short = 0) As Single
        ReadOnly Property ExpectedExecutionTime As Single
        Sub FinalCleanup()
    End Interface
