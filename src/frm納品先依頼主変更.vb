' Dialog that edits two kyaku entries at once, one in NohinKyakuCtrl and one in IraiKyakuCtrl,
' each loaded from a KyakuModel passed to the constructor. The caller reads the results back
' through NohinKyaku and IraiKyaku. Function keys drive it: F1 closes with Cancel, F3 aborts both
' controls, and F12 closes with OK. Any edit disables F1 until F3 is pressed. Pressing Home or
' double-clicking either IrkmfCd box opens the search dialog, which fills that box.
Imports Frm依頼主検索
Imports cntFkeyPanel86
Imports cntHaedPanel86

Public Class frm納品先依頼主変更
    ''' <summary>
    ''' These values serve both as function-panel slot indexes and as the codes in cntFkey_Down;
    ''' OnKeyDown maps F1, F3 and F12 to 1, 3 and 12.
    ''' </summary>
    Private Const F終了 As Integer = 1
    Private Const F中止 As Integer = 3
    Private Const F決定 As Integer = 12

    ''' <summary>
    ''' Each read calls CreateKyakuModel, so the result reflects the control's contents at the
    ''' moment it is read.
    ''' </summary>
    Public ReadOnly Property NohinKyaku() As KyakuModel
        Get
            Return Me.NohinKyakuCtrl.CreateKyakuModel
        End Get
    End Property

    Public ReadOnly Property IraiKyaku() As KyakuModel
        Get
            Return Me.IraiKyakuCtrl.CreateKyakuModel
        End Get
    End Property

    Public Sub New(ByVal nohinKyakuData As KyakuModel, ByVal iraiKyakuData As KyakuModel)
        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        With Me
            .MaximizeBox = False     '最大化ボックスを非表示
            .MinimizeBox = False     '最小化ボックスを非表示
            .ControlBox = False    '制御ボックス(閉じる)を非表示処理
            .StartPosition = FormStartPosition.CenterScreen         'フォームの表示位置を画面中央に
            .KeyPreview = True       'キープレビュー
            ' A single space leaves the window caption blank; the visible title is set in the
            ' header panel in OnLoad.
            .Text = " "
        End With

        ' Titles come from the item data of 納入先 and 依頼主, with surrounding spaces and any "*"
        ' removed.
        Me.NohinKyakuCtrl.Title = gudt項目Data(KeyCtrl.納入先).strName.Trim.Replace("*", String.Empty)
        Me.NohinKyakuCtrl.SetKyakuModel(nohinKyakuData)
        Me.IraiKyakuCtrl.Title = gudt項目Data(KeyCtrl.依頼主).strName.Trim.Replace("*", String.Empty)
        Me.IraiKyakuCtrl.SetKyakuModel(iraiKyakuData)

        ' Each IrkmfCd box gets two ways to open the search: the Home key and a double-click.
        AddHandler Me.NohinKyakuCtrl.IrkmfCd.KeyDown, AddressOf NohinIrkmfCd_KeyDown
        AddHandler Me.NohinKyakuCtrl.IrkmfCd.DoubleClick, AddressOf NohinIrkmfCd_DoubleClick
        AddHandler Me.IraiKyakuCtrl.IrkmfCd.KeyDown, AddressOf IraiIrkmfCd_KeyDown
        AddHandler Me.IraiKyakuCtrl.IrkmfCd.DoubleClick, AddressOf IraiIrkmfCd_DoubleClick

        AddHandler NohinKyakuCtrl.DataChanged, AddressOf Kyaku_DataChanged
        AddHandler IraiKyakuCtrl.DataChanged, AddressOf Kyaku_DataChanged
    End Sub

    ''' <summary>
    ''' Any edit in either control switches off F1 (終了), so the user must press F3 to discard or F12
    ''' to confirm; cntsubFP_Disp(1) redraws the keys.
    ''' </summary>
    Private Sub Kyaku_DataChanged(sender As Object, e As EventArgs)
        cntFP.mcntFPintF_FUNC(F終了) = False
        cntFP.cntsubFP_Disp(1)
    End Sub

    Private Sub NohinIrkmfCd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' A disabled IrkmfCd box never opens the search.
        If Not Me.NohinKyakuCtrl.IrkmfCd.Enabled Then
            Return
        End If

        If e.KeyCode = Keys.Home Then
            Me.frm依頼主検索Show(Me.NohinKyakuCtrl.IrkmfCd)
        End If
    End Sub

    Private Sub NohinIrkmfCd_DoubleClick(sender As Object, e As System.EventArgs)
        If Not Me.NohinKyakuCtrl.IrkmfCd.Enabled Then
            Return
        End If

        Me.frm依頼主検索Show(Me.NohinKyakuCtrl.IrkmfCd)
    End Sub

    Private Sub IraiIrkmfCd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If Not Me.IraiKyakuCtrl.IrkmfCd.Enabled Then
            Return
        End If

        If e.KeyCode = Keys.Home Then
            Me.frm依頼主検索Show(Me.IraiKyakuCtrl.IrkmfCd)
        End If
    End Sub

    Private Sub IraiIrkmfCd_DoubleClick(sender As Object, e As System.EventArgs)
        If Not Me.IraiKyakuCtrl.IrkmfCd.Enabled Then
            Return
        End If

        Me.frm依頼主検索Show(Me.IraiKyakuCtrl.IrkmfCd)
    End Sub

    ''' <summary>
    ''' Shows the search modally. When blnOutFlag is set, writes lngCd into tb and moves focus
    ''' forward among tab stops, including nested controls and wrapping around. Returns the code, or
    ''' -1 when nothing was chosen; the handlers ignore the result.
    ''' </summary>
    Private Function frm依頼主検索Show(ByVal tb As TextBox) As Long
        Using frm As New mFrm依頼主検索

            frm.ShowDialog()

            If frm.blnOutFlag Then
                tb.Text = frm.lngCd.ToString
                Me.SelectNextControl(tb, True, True, True, True)

                Return frm.lngCd
            End If

        End Using

        Return -1
    End Function

#Region "        F K e y   /   H e a d e r   P a n e l      L o a d            "

    'ロード
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        '----------------------------
        'ヘッダーパネル項目表示設定
        '----------------------------
        Me.CntHP.mcntHP_Init()  'ヘッダパネルセット
        Me.CntHP.mcntHP_NAME(0) = gudt項目Data(KeyCtrl.納入先依頼主変更).strName.Trim
        Me.CntHP.mcntHP_Disp()  'ヘッダパネル表示

        '----------------------------
        'Ｆキー項目表示処理
        '----------------------------
        Me.cntFP.mcntFP_Init()                                  '初期処理
        ' Slot 0 is enabled too, but only slots 1, 3 and 12 get labels and colors.
        Me.cntFP.mcntFPintF_FUNC(0) = True
        Me.cntFP.mcntFPintF_FUNC(F終了) = True
        Me.cntFP.mcntFPstrL_NAME(F終了) = "F1"
        Me.cntFP.mcntFPstrB_NAME(F終了) = "終了"
        Me.cntFP.mcntFPcolBColor(F終了) = Color.LightCoral
        Me.cntFP.mcntFPcolFColor(F終了) = Color.Black
        Me.cntFP.mcntFPintF_FUNC(F中止) = True
        Me.cntFP.mcntFPstrL_NAME(F中止) = "F3"
        Me.cntFP.mcntFPstrB_NAME(F中止) = "中止"
        Me.cntFP.mcntFPcolBColor(F中止) = Color.LightPink
        Me.cntFP.mcntFPcolFColor(F中止) = Color.Red
        Me.cntFP.mcntFPintF_FUNC(F決定) = True
        Me.cntFP.mcntFPstrL_NAME(F決定) = "F12"
        Me.cntFP.mcntFPstrB_NAME(F決定) = "決定"
        Me.cntFP.mcntFPcolBColor(F決定) = Color.WhiteSmoke
        Me.cntFP.mcntFPcolFColor(F決定) = Color.DarkGreen
        Me.cntFP.cntsubFP_Disp(1)                    'Ｆキー表示

        ' The base OnLoad raises Load last, so Load subscribers see panels that are already set
        ' up.
        MyBase.OnLoad(e)
    End Sub

#End Region

#Region "           K e y   D o w n         "
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyCode
            Case Keys.F1 To Keys.F24
                ' F1 to F24 are consecutive in Keys, so this gives the key number: F12 - F1 + 1 =
                ' 12, which is F決定.
                cntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)

            Case Keys.Up, Keys.Down, Keys.Return
                ' Marked handled, and replaced by Tab (Down, Return) or Shift+Tab (Up), so these
                ' keys move focus between fields.
                e.Handled = True

                If (e.KeyCode <> Keys.Up) Then SendKeys.Send("{TAB}") Else SendKeys.Send("+{TAB}")
        End Select

        MyBase.OnKeyDown(e)
    End Sub

#End Region

    ''' <summary>
    ''' F3 calls Abort on both controls and turns F1 back on after Kyaku_DataChanged disabled it.
    ''' Values other than 1, 3 and 12 do nothing.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As System.Int32) Handles cntFP.cntFkey_Down
        Select Case e
            Case F終了
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            Case F中止
                Me.NohinKyakuCtrl.Abort()
                Me.IraiKyakuCtrl.Abort()
                Me.cntFP.mcntFPintF_FUNC(F終了) = True
                Me.cntFP.cntsubFP_Disp(1)                    'Ｆキー表示
            Case F決定
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
        End Select
    End Sub

End Class
