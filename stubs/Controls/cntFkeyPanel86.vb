' Stand-in for the company's function-key panel library cntFkeyPanel86 (cntFkeyPanel86.cntFkeyPanel86).
' A bottom panel of 12 key buttons over a message line. Key slots 1..12 are F1..F12 and slots
' 13..24 are their Shift layer; slot 0 is not used. It is also the base of cntFkeyPanel.cntFkeyPanel,
' which adds cntsubFP_Focus, the cntFkey_Mouse event and btn03.
Imports System.Drawing
Imports System.Windows.Forms

Namespace cntFkeyPanel86

    Public Class cntFkeyPanel86
        Inherits UserControl

        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPstrMsg As String = ""

        ''' <summary>Raised with the key slot (1..24) when an enabled key is pressed or clicked.</summary>
        Public Event cntFkey_Down(e As Integer)

        Private ReadOnly mbtnKey(11) As KeyButton
        Private ReadOnly mlblMsg As New Label With {.Dock = DockStyle.Bottom, .Height = 22,
            .BorderStyle = BorderStyle.Fixed3D, .BackColor = Color.White, .TextAlign = ContentAlignment.MiddleLeft}
        ''' <summary>0 while keys 1..12 are shown, 12 while the Shift layer is shown.</summary>
        Private mintLayer As Integer

        Public Sub New()
            Dim keyFont As New Font(Font.FontFamily, 10.0F)
            For i = 0 To 11
                mbtnKey(i) = New KeyButton With {.Owner = Me, .Index = i, .Font = keyFont,
                    .TabStop = False, .UseVisualStyleBackColor = False}
                Controls.Add(mbtnKey(i))
            Next
            mlblMsg.Font = keyFont
            Controls.Add(mlblMsg)
            ' A click on the panel or on a disabled key must not take the focus from the input box.
            SetStyle(ControlStyles.Selectable, False)
            mcntFP_Init()
        End Sub

        ''' <summary>The button of key 1 (F1).</summary>
        Public ReadOnly Property btn01 As Button
            Get
                Return mbtnKey(0)
            End Get
        End Property

        ''' <summary>Clears every key (disabled, no text, default colours) and the message.</summary>
        Public Sub mcntFP_Init()
            For i = 0 To 24
                mcntFPintF_FUNC(i) = False
                mcntFPstrL_NAME(i) = ""
                mcntFPstrB_NAME(i) = ""
                mcntFPcolBColor(i) = SystemColors.Control
                mcntFPcolFColor(i) = SystemColors.ControlText
            Next
            mcntFPstrMsg = ""
        End Sub

        ''' <summary>1: show keys 1..12; 2: show the Shift layer (13..24); 5: show mcntFPstrMsg.</summary>
        Public Sub cntsubFP_Disp(intMode As Integer)
            Select Case intMode
                Case 1, 2
                    mintLayer = If(intMode = 2, 12, 0)
                    For i = 0 To 11
                        Dim key = i + 1 + mintLayer
                        With mbtnKey(i)
                            .Text = mcntFPstrL_NAME(key) & vbLf & mcntFPstrB_NAME(key)
                            .BackColor = mcntFPcolBColor(key)
                            .ForeColor = mcntFPcolFColor(key)
                            .Enabled = mcntFPintF_FUNC(key)
                        End With
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
            End Select
        End Sub

        ''' <summary>Called by the form for F1..F24 (1..24). While the Shift layer is shown, 1..12 mean
        ''' keys 13..24. Raises cntFkey_Down only for an enabled key.</summary>
        Public Sub cntFkey_Down_Chk(intKey As Integer)
            If intKey >= 1 AndAlso intKey <= 12 Then intKey += mintLayer
            If intKey >= 1 AndAlso intKey <= 24 AndAlso mcntFPintF_FUNC(intKey) Then RaiseEvent cntFkey_Down(intKey)
        End Sub

        ''' <summary>The button showing key intKey (1..24) in either layer.</summary>
        Protected Function KeyButtonOf(intKey As Integer) As Button
            Return mbtnKey((intKey - 1) Mod 12)
        End Function

        ''' <summary>The mouse went down (True) or up (False) on the button of key intKey.</summary>
        Protected Overridable Sub OnKeyMouse(blnDown As Boolean, intKey As Integer)
        End Sub

        ''' <summary>Lays the buttons out in three groups of four above the message line.</summary>
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If mbtnKey(11) Is Nothing Then Return
            Const Pad = 3, Spacing = 2, GroupGap = 10
            Dim w = Math.Max(10, (ClientSize.Width - 2 * Pad - 11 * Spacing - 2 * GroupGap) \ 12)
            Dim h = Math.Max(10, ClientSize.Height - mlblMsg.Height - 2 * Pad)
            For i = 0 To 11
                mbtnKey(i).SetBounds(Pad + i * (w + Spacing) + (i \ 4) * GroupGap, Pad, w, h)
            Next
        End Sub

        Private Sub KeyClick(index As Integer)
            Dim key = index + 1 + mintLayer
            If mcntFPintF_FUNC(key) Then RaiseEvent cntFkey_Down(key)
        End Sub

        ''' <summary>A key button. It reports the mouse press before the button takes the focus, so
        ''' that the box being left can already see which key is coming.</summary>
        Private Class KeyButton
            Inherits Button
            Public Owner As cntFkeyPanel86
            Public Index As Integer

            Protected Overrides Sub WndProc(ByRef m As Message)
                Const WM_LBUTTONDOWN = &H201, WM_LBUTTONUP = &H202
                If m.Msg = WM_LBUTTONDOWN Then Owner.OnKeyMouse(True, Index + 1 + Owner.mintLayer)
                MyBase.WndProc(m)
                If m.Msg = WM_LBUTTONUP Then Owner.OnKeyMouse(False, Index + 1 + Owner.mintLayer)
            End Sub

            Protected Overrides Sub OnClick(e As EventArgs)
                MyBase.OnClick(e)
                Owner.KeyClick(Index)
            End Sub
        End Class

    End Class

End Namespace
