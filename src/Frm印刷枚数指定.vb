''' <summary>
''' A dialog that collects three print counts (shipment instruction, order and direct-delivery
''' slips) from text boxes and closes with OK or Cancel, after which the caller reads the counts
''' through the read-only properties. Keys give shortcuts: F1 cancels, F12 confirms, and Up, Down
''' and Enter move focus between controls.
''' </summary>
Public Class Frm印刷枚数指定
    Inherits System.Windows.Forms.Form

    ''' <summary>出荷指示書枚数を取得します。</summary>
    Public ReadOnly Property ShipmentSlipNumber As Integer
        Get
            Dim result As Integer
            ' TryParse leaves result at 0 when parsing fails, so empty, non-numeric or
            ' out-of-range text such as "abc" or "99999999999" yields 0 rather than an exception.
            Integer.TryParse(Me.txtShipmentSlip.Text, result)
            Return result
        End Get
    End Property
    ''' <summary>発注伝票枚数を取得します。</summary>
    Public ReadOnly Property OrderSlipNumber As Integer
        Get
            Dim result As Integer
            Integer.TryParse(Me.txtOrderSlip.Text, result)
            Return result
        End Get
    End Property
    ''' <summary>直送伝票枚数を取得します。</summary>
    Public ReadOnly Property DirectOrderSlipNumber As Integer
        Get
            Dim result As Integer
            Integer.TryParse(Me.txtDirectOrderSlip.Text, result)
            Return result
        End Get
    End Property
    ''' <summary>新しいインスタンスを生成します。</summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
    End Sub

    ''' <summary>キーダウン時の処理を行います。</summary>
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.F1
                Call Cancel()
            Case Keys.F12
                ' Focus moves to the print button first, so whichever text box was being edited
                ' loses focus before the dialog closes.
                cmdSelect.Focus()
                Call Ok()
            Case Keys.Up, Keys.Down, Keys.Enter
                '   ↑↓Enter------------------------------------------------------------START 20200826 Append
                e.Handled = True

                ' Up sends Shift+Tab to go back one control; Down and Enter send Tab to go
                ' forward, and Handled stops the key's default action.
                If (e.KeyCode = Keys.Up) Then
                    SendKeys.Send("+{TAB}")
                Else
                    SendKeys.Send("{TAB}")
                End If
                '   ↑↓Enter------------------------------------------------------------END 20200826
            Case Else
                MyBase.OnKeyDown(e)
        End Select
    End Sub
    ''' <summary>[中止]ボタンクリック時の処理を行います。</summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Call Cancel()
    End Sub
    ''' <summary>[印刷]ボタンクリック時の処理を行います。</summary>
    Private Sub cmdSelect_Click(sender As Object, e As EventArgs) Handles cmdSelect.Click
        Call Ok()
    End Sub
    ''' <summary>キャンセル時の処理を行います。</summary>
    Private Sub Cancel()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>OK時の処理を行います。</summary>
    Private Sub Ok()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    '   ↑↓Enter------------------------------------------------------------START 20200831 Append
    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        ' The carriage-return character from Enter is marked handled so it is not processed
        ' further as typed input.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub
    '   ↑↓Enter------------------------------------------------------------END 20200831
End Class
