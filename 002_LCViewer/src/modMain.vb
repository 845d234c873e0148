''' <summary>
''' Holds a shared color table and a routine that reports a caught exception in a modal box with its
''' message and stack trace.
''' </summary>
Module modMain

#Region " Constants "
    Private Const ErrModID As String = "ModMain:"
#End Region

#Region " Enums "

#End Region

#Region " Properties - MainForm "
    ''' <summary>
    ''' Upper bound 7 gives eight slots, indexes 0 through 7.
    ''' </summary>
    Public VividColors(7) As Color
#End Region

#Region " Functions - Error handling "
    Public Sub ExceptionHandler(ByVal FuncName As String, _
                                ByVal ex As Exception, _
                                ByVal ErrSource As String)

        ' The caller's name is bracketed in front of the text, and the box caption comes from
        ' ex.Source.
        MsgBox("[" & FuncName & "] " & _
               ex.Message & ControlChars.Cr & _
               ex.StackTrace & ControlChars.Cr, MsgBoxStyle.OkOnly, _
               ex.Source)

    End Sub

#End Region

End Module
