' Runs an order-entry form that switches between new, change and delete modes, collects header
' fields plus a grid of detail rows, and saves them through JucyuService. Startup runs in two
' stages: Load prepares the shared DB object and panels, then Shown resets the screen and calls
' subInitDB to fill the combos and obtain a staff member. The function-key flags in mblnFkeyUse
' are published to CntFP by subFkey_Function, and CntFP events come back through
' CntFP_cntFkey_Down. After F12 saves, the slip is previewed and the screen is reset. The shared
' flag mblnChk_Cancel is set while the screen resets and is cleared afterwards.
Imports clsQFLA
Imports clsQFLA.Extensions

Partial Public Class frmH1401QF
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        gstrVER = "Ver " & Me.ProductVersion
        ' 明細部のバインド列の設定
        _InputData = New ComponentModel.BindingList(Of DetailInputViewModel)()
        ' The grid shows _InputData directly, so the Clear in sub画面初期化 empties the grid. The
        ' ListChanged handler is attached once, here.
        DetailInputView.DataSource = _InputData
        AddHandler _InputData.ListChanged, AddressOf InputData_ListChanged

        ' The hint lists the description of each MeisaiKubn value except None, joined by single
        ' spaces after the label.
        KubnHint.Text = $"区分  {String.Join(" ", clsQFLA.Extensions.KubnExtension.EnumValues(Of clsQFLA.MeisaiKubn)().
            Where(Function(kubn) kubn <> MeisaiKubn.None).
            Select(Function(kubn) kubn.GetDescription()))}"
    End Sub

    'Format入力判定用変数
    Private mblnFkeyUse(24) As Boolean
    'キーコントロール コレクション
    Private mctrlKey(15) As Control

    ''' <summary>
    ''' Set by fnc実行処理 when it starts. Case 12 checks it to ignore a second F12 and clears it after
    ''' the run, whether the run succeeded or not.
    ''' </summary>
    Private mblnDoubleAction As Boolean = False
    ''' <summary>
    ''' True only when gobjCommDB already existed at Load. FormClosed then leaves mcnnMate open.
    ''' </summary>
    Private mblnCalledFromMenu As Boolean = False

    ''' <summary>
    ''' Starts False on each Load and becomes True only when the version and system-type test below
    ''' passes.
    ''' </summary>
    Private mblnModeASP As Boolean = False
    ''' <summary>
    ''' True while the product-master form from F20 is open, and also after a mouse press on key 20.
    ''' A mouse release clears it.
    ''' </summary>
    Private mblnFlagMT1210 As Boolean = False

    ''' <summary>
    ''' Passed to the product-master form as its starting JAN. sub画面初期化 resets it to 0.
    ''' </summary>
    Private mlngLostJan As Long = 0

    ''' <summary>
    ''' The rows that are ready to save. The last item of _InputData is always left out, and the
    ''' rest are kept only if IsValidData is true. Example: with 4 items, items 1 to 3 are checked.
    ''' An empty list yields an empty sequence.
    ''' </summary>
    Private ReadOnly Property ValidData As IEnumerable(Of DetailInputViewModel)
        Get
            If _InputData.Count > 0 Then
                ' Take(Count - 1) drops the final item. The Count > 0 guard keeps this from being
                ' Take(-1) on an empty list.
                Return _InputData.Take(_InputData.Count - 1).Where(Function(q) q.IsValidData)
            End If
            Return Enumerable.Empty(Of DetailInputViewModel)()
        End Get
    End Property

    ''' <summary>
    ''' Runs before the form is visible. A failed fncStartMain ends the program.
    ''' </summary>
    Private Sub frmH1401WS_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' With no existing gobjCommDB, a new one is created and mblnCalledFromMenu stays False.
        ' Otherwise the existing object is reused, and the start is logged under gstrPGMID.
        If gobjCommDB Is Nothing Then
            'メインメニューからの開始でない場合の処理
            gobjCommDB = New clsCommDB.mclsCommDB
        Else
            gobjCommDB.mstrPGMID = gstrPGMID
            gobjCommDB.psbログ出力("起動")
            mblnCalledFromMenu = True
        End If

        ' Each start begins in new mode. sub画面初期化 paints the screen for this mode during Shown.
        genmMode = 処理Mode.新規

        'ＤＢコントロールの初期処理はじめ
        If Not fncStartMain() Then
            End
        End If


        'Xml 画面定義の読込み
        subXml_画面定義_Read()

        'ヘッダ　初期化
        Call subInit_HeadPanel()

        'ファンクションキー初期化
        Call subInit_FuncPanel(mblnFkeyUse)

        '状態設定（ＡＳＰ）
        mblnModeASP = False
        Dim fvi1 As FileVersionInfo = FileVersionInfo.GetVersionInfo(gstrAPL_PATH & "\clsCommDB.dll")
        If Val(fvi1.ProductVersion.Replace(".", "")) >= 2050 AndAlso gobjCommDB.gintSYS_TYPE = 1 Then
            mblnModeASP = True
        End If
    End Sub

    ''' <summary>
    ''' sub画面初期化(True) skips enabling the key fields and setting F-key flags. subInitDB later calls
    ''' it again with False to do that, once the masters are loaded.
    ''' </summary>
    Private Sub frmH1401WS_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        sub画面初期化(True)
        subFkey_Function()
        'ヘッダー他　表示！
        CntHP.mcntHP_Disp()

        Refresh()

        'DB操作関連
        subInitDB()
    End Sub

    ''' <summary>
    ''' Saves the current staff number, staff level and last CSV path back into the XML settings,
    ''' then runs the common shutdown.
    ''' </summary>
    Private Sub frmH1401WS_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'Xml 担当者番号更新
        gobjCommDB.Xml初期設定.Xml担当者 = glngIni担当者.ToString
        '  Xml 担当者Level 更新
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        '  Xml CSV-WRITE PATHLast 更新
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast
        gobjCommDB.psb共通終了()
        ' Only a form that opened its own gobjCommDB closes the connection. One launched from the
        ' menu leaves it to the caller.
        If Not mblnCalledFromMenu Then
            gobjCommDB.mcnnMate.Close()
        End If

    End Sub

    ''' <summary>
    ''' Loads all master data. Any message from fncInitDB is shown and then ends the program.
    ''' </summary>
    Private Sub subInitDB()
        'ＤＢコントロールの初期処理はじめ
        CntFP.mcntFPstrMsg = " 初期情報を取得中・・・  しばらくお待ち下さい"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()
        'ＤＢコントロールの初期処理はじめ
        Dim strMsg As String
        strMsg = fncInitDB()
        If strMsg <> "" Then
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If

        '店舗コンボ設定
        subMF_Index_Get_Tenpo(cboTenpo)

        '担当コンボ設定
        subMF_Index_Get_Tanto(cboTanto)

        ' The order-staff combo is bound to the same gdtbTANTO table that the staff lookup above
        ' fills. It shows NM and returns CD.
        With cbo受注Tanto
            .DataSource = gdtbTANTO
            .DisplayMember = "NM"
            .ValueMember = "CD"
        End With

        subMF_Index_Get_Bumon()
        subMF_Index_Get_Siire()
        '色名称、サイズ名称（マスターメンテの区分：無、有（A:3桁名称、B:6桁名称））
        ' Colour names (index 8) and size names (index 6) are loaded here only when their
        ' name-type flag is off.
        If Not gblnColorNameType Then
            ' 無の場合（色名称）
            subMF_Index_Get_その他名(gdtbCOLOR, 8)
        End If
        ' Size names, like colour names above, are loaded only when their name-type flag is False.
        If Not gblnSizeNameType Then
            ' 無の場合（サイズ名称）
            subMF_Index_Get_その他名(gdtbSIZE, 6)
        End If
        '単位
        subMF_Index_Get_その他名(gdtbTani, 18)
        '分類
        subMF_Index_Get_その他名(gdtbBkkubn, 40)

        '摘要取得
        Dim dtbMemo As DataTable = Nothing


        Dim dr1 As DataRow

        ' dtbMemo starts as Nothing. The next line relies on this call to supply the table through
        ' the argument.
        subMF_Index_Get_その他名(dtbMemo, 357)
        dr1 = dtbMemo.NewRow
        dr1("CD") = 0
        ' A row with CD 0 and no name is inserted at index 0, so the memo combo's first choice is
        ' empty.
        dtbMemo.Rows.InsertAt(dr1, 0)

        txt摘要.DataSource = dtbMemo
        txt摘要.DisplayMember = "NM"

        subSet_MrsPropaty()

        Call subTANTO_Get(False)
        CntHP.mcntHP_NAME(8) = glngIni担当者.ToString
        ' Keeps running the staff check until header slot 8 holds a positive code. An unknown code
        ' leads to the staff search with -14, as in subTANTO_Get.
        Do While CType(CntHP.mcntHP_NAME(8), Long) <= 0
            subTANTO_Get(False)
        Loop

        CntHP.mcntHP_Disp()

        sub画面初期化(False)
        pnlKey.Enabled = True

        ' Any value other than 99999 fixes the store. The store number and name are filled and
        ' both store inputs are locked. sub画面初期化 unlocks them again only when the value is 99999.
        If gintIni処理店舗 <> 99999 Then
            txtTenpo.Text = gintIni処理店舗.ToString
            txtTenpo.Enabled = False
            lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni処理店舗)
            cboTenpo.Enabled = False
        End If

        cboKUBUN.Focus()

        ' Cleared last, so checks that look at mblnChk_Cancel run again once startup is done.
        mblnChk_Cancel = False
    End Sub

    Private Sub subFkey_Function()

        '各ボタンの使用可否を設定する
        Dim i As Integer
        ' Copies slots 1 to 24 into CntFP. Slot 0 is never copied.
        For i = 1 To 24
            CntFP.mcntFPintF_FUNC(i) = mblnFkeyUse(i)
        Next

        CntFP.cntsubFP_Disp(1)

    End Sub

    ''' <summary>
    ''' Resets the entry screen. blnKeyInit True is used only from Shown and stops after painting
    ''' the screen. False also re-enables the key fields and rebuilds the F-key set.
    ''' </summary>
    Private Sub sub画面初期化(blnKeyInit As Boolean)

        ' Held True during the reset and set False at the end. subTANTO_Get skips its check while
        ' the flag is True.
        mblnChk_Cancel = True

        Call subInit_KeyControl(blnKeyInit)

        _InputData.Clear()
        lblMemo.Text = String.Empty
        With Me
            .lblTarari.Text = "0"
            .lblTURkei.Text = "0"
            .lblTtax.Text = "0"
            .lblTotal.Text = "0"
            .lbl受注連番CD.Text = ""
        End With

        ' Repaints for the current genmMode, which the reset leaves unchanged. After F12, the mode
        ' in force before the reset is still the one in use.
        Call sub処理区分画面設定(genmMode)

        If Not blnKeyInit Then

            With Me
                If gintIni処理店舗 = 99999 And Not .txtTenpo.Enabled Then
                    .txtTenpo.Enabled = True
                    .cboTenpo.Enabled = True
                End If
                If Not .cboKUBUN.Enabled Then .cboKUBUN.Enabled = True
                If Not .txt顧客.Enabled Then .txt顧客.Enabled = True
                If Not .txtS_Date.Enabled Then .txtS_Date.Enabled = True
                If Not .txtDenp.Enabled Then .txtDenp.Enabled = True
            End With

            ' Base key set after a reset. F11 is enabled only in change or delete mode. F10 and
            ' F12 start disabled.
            mblnFkeyUse(1) = True    '終了
            mblnFkeyUse(3) = True    '画面初期化
            mblnFkeyUse(6) = True    '新規
            mblnFkeyUse(7) = True    '変更
            mblnFkeyUse(8) = True    '削除
            mblnFkeyUse(20) = True    '商品マスター

            '伝票番号が入力されている(更新、削除）処理時
            If genmMode = 処理Mode.新規 Then
                mblnFkeyUse(11) = False '前処理    {Ｆ１１}
                mblnFkeyUse(10) = False    'プレビュー
            Else
                mblnFkeyUse(11) = True '前処理    {Ｆ１１}
                mblnFkeyUse(10) = False    'プレビュー
            End If


            mblnFkeyUse(12) = False  '実行    {Ｆ１２}
            mblnFkeyUse(13) = True   '検索    {Ｆ１３}
            mblnFkeyUse(5) = True   '履歴

            'ファンクションキー設定（非表示）
            subFkey_Function()
        End If

        mblnChk_Cancel = False
        mlngLostJan = 0

        mblnDoubleAction = False
    End Sub

    ''' <summary>
    ''' Shift selects CntFP display 2 while held, and KeyUp restores display 1.
    ''' </summary>
    Private Sub frmH1401WS_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.ShiftKey
                CntFP.cntsubFP_Disp(2)
            Case Keys.F1 To Keys.F24
                ' Keys.F1 is 112, so subtracting 111 maps F1 to 1 and F24 (135) to 24. These are
                ' the same indexes that mblnFkeyUse uses.
                CntFP.cntFkey_Down_Chk(e.KeyCode - 111)
            Case Keys.PageUp

            Case Keys.PageDown

        End Select
    End Sub

    Private Sub frmH1401WS_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.ShiftKey Then
            CntFP.cntsubFP_Disp(1)
        End If
    End Sub


    ''' <summary>
    ''' A release (e False) restores the exit check and clears both flags. A press on key 1, 3 or 13
    ''' turns off the NnsTextBox exit check and sets mblnChk_Cancel, so leaving the current field
    ''' does not trigger its validation. A press on key 20 sets mblnFlagMT1210.
    ''' </summary>
    Private Sub CntFP_cntFkey_Mouse(e As Boolean, intI As Integer) Handles CntFP.cntFkey_Mouse
        If e = False Then
            mblnChk_Cancel = False
            NnsTextBox.NnsTextBox.NnsExitCheckSh = True
            mblnFlagMT1210 = False
        Else
            Select Case intI
                Case 1, 3, 13
                    'フォーカスを移す
                    NnsTextBox.NnsTextBox.NnsExitCheckSh = False
                    mblnChk_Cancel = True
            End Select
            If intI = 20 Then
                mblnFlagMT1210 = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles each function key that CntFP reports, numbered 1 to 24.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(e As Integer) Handles CntFP.cntFkey_Down
        Select Case e
            Case 1 'F1(終了)
                '終了
                Call Me.Close()
            Case 3 'F3(画面初期化)
                'F3(画面初期化)
                Call sub画面初期化(False)
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)

                'フォーカス位置調整
                Call subSetFocus_KeyControl()
            ' Returns without opening the dialog when _KyakuData is Nothing.
            Case 5 'F5(履歴)
                ShowHistoryDialog()
            Case 6 'F6(新規)
                ' F６(新規) テーブルへ登録中・・・
                genmMode = 処理Mode.新規
                Call sub処理区分画面設定(genmMode)
                txtDenp.Text = ""
                mblnFkeyUse(11) = False '前処理    {Ｆ１１}
                Call subFkey_Function()
                Call subSetFocus_KeyControl()
            Case 7 'F7(変更)
                ' F7(変更) テーブルへ登録中・・・
                Dim frmPassword As FrmPassWard.frmPassW = Nothing
                ' A password is asked only when gintIni伝票変更Pass is positive. The mode changes only
                ' on DialogResult.Yes.
                If 0 < gintIni伝票変更Pass Then
                    frmPassword = New FrmPassWard.frmPassW()
                    frmPassword.ShowDialog()
                End If
                ' When gintIni伝票変更Pass is 0, no dialog is created. OrElse then stops frmPassword,
                ' still Nothing, from being read.
                If 0 = gintIni伝票変更Pass OrElse frmPassword.DialogResult = DialogResult.Yes Then
                    genmMode = 処理Mode.変更
                    Call sub処理区分画面設定(genmMode)
                    mblnFkeyUse(11) = True '前処理    {Ｆ１１}
                    Call subFkey_Function()
                    Call subSetFocus_KeyControl()
                End If
                frmPassword?.Dispose()
            Case 8 'F8(削除)
                ' 削除 テーブルより削除中・・・
                Dim frmPassword As FrmPassWard.frmPassW = Nothing
                ' Uses the same password rule as F7, but switches to delete mode.
                If 0 < gintIni伝票変更Pass Then
                    frmPassword = New FrmPassWard.frmPassW()
                    frmPassword.ShowDialog()
                End If
                If 0 = gintIni伝票変更Pass OrElse frmPassword.DialogResult = DialogResult.Yes Then
                    genmMode = 処理Mode.削除
                    Call sub処理区分画面設定(genmMode)
                    mblnFkeyUse(11) = True '前処理    {Ｆ１１}
                    Call subFkey_Function()
                    Call subSetFocus_KeyControl()
                End If
                frmPassword?.Dispose()
            Case 20 ' 商品マスター
                CntFP.mcntFPstrMsg = "商品マスターメンテナンスを起動中・・・"
                CntFP.cntsubFP_Disp(5)
                CntFP.Refresh()
                mblnFlagMT1210 = True
                ' mblnFlagMT1210 is set before focus moves, and it stays True until the modal
                ' product-master form has closed.
                CntFP.cntsubFP_Focus(10)

                Dim frmMT1210 = New H1210MT.FrmH1210MT(gobjCommDB, gstrPGMID)
                ' The form gets the current store and mlngLostJan, which a screen reset sets to 0.
                frmMT1210.gintInTenpo = Me.Tenpo
                frmMT1210.glngInJan = mlngLostJan

                frmMT1210.ShowDialog()
                frmMT1210.Dispose()
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)
                Refresh()
                mblnFlagMT1210 = False
            Case 10    'プレビュー
                PreviewReport()
            ' Runs only in change or delete mode. A chosen slip is displayed only when both the
            ' search and the load of that slip succeed.
            Case 11 '前処理    {Ｆ１１}
                '伝票番号がが入力されている(更新、削除）時
                If genmMode = 処理Mode.変更 Or genmMode = 処理Mode.削除 Then
                    ' F11 検索・呼出画面呼び出し
                    If fnc検索_FrmDENP_GET() Then
                        ' 検索データをセットする
                        If fncGet_1伝票() Then sub表示_1伝票()
                    End If
                End If
            Case 12 '実行   {Ｆ１２}
                ' mblnDoubleAction is True while a run is in progress, so a repeated F12 is
                ' dropped.
                If mblnDoubleAction Then Exit Sub
                ' 実行　実行処理Mode{genmMode}にて、<DB操作>中・・・
                '２重処理防止
                If fnc実行処理(genmMode) Then
                    ' New and changed slips go to print preview. Deletes do not.
                    If genmMode = 処理Mode.新規 OrElse
                            genmMode = 処理Mode.変更 Then
                        PreviewReport()
                    End If

                    Call sub画面初期化(False)
                    gblnFlgGuidMsg残す = True
                    'フォーカス位置調整
                    Call subSetFocus_KeyControl()

                    ' In new mode, the slip-number box is cleared after the reset.
                    If genmMode = 処理Mode.新規 Then
                        txtDenp.Text = ""
                    End If
                End If
                mblnDoubleAction = False
                '２重処理防止解除
            Case 13 '検索　{Ｆ１３}
                ' Search code -14 is the same code subTANTO_Get uses for its staff search.
                mblnChk_Cancel = False
                fnc検索ByMasterGet(-14, Nothing)

                CntFP.cntsubFP_Disp(1)

                'フォーカス位置調整
                Call subSetFocus_KeyControl()
        End Select
    End Sub

    ''' <summary>
    ''' Each mode sets its own colour and its own label in header slot 10. Delete mode locks the
    ''' grid. New mode locks the slip-number box, because the number is not typed in.
    ''' </summary>
    Private Sub sub処理区分画面設定(enmMode As 処理Mode)

        Select Case enmMode
            Case 処理Mode.新規
                Me.BackColor = gcolB新規
                Me.pnlKey.BackColor = gcolB新規
                Me.pnlTAIL.BackColor = gcolB新規
                CntHP.mcntHP_NAME(10) = gstr新規処理
                CntHP.mcntHP_Disp()
                DetailInputView.ReadOnly = False
                txtDenp.ReadOnly = True

            Case 処理Mode.変更
                Me.BackColor = gcolB変更
                Me.pnlKey.BackColor = gcolB変更
                Me.pnlTAIL.BackColor = gcolB変更
                CntHP.mcntHP_NAME(10) = gstr変更処理
                CntHP.mcntHP_Disp()
                DetailInputView.ReadOnly = False
                txtDenp.ReadOnly = False

            Case 処理Mode.削除
                Me.BackColor = gcolB削除
                Me.pnlKey.BackColor = gcolB削除
                Me.pnlTAIL.BackColor = gcolB削除
                CntHP.mcntHP_NAME(10) = gstr削除処理
                CntHP.mcntHP_Disp()
                DetailInputView.ReadOnly = True
                txtDenp.ReadOnly = False
        End Select
    End Sub

    ''' <summary>
    ''' Sets the F-key flags for each mode: F3, F5, F12 and F20 on; F1, F6, F7, F8, F11, F13 and F17
    ''' off. F10 (preview) is on only in change mode. The flags are then published through
    ''' subFkey_Function.
    ''' </summary>
    Private Sub sub処理区分Fkey設定(enmMode As 処理Mode)

        Select Case enmMode
            Case 処理Mode.新規
                mblnFkeyUse(1) = False
                mblnFkeyUse(3) = True
                mblnFkeyUse(5) = True
                mblnFkeyUse(6) = False
                mblnFkeyUse(7) = False
                mblnFkeyUse(8) = False
                mblnFkeyUse(20) = True

                mblnFkeyUse(10) = False    'プレビュー
                mblnFkeyUse(11) = False
                mblnFkeyUse(12) = True
                mblnFkeyUse(13) = False

                mblnFkeyUse(17) = False
            Case 処理Mode.変更
                mblnFkeyUse(1) = False
                mblnFkeyUse(3) = True
                mblnFkeyUse(5) = True
                mblnFkeyUse(6) = False
                mblnFkeyUse(7) = False
                mblnFkeyUse(8) = False
                mblnFkeyUse(20) = True

                mblnFkeyUse(10) = True    'プレビュー
                mblnFkeyUse(11) = False
                mblnFkeyUse(12) = True
                mblnFkeyUse(13) = False

                mblnFkeyUse(17) = False
            Case 処理Mode.削除
                mblnFkeyUse(1) = False
                mblnFkeyUse(3) = True
                mblnFkeyUse(5) = True
                mblnFkeyUse(6) = False
                mblnFkeyUse(7) = False
                mblnFkeyUse(8) = False
                mblnFkeyUse(20) = True

                mblnFkeyUse(10) = False    'プレビュー
                mblnFkeyUse(11) = False
                mblnFkeyUse(12) = True
                mblnFkeyUse(13) = False

                mblnFkeyUse(17) = False
        End Select

        'ファンクションキー設定（非表示）
        subFkey_Function()
    End Sub

    ''' <summary>
    ''' Validates the staff code in header slot 8. When blnCheck is False, a registered code is
    ''' accepted directly. When it is True, a nonzero staff password must match gobjPassWord. If
    ''' mblnChk_Cancel is set, the check is skipped. The flag is always cleared on exit.
    ''' </summary>
    Private Sub subTANTO_Get(blnCheck As Boolean)
        Dim blnTANTO As Boolean   '担当者情報取得

        Dim lngTANTO As Long
        Dim intCD担当者 As Integer
        Dim strERR As String

        intCD担当者 = -14


        '処理区分チェックされていれば全てに該当するFLAG をTRUEにする
        mblnERR_On = True

        If Not mblnChk_Cancel Then
            lngTANTO = CType(CntHP.mcntHP_NAME(8), Long)

            gobjTanto.mintKAISYA = gintIni会社
            gobjTanto.mlngCD = lngTANTO

            blnTANTO = gobjTanto.fncTANTO_Check()

            If blnTANTO Then
                If Not blnCheck Then
                    Call subTANTO_OK(lngTANTO)
                ElseIf gobjTanto.mintPassWord = 0 Then
                    Call subTANTO_OK(lngTANTO)
                Else
                    Call gobjPassWord.ShowDialog()
                    If gobjTanto.mintPassWord = gobjPassWord.mintPassWord Then
                        Call subTANTO_OK(lngTANTO)
                    Else
                        strERR = "パスワードが違います。担当者入力できません"
                        MessageBox.Show(strERR, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        mblnERR_On = True
                        ' On a wrong password, slot 8 goes back to the last accepted staff number
                        ' before the search opens.
                        CntHP.mcntHP_NAME(8) = glngIni担当者.ToString

                        Call fnc検索ByMasterGet(intCD担当者, Nothing)
                    End If
                End If

            Else
                '未登録の担当者コード
                CntHP.mcntHP_NAME(9) = "担当者 未登録"

                mblnERR_On = True

                Call fnc検索ByMasterGet(intCD担当者, Nothing)
            End If
        End If

        CntHP.mcntHP_Disp()

        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Accepts a staff member: updates header slots 8 and 9 and stores the staff number and level
    ''' in the globals. FormClosed later writes these to the XML settings.
    ''' </summary>
    Private Sub subTANTO_OK(lngTANTO As Long)
        CntHP.mcntHP_NAME(8) = lngTANTO.ToString
        CntHP.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name
        glngIni担当者 = lngTANTO
        gintIni担当Level = gobjTanto.mintLevel

        mblnERR_On = False
    End Sub

    ''' <summary>
    ''' Returns True only after the chosen action has run without an exception. Validation, a
    ''' missing mode or answering No all return False, and the caller then keeps the screen as it
    ''' is.
    ''' </summary>
    Private Function fnc実行処理(enmMode As 処理Mode) As Boolean

        Dim act As System.Action
        Dim strMode As String = String.Empty

        ' ２重実行防止
        mblnDoubleAction = True


        ' Exit Function returns the default False. The caller then clears mblnDoubleAction.
        If ValidData.Count = 0 Then
            MessageBox.Show("データが完全に入力されていません。 処理を中止します。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            DetailInputView.Focus()
            Exit Function
        End If
        If Not fncCheckHeaderValue() Then
            Exit Function
        End If

        Dim svc = New JucyuService(gobjCommDB)

        Select Case enmMode
            Case 処理Mode.新規
                strMode = "新規登録"
                ' ToJyucyuServiceData is called inside the lambda, so the data is built only after
                ' the confirmation and the SeqNo step.
                act = Sub()
                          svc.SaveNewData(ToJyucyuServiceData())
                      End Sub
            Case 処理Mode.変更
                strMode = "変更"
                act = Sub()
                          svc.UpdateData(ToJyucyuServiceData())
                      End Sub
            Case 処理Mode.削除
                strMode = "削除"
                act = Sub()
                          ' Delete sends only the slip key (date, store, slip number and screen
                          ' id), not the detail rows.
                          svc.DeleteData(New JucyuDenp() With {.SDate = SDate, .Tenpo = Tenpo, .Denp = Denp, .GAMEN_ID = gstrPGMID})
                      End Sub
            Case Else
                Return False
        End Select

        ' The Yes/No question appears only when gblnIni実行chk is set. Otherwise the run goes
        ' straight ahead.
        If gblnIni実行chk = True Then
            Dim strMsg As String = "  " & strMode & "処理を実行してもいよろしいですか？　"
            Select Case MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case DialogResult.No     ' 「いいえ」
                    Return False
            End Select
        End If

        CntFP.mcntFPstrMsg = "データの更新中・・・"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()

        ' A SeqNo of 0 gets a new number from gobjCommDB before saving. PreviewReport later reads
        ' the slip back with this SeqNo.
        If SeqNo = 0 Then
            gobjCommDB.pfcGetJYTUSEQ_999()
            SeqNo = gobjCommDB.mintJYTUSEQ_999
        End If
        Try
            act()
            CntFP.mcntFPstrMsg = $"伝票番号 :   {txtDenp.Text} を{strMode}しました。"
            CntFP.cntsubFP_Disp(5)
        Catch ex As Exception
            Dim strMsgX As String = $"伝票番号 :   {txtDenp.Text} の{strMode}に失敗しました。"
            gobjCommDB.psbログ出力(strMsgX)
            gobjCommDB.psbログ出力(ex.ToString)
            MessageBox.Show(strMsgX, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)

            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds one comma-separated line with fixed-width fields. Example: intLevel 5 gives 0005,
    ''' intFocus 12 gives 00012, and strNewSet AB becomes AB right-aligned in 8 characters.
    ''' </summary>
    Private Function fncMake1Line(udt項目Data As 項目) As String

        Dim strMline As String

        strMline = udt項目Data.strName
        strMline = strMline & "," & Format(udt項目Data.intLevel, "0000")
        strMline = strMline & "," & Format(udt項目Data.intInit, "0000")
        strMline = strMline & "," & Format(udt項目Data.intIndex, "0000")
        strMline = strMline & "," & Format(udt項目Data.intTabStop, "0000")
        strMline = strMline & "," & Format(udt項目Data.intFocus, "00000")
        strMline = strMline & "," & udt項目Data.strNewSet.PadLeft(8)
        strMline = strMline & "," & udt項目Data.strMemo1
        strMline = strMline & "," & udt項目Data.strMemo2

        fncMake1Line = strMline
    End Function


    ' 【納品先依頼主変更】
    Private Sub btnChangeKyakuModel_Click(sender As Object, e As EventArgs) Handles btnChangeKyakuModel.Click
        ShowChangeKyakuModelDialog()
    End Sub

    ''' <summary>
    ''' The dialog opens only when at least one customer record is set. Both records and both name
    ''' labels are replaced only on OK.
    ''' </summary>
    Private Sub ShowChangeKyakuModelDialog()
        If _NohinKyakuData Is Nothing AndAlso _IraiKyakuData Is Nothing Then
            Return
        End If
        Using dialog = New frm納品先依頼主変更(_NohinKyakuData, _IraiKyakuData)
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                _NohinKyakuData = dialog.NohinKyaku
                _IraiKyakuData = dialog.IraiKyaku
                lbl納入先NM.Text = _NohinKyakuData.Name
                lbl依頼主NM.Text = _IraiKyakuData.Name
            End If
        End Using
    End Sub

    Private Sub ShowHistoryDialog()
        If _KyakuData Is Nothing Then
            Return
        End If
        Using dialog = New frm受注履歴(_KyakuData)
            dialog.ShowDialog(Me)
        End Using
    End Sub


    ' 【納品書兼受領書プレビュー】
    Private Sub PreviewReport()
        ' 印刷設定
        Dim printform = New Frm印刷枚数指定()
        ' Cancelling the copy-count dialog disposes it and ends without loading the slip.
        If printform.ShowDialog(Me) <> DialogResult.OK Then
            printform.Dispose()
            Return
        End If

        ' データ取得
        Dim svc = New clsQFLA.JucyuService(gobjCommDB)
        ' The report is built from the slip as stored (date, store and SeqNo), not from the grid
        ' on screen.
        Dim denp As clsQFLA.JucyuDenp = svc.GetData(SDate, Tenpo, SeqNo)
        ' The three counts are read before printform is disposed. ToList fixes the reports so the
        ' count check and RptPrint see the same list.
        Dim reports = CreateReports(denp, printform.ShipmentSlipNumber, printform.OrderSlipNumber, printform.DirectOrderSlipNumber).ToList()
        printform.Dispose()

        ' プレビュー表示
        If reports.Count = 0 Then
            Return
        End If
        Dim rptprint = New Frm受注書類印刷QF.RptPrint(reports)
        ' The preview scale comes from the screen-resolution value in the XML settings.
        rptprint.Preview(CInt(gobjCommDB.Xml初期設定.Xml画面解像度))
    End Sub

    ''' <summary>
    ''' Shows a footer message immediately and sets gblnFlgGuidMsg残す, the same flag F12 sets after a
    ''' successful run.
    ''' </summary>
    Private Sub ShowFooterMessage(message As String)
        With Me
            .CntFP.mcntFPstrMsg = message
            .CntFP.cntsubFP_Disp(5)
            .CntFP.Refresh()
            gblnFlgGuidMsg残す = True
        End With
    End Sub

End Class
