' Stand-in for the company's function-key panel library cntFkeyPanel (cntFkeyPanel.cntFkeyPanel),
' used by the main form. It is cntFkeyPanel86 plus what only the main form calls: btn03,
' cntsubFP_Focus and the cntFkey_Mouse event.
Imports System.Windows.Forms

Namespace cntFkeyPanel

    Public Class cntFkeyPanel
        Inherits Global.cntFkeyPanel86.cntFkeyPanel86

        ''' <summary>Raised with True when the mouse goes down on a key button (before the button
        ''' takes the focus) and with False when it is released; intI is the key slot shown.</summary>
        Public Event cntFkey_Mouse(e As Boolean, intI As Integer)

        ''' <summary>The button of key 3 (F3).</summary>
        Public ReadOnly Property btn03 As Button
            Get
                Return KeyButtonOf(3)
            End Get
        End Property

        ''' <summary>Moves the focus to the button of key intKey (1..24).</summary>
        Public Sub cntsubFP_Focus(intKey As Integer)
            KeyButtonOf(intKey).Focus()
        End Sub

        Protected Overrides Sub OnKeyMouse(blnDown As Boolean, intKey As Integer)
            RaiseEvent cntFkey_Mouse(blnDown, intKey)
        End Sub

    End Class

End Namespace
