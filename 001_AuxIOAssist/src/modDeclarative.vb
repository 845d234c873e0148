''' <summary>
''' Shared declarations: a module-wide Stopwatch, a message-box exception reporter, the
''' ExternalEvent record, and two Short enums whose members are single bits.
''' </summary>
Friend Module modDeclarative
    Public sw As Stopwatch = New Stopwatch

    Sub Main()

    End Sub


    Public Sub ExceptionHandler(ByVal ex As Exception, ByVal ErrSource As String, ByVal FuncName As String)

        ' The box shows the bracketed function name, the message and the stack trace, titled with
        ' the exception's Source.
        MsgBox("[" & FuncName & "] " & ex.Message & vbCr & ex.StackTrace & vbCr, MsgBoxStyle.OkOnly, ex.Source)

    End Sub

    Public Structure ExternalEvent
        Public EventName As String
        Public eventID As Short
        Public availlist() As String
        Public RestrictedChoice As Boolean
        Public ModID As String
    End Structure
    ''' <summary>
    ''' Each member is a distinct power of two, so values can be combined with Or; eCheckHealth Or
    ''' eStartStop gives 5.
    ''' </summary>
    Public Enum eEventInt As Short
        eCheckHealth = 1
        eRecover = 2
        eStartStop = 4
        eConnectHead = 8
        eSetupOpenClose = 16
    End Enum

    ''' <summary>
    ''' These are also single bits, so one value can hold several statuses; Missing Or Suspended
    ''' gives 5.
    ''' </summary>
    Public Enum HDWOptStat As Short
        Missing = 1
        DeadUnrec = 2
        Suspended = 4
        SkipCheckHealth = 8
        AppBusy = 16
    End Enum

End Module
