''' <summary>
''' Turns Enter into a Tab press so focus moves to the next control, and marks Up and Down as
''' handled with their key press suppressed, avoiding the beep.
''' </summary>
Public Class ComboBoxEx
    Inherits ComboBox
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
            e.Handled = True ' キーイベントを処理した
            e.SuppressKeyPress = True ' Beep音が鳴らないようにする
        ElseIf e.KeyCode = Keys.Enter Then
            e.Handled = True ' キーイベントを処理した
            e.SuppressKeyPress = True ' Beep音が鳴らないようにする
            SendKeys.Send("{TAB}") ' Tabキーを押したことにする
        End If
    End Sub
End Class
