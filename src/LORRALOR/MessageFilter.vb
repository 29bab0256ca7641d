Option Explicit On 

Imports System.Windows.Forms

Namespace LORRALOR
    Public Class MessageFilter
        Implements System.Windows.Forms.IMessageFilter

        Private Const WM_KEYDOWN As Integer = &H100
        Public Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ''' <summary>
        ''' F5 is consumed here, so the menu shortcut and the form's KeyDown do not step the explorer
        ''' a second time; every other message still reaches its window.
        ''' </summary>
        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
            Dim nn As Integer
            If m.Msg = WM_KEYDOWN Then
                nn = m.WParam.ToInt32()
                ' Modifier keys aren't checked, so Shift+F5 or Ctrl+F5 also raises KeyDown.
                If nn = Keys.F5 Then
                    RaiseEvent KeyDown(Me, New KeyEventArgs(Keys.F5))
                    Return True
                End If

            End If
        End Function

    End Class
End Namespace
