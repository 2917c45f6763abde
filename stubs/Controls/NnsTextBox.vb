' Stand-in for the company's input text box library NnsTextBox (NnsTextBox.NnsTextBox).
' Only the input rules that are plain from the property names are carried out: select all on
' focus, Enter to the next control, the character mode, the byte limit and the format on leave.
' The check settings (NnsMode, NnsMin/MaxValue, NnsMsg, NnsErrValue, NnsExitCheck, NnsDefault)
' are kept for the callers but show no dialogs.
Imports System.Windows.Forms

Namespace NnsTextBox

    Public Class NnsTextBox
        Inherits TextBox

        ''' <summary>Which characters may be typed. The designers also set it as the number 0.</summary>
        Public Enum CHAR_MODE As Short
            being_character = 0 ' any character
            NumericChar = 1     ' digits only
            HanAlpha = 2        ' half-width (ASCII) characters only
            HALF_NUM_2 = 3      ' half-width digits only
        End Enum

        ''' <summary>What the box is checked for. The designers also set the numbers 0, 1 and 5;
        ''' the other values are not known and nothing here depends on them.</summary>
        Public Enum USE_MODE As Short
            NoCheck = 0
            ExistCheck = 1
            NUM = 2
            AlphaNum = 3
            [DATE] = 4
            USE_ALL = 5
            DateNum = 6
            DayCheck = 7
        End Enum

        ''' <summary>Exit check switch for all boxes; the main form turns it off while F1/F3 are pressed.</summary>
        Public Shared Property NnsExitCheckSh As Boolean = True

        Public Property NnsCharMode As CHAR_MODE
        Public Property NnsMode As USE_MODE
        Public Property NnsDecimal As Short
        ''' <summary>Input limit in Shift-JIS bytes (a full-width character counts 2).</summary>
        Public Property NnsMaxByte As Short = Short.MaxValue
        Public Property NnsDefault As String = ""
        ''' <summary>Numeric format put on the digits when the box is left, e.g. "0000/00/00".</summary>
        Public Property NnsFormat As String = ""
        Public Property NnsMsg As String = ""
        ''' <summary>When not empty, only these characters may be typed.</summary>
        Public Property NnsOnlyChar As String = ""
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsNextFocus As Boolean
        Public Property NnsSelAll As Boolean
        ''' <summary>A minus sign may be typed in the numeric modes.</summary>
        Public Property Nnsﾏｲﾅｽ As Boolean

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            ' Posted, so that the caret placed by a mouse click does not undo the selection.
            If NnsSelAll Then BeginInvoke(New MethodInvoker(AddressOf SelectAll))
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            ' A KeyDown handler of the caller may already have acted on Enter or moved the focus.
            If NnsNextFocus AndAlso e.KeyCode = Keys.Enter AndAlso Not e.Handled AndAlso Focused Then
                e.SuppressKeyPress = True
                FindForm()?.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) Then
                Dim bytes = ByteCount(Text) - ByteCount(SelectedText) + ByteCount(e.KeyChar)
                If Not IsAllowed(e.KeyChar) OrElse bytes > NnsMaxByte Then e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            ' Format only when the digits fill the format's 0 places (8 for "0000/00/00").
            If NnsFormat <> "" Then
                Dim digits = New String(Text.Where(AddressOf IsDigit).ToArray())
                If digits.Length > 0 AndAlso digits.Length = NnsFormat.Count(Function(c) c = "0"c) Then
                    Text = CDec(digits).ToString(NnsFormat)
                End If
            End If
            MyBase.OnLeave(e)
        End Sub

        Private Function IsAllowed(c As Char) As Boolean
            If NnsOnlyChar <> "" Then Return NnsOnlyChar.Contains(c)
            Select Case NnsCharMode
                Case CHAR_MODE.NumericChar, CHAR_MODE.HALF_NUM_2
                    Return IsDigit(c) OrElse (Nnsﾏｲﾅｽ AndAlso c = "-"c) OrElse (NnsDecimal > 0 AndAlso c = "."c)
                Case CHAR_MODE.HanAlpha
                    Return AscW(c) < &H80
                Case Else
                    Return True
            End Select
        End Function

        Private Shared Function IsDigit(c As Char) As Boolean
            Return c >= "0"c AndAlso c <= "9"c
        End Function

        ''' <summary>Length in Shift-JIS bytes: ASCII and half-width katakana 1, the rest 2.</summary>
        Private Shared Function ByteCount(s As String) As Integer
            Return s.Sum(Function(c) If(AscW(c) < &H80 OrElse (AscW(c) >= &HFF61 AndAlso AscW(c) <= &HFF9F), 1, 2))
        End Function

    End Class

End Namespace
