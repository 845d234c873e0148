Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices
Imports Quasi97
<ComVisible(True)> _
Public Class clsMessageExchange


    Public Event HdwReinit()
    Public Event SettlingChanged(ByVal settled As Boolean)

    Public Property Message As String
    Public Property Progress As Single


    ''' <summary>
    ''' Unmatched event types are ignored; both handled types need p(0) convertible by CBool, or an
    ''' exception is thrown.
    ''' </summary>
    Public Sub DoEvent(ByRef srcobj As Object, ByRef eventtype As String, ByVal ParamArray p() As Object)


        Select Case eventtype

            Case "SuspendFlag"
                ' Used to turn off processing (like a satellite station that is not logging in
                ' and getting messages from the master station)
                If CBool(p(0)) Then
                    'Notification suspend all operations
                    GSuspendAll = True
                Else
                    ' Cleared before raising HdwReinit so handlers already see processing resumed.
                    GSuspendAll = False
                    'Notification all hardware needs to be re-initialize
                    RaiseEvent HdwReinit()
                End If
            Case "Settled"
                RaiseEvent SettlingChanged(CBool(p(0)))
        End Select

    End Sub

End Class
