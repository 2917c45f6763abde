' Handles keyboard and mouse input on the order-entry form's header fields and its detail grid.
' Pressing Enter in the slip number field does one of two things. In new mode it takes the next
' sequence number, validates the header with fncCheckHeaderValue, locks the key fields and seeds
' the first grid row. In change or delete mode it finds the slip through JucyuService, falling
' back to the mobjDENP_Get search dialog when several slips match, and then loads it with
' fncGet_1伝票 and sub表示_1伝票. Header initialisation, validation and focus all use the same item
' index, from 1 to 15, into gudt項目Data and mctrlKey. Validated, Home-key, double-click and combo
' handlers fill code fields from lookup dialogs, and grid handlers show guide messages, edit rows
' and open product or reservation searches.
Imports GrapeCity.Win.MultiRow

Partial Public Class frmH1401QF
    Inherits Form

    ''' <summary>
    ''' Only Enter does anything, and what it does depends on genmMode; modes other than new, change
    ''' and delete fall through the Select without any effect.
    ''' </summary>
    Private Sub txtDenp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDenp.KeyDown
        Dim strMSG As String = ""

        'エンターキーで処理する
        If e.KeyCode <> Keys.Enter Then Return

        Select Case genmMode
            Case 処理Mode.新規
                ' A blank slip number in new mode is filled from pfcGetJYTUSEQ_999 before the
                ' header check runs. The number is written both to the text box and to lbl受注連番CD.
                If txtDenp.Text = "" Then
                    gobjCommDB.pfcGetJYTUSEQ_999()
                    txtDenp.Text = gobjCommDB.mintJYTUSEQ_999.ToString
                    lbl受注連番CD.Text = gobjCommDB.mintJYTUSEQ_999.ToString
                End If

                ' If the check fails, fncCheckHeaderValue has already shown the message and
                ' focused the failing field, so the key fields stay editable.
                If fncCheckHeaderValue() = False Then Return
                ' Kind, store and customer are locked only after the header passes, so they cannot
                ' change once detail input begins.
                Me.cboKUBUN.Enabled = False
                Me.txtTenpo.Enabled = False : Me.cboTenpo.Enabled = False
                Me.txt顧客.Enabled = False

                ' A row is added only when the grid is empty, so pressing Enter again on a slip
                ' that already has rows keeps them; MoveToFirstCell then puts the cursor into that
                ' first row.
                If Me._InputData.Count = 0 Then
                    Me._InputData.AddNew()
                    SelectionActions.MoveToFirstCell.Execute(DetailInputView)
                End If

                mblnChk_Cancel = False
                sub処理区分Fkey設定(genmMode)
                'SetFocusさせる
                Me.DetailInputView.Focus()


            Case 処理Mode.変更, 処理Mode.削除
                ' A blank slip number in change or delete mode is ignored and nothing is looked
                ' up.
                If String.IsNullOrWhiteSpace(txtDenp.Text) Then Return

                Dim jucyuService As New clsQFLA.JucyuService(gobjCommDB)
                ' The number of matches decides the path: none shows a message and stops, one
                ' takes its date, store and sequence directly, and more than one opens the search
                ' dialog.
                Dim datas As List(Of clsQFLA.JucyuDenp) = jucyuService.GetDenpList(Me.Denp).ToList()
                If datas.Count = 0 Then
                    strMSG = "この受注伝票はありません。" & vbCrLf & _
                                      "    　　　　処理を中止します。"
                    MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                ElseIf datas.Count = 1 Then
                    Dim data As clsQFLA.JucyuDenp = datas(0)
                    Me.SDate = data.SDate
                    Me.Tenpo = data.Tenpo
                    Me.SeqNo = data.SeqNo
                Else
                    '伝票検索
                    With mobjDENP_Get
                        ' Only the connection, the company and the slip number come from this
                        ' form; every other search input is set to a fixed value before each
                        ' showing.
                        .mcnnMate = gobjCommDB.mcnnMate
                        .gintInMode = 1
                        .gintInDenpNo = 87
                        .gintInIKaisya = gintIni会社
                        .gintIn区分 = 0
                        .gintIn処理日付 = 99999999
                        .gintIn伝票日付 = 99999999
                        .gintIn店舗 = 0
                        .glngIn担当者 = 0
                        .gintIn伝票番号 = Me.Denp
                        .glngIn顧客 = 0
                    End With
                    ' Removing the handler before adding it keeps it attached exactly once, and
                    ' removing it again after ShowDialog limits it to this showing.
                    RemoveHandler mobjDENP_Get.Load, AddressOf mobjDENP_Get_Load
                    AddHandler mobjDENP_Get.Load, AddressOf mobjDENP_Get_Load
                    mobjDENP_Get.ShowDialog()
                    RemoveHandler mobjDENP_Get.Load, AddressOf mobjDENP_Get_Load
                    Me.Refresh()

                    ' If the dialog returns without a selection, Exit Select skips the load
                    ' entirely; otherwise kind, store, date and sequence are copied from its
                    ' outputs.
                    If mobjDENP_Get.gblnOutFlag Then
                        With mobjDENP_Get
                            Me.Kubn = .gintOut区分
                            Me.Tenpo = .gintOut店舗
                            Me.SDate = .gintOut処理日付
                            Me.SeqNo = .gintOut連番
                        End With
                    Else
                        Exit Select
                    End If
                    '------------------------------------------------------------
                    '--取得した値に基づき値の表示
                    '------------------------------------------------------------
                End If
                '------------------------------------------------------------------------------------------------
                If fncGet_1伝票() Then
                    ' The slip is displayed only when fncGet_1伝票 reports success, using the SDate,
                    ' Tenpo and SeqNo set above.
                    sub表示_1伝票()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Runs on each load of the search dialog in the several-matches path and sets gintInInitSearch
    ''' to 0 before the dialog appears.
    ''' </summary>
    Private Sub mobjDENP_Get_Load(sender As Object, e As EventArgs)
        mobjDENP_Get.gintInInitSearch = 0
    End Sub

    Private Sub txtTenpo_Validated(sender As Object, e As EventArgs) Handles txtTenpo.Validated
        ' The name is looked up in gdtbTENPO by the Tenpo property rather than by the raw text.
        lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, Tenpo)
        lblTenpoNM.Refresh()

    End Sub

    Private Sub txt顧客_Validated(sender As Object, e As EventArgs) Handles txt顧客.Validated
        ' Validating the customer also copies it into the delivery-to code, so changing the
        ' customer resets the delivery-to to the same code.
        Setlbl顧客NM(Me.Kyaku)
        NohinKyaku = Kyaku

    End Sub

    Private Sub txt納入先_Validated(sender As Object, e As EventArgs) Handles txt納入先.Validated
        NohinKyaku = Me.NohinKyaku

    End Sub


    Private Sub txt依頼主_Validated(sender As Object, e As EventArgs) Handles txt依頼主.Validated
        IraiKyaku = Me.IraiKyaku
    End Sub



    Private Sub txtTanto_Validated(sender As Object, e As EventArgs) Handles txtTanto.Validated
        lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, Tanto)
        lblTantoNM.Refresh()

    End Sub

    Private Sub txt受注Tanto_Validated(sender As Object, e As EventArgs) Handles txt受注Tanto.Validated
        ' Unlike the other name labels, the order-taker is looked up from the text converted with
        ' fncCheck_CInt rather than from a property.
        lbl受注TantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txt受注Tanto.Text))
        lbl受注TantoNM.Refresh()

    End Sub
    Private Function Getlbl名称(key As Integer) As String

        ' Strips "*" and ":" from the item caption so it can be used inside a message; for example
        ' "店舗*:" becomes "店舗".
        Return gudt項目Data(key).strName.Replace("*", "").Replace(":", "")

    End Function

    ''' <summary>
    ''' Runs two passes and returns True only if both pass. The first pass requires text in items 2
    ''' to 15, except four optional items. The second pass checks that store, customer, delivery-to,
    ''' requester and staff exist, in that order. In each pass the first failure shows a message,
    ''' focuses its control and returns False.
    ''' </summary>
    Public Function fncCheckHeaderValue() As Boolean
        Dim strMSG As String = ""
        Dim i As Integer

        ' Item 1 lies outside this range, so it is never checked for emptiness here.
        For i = 2 To 15
            Select Case i
                Case KeyCtrl.納入先依頼主変更, KeyCtrl.客先担当者, KeyCtrl.受注連番, KeyCtrl.摘要
                    Continue For
                Case Else
                    If Me.mctrlKey(i).Text = "" Then
                        strMSG = String.Format("{0}の入力がありません", Getlbl名称(i))
                        ' Exit For leaves i on the empty item, which the Focus call below relies
                        ' on; if the loop finishes instead, strMSG is still empty and i is not
                        ' used.
                        Exit For
                    End If
            End Select

        Next i


        If strMSG <> "" Then
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mctrlKey(i).Focus()
            Return False
        End If
        '----------------------------------------------------------------------
        Dim intChkFlg As Integer = 0

        If Not Exists(gdtbTENPO, Me.Tenpo) Then
            intChkFlg = KeyCtrl.店舗
        End If

        If intChkFlg = 0 Then
            ' Customer, delivery-to and requester codes of 0 or less skip the master check
            ' entirely.
            If Me.Kyaku > 0 Then
                ' gobjKmf is shared, so its code and company are set again before each
                ' fncKmf_Check call.
                gobjKmf.mlngCd = Me.Kyaku

                gobjKmf.mintKaisya = gintIni会社
                If gobjKmf.fncKmf_Check() = False Then
                    intChkFlg = KeyCtrl.顧客
                End If
            End If
        End If

        If intChkFlg = 0 Then
            If Me.NohinKyaku > 0 Then
                gobjKmf.mlngCd = Me.NohinKyaku
                gobjKmf.mintKaisya = gintIni会社
                If gobjKmf.fncKmf_Check() = False Then
                    intChkFlg = KeyCtrl.納入先
                End If
            End If
        End If

        If intChkFlg = 0 Then
            If Me.IraiKyaku > 0 Then
                gobjKmf.mlngCd = Me.IraiKyaku
                gobjKmf.mintKaisya = gintIni会社
                If gobjKmf.fncKmf_Check() = False Then
                    intChkFlg = KeyCtrl.依頼主
                End If
            End If
        End If

        If intChkFlg = 0 Then
            If Exists(gdtbTANTO, Me.Tanto) = False Then
                intChkFlg = KeyCtrl.担当者
            End If
        End If

        If intChkFlg > 0 Then
            ' The same index supplies both the caption for the message and the control that
            ' receives focus.
            strMSG = String.Format("{0}の登録がありません", Getlbl名称(intChkFlg))

            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mctrlKey(intChkFlg).Focus()
            Return False
        End If
        Return True

    End Function


    ''' <summary>
    ''' For each item from 1 to 15, resets the control to its configured default when the item has
    ''' an initial flag or when bln初期化 is True. mblnChk_Cancel is held True throughout the loop and
    ''' set back to False at the end.
    ''' </summary>
    Private Sub subInit_KeyControl(ByVal bln初期化 As Boolean)
        Dim ii As Integer

        For ii = 1 To 15
            With gudt項目Data(ii)
                '---初期区分がある場合初期値をセット
                If .intInit > 0 Or bln初期化 Then
                    mblnChk_Cancel = True

                    Select Case ii
                        ' strNewSet is used as a combo index through CInt, so it must hold an
                        ' integer text or the conversion throws.
                        Case KeyCtrl.区分 : cboKUBUN.SelectedIndex = CInt(.strNewSet)
                        Case KeyCtrl.店舗

                            ' When gintIni処理店舗 is 99999, the store falls back to gintIni店舗; in
                            ' both cases the store name label is filled at the same time.
                            If gintIni処理店舗 <> 99999 Then
                                mctrlKey(ii).Text = gintIni処理店舗.ToString()
                                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni処理店舗)

                            Else
                                mctrlKey(ii).Text = gintIni店舗.ToString()
                                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni店舗)
                            End If

                        Case KeyCtrl.顧客
                            mctrlKey(ii).Text = .strNewSet
                            lbl顧客NM.Text = ""
                            ' The customer's model is cleared to Nothing, whereas delivery-to and
                            ' requester each receive a new empty KyakuModel.
                            _KyakuData = Nothing
                            lbl売価区分Nm.Text = String.Empty
                        Case KeyCtrl.納入先
                            mctrlKey(ii).Text = .strNewSet
                            lbl納入先NM.Text = ""
                            _NohinKyakuData = New KyakuModel
                        Case KeyCtrl.依頼主
                            mctrlKey(ii).Text = .strNewSet
                            lbl依頼主NM.Text = ""
                            _IraiKyakuData = New KyakuModel
                        Case KeyCtrl.納入先依頼主変更

                        Case KeyCtrl.担当者
                            mctrlKey(ii).Text = ""
                            lblTantoNM.Text = ""

                        Case KeyCtrl.受注担当者
                            mctrlKey(ii).Text = ""
                            lbl受注TantoNM.Text = String.Empty

                        Case KeyCtrl.受注日付
                            ' OrElse stops CInt from running on a blank value. A blank or 0
                            ' default leaves the date empty, and any other number shows today's
                            ' date, so "1" gives today in yyyy/MM/dd form.
                            If Trim(.strNewSet) = "" OrElse CInt(.strNewSet) = 0 Then
                                mctrlKey(ii).Text = ""

                            Else
                                mctrlKey(ii).Text = Format(Today(), "yyyy/MM/dd")

                            End If

                        Case KeyCtrl.代引区分 : cbo代引区分.SelectedIndex = CInt(.strNewSet)
                        Case KeyCtrl.配送区分 : cbo配送区分.SelectedIndex = CInt(.strNewSet)

                        Case Else
                            mctrlKey(ii).Text = .strNewSet
                    End Select
                End If
            End With
        Next
        mblnChk_Cancel = False

    End Sub


    ''' <summary>
    ''' Focuses the first item from 1 to 15 whose intFocus is above 0, or the kind control if no
    ''' item has one. mblnChk_Cancel is True only while focus is being moved.
    ''' </summary>
    Private Sub subSetFocus_KeyControl()
        Dim intIndex As Integer
        mblnChk_Cancel = True
        For intIndex = 1 To 15
            If gudt項目Data(intIndex).intFocus > 0 Then
                mctrlKey(intIndex).Focus()
                mblnChk_Cancel = False
                Exit Sub
            End If
        Next
        mctrlKey(KeyCtrl.区分).Focus()
        mblnChk_Cancel = False

    End Sub

    ''' <summary>
    ''' Kind index 0 binds the Bumon cell to Bumon and hides the stock column by clearing its
    ''' binding and header. Any other index rebinds the Bumon cell to YsyoDenp under a 予約管理 header
    ''' and shows ZKosu as 在庫数.
    ''' </summary>
    Private Sub cboKUBUN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKUBUN.SelectedIndexChanged
        '色付に関しては、デザイナーで変更した値を優先と
        'ForColor文字の色を変更
        'backColor背景色を変更
        If cboKUBUN.SelectedIndex = 0 Then
            cboKUBUN.ForeColor = Color.Black
            cboKUBUN.BackColor = Color.White
            Dim tpl As Template = Me.DetailInputView.Template
            With tpl
                .ColumnHeaders(0).Cells("ColumnHeaderCell2").Value = "部門"
                .Row.Cells("Bumon").DataField = "Bumon"
                .ColumnHeaders(0).Cells("ColumnHeaderCell6").Value = ""
                .Row.Cells("ZKosu").DataField = ""
            End With
            Me.DetailInputView.Template = tpl
        Else
            cboKUBUN.ForeColor = Color.White
            cboKUBUN.BackColor = Color.Red
            Dim tpl As Template = Me.DetailInputView.Template
            With tpl
                .ColumnHeaders(0).Cells("ColumnHeaderCell2").Value = "予約管理"
                .Row.Cells("Bumon").DataField = "YsyoDenp"
                .ColumnHeaders(0).Cells("ColumnHeaderCell6").Value = "在庫数"
                .Row.Cells("ZKosu").DataField = "ZKosu"
            End With
            Me.DetailInputView.Template = tpl
        End If
    End Sub


    Private Sub HeaderControl_GotFocus(sender As Object, e As EventArgs) _
            Handles txtDenp.GotFocus, txtS_Date.GotFocus, txtTenpo.GotFocus,
                    txtTanto.GotFocus, txt顧客.GotFocus, cboKUBUN.GotFocus,
                    txt納入先.GotFocus, txt依頼主.GotFocus, txt客先担当者.GotFocus, cbo配送区分.GotFocus, cbo代引区分.GotFocus
        ' A True gblnFlgGuidMsg残す suppresses exactly one guide update, since it is cleared here.
        If gblnFlgGuidMsg残す Then
            gblnFlgGuidMsg残す = False

        Else
            ' Otherwise the control's Tag holds the item index whose strMemo1 becomes the guide,
            ' so Tag must contain integer text or CInt throws.
            Dim intI As Integer = CInt(CType(sender, Control).Tag)
            CntFP.mcntFPstrMsg = gudt項目Data(intI).strMemo1
            CntFP.cntsubFP_Disp(5)

        End If

    End Sub


    Private Sub txtTenpo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTenpo.KeyDown
        If e.KeyCode = Keys.Home Then
            ' Store search returns -1 when nothing is chosen, and in that case the field is left
            ' unchanged.
            Dim lngCode = fnc検索ByMasterGet(3, Nothing)
            If -1 < lngCode Then
                Me.Tenpo = CInt(lngCode)
            End If
        End If
    End Sub

    Private Sub txtTenpo_DoubleClick(sender As Object, e As EventArgs) Handles lblTenpoCD.Click, txtTenpo.DoubleClick
        ' The label click shares this handler. A disabled field, which is the case after a new
        ' slip is started, opens no search. A selection moves on to the next control, and a cancel
        ' returns focus to the field.
        If Me.txtTenpo.Enabled = False Then Exit Sub

        Dim lngCode = fnc検索ByMasterGet(3, Nothing)

        If -1 < lngCode Then
            Me.Tenpo = CInt(lngCode)
            SelectNextControl(txtTenpo, True, True, True, True)
        Else
            txtTenpo.Focus()
        End If
    End Sub
    Private Sub txt顧客_KeyDown(sender As Object, e As KeyEventArgs) Handles txt顧客.KeyDown
        If e.KeyCode = Keys.Home Then
            ' Choosing a customer through Home also sets the delivery-to to the same code,
            ' matching txt顧客_Validated.
            Dim lngCode = frm顧客検索Show()

            If -1 < lngCode Then
                Me.Kyaku = lngCode
                Me.NohinKyaku = lngCode
            End If
        End If
    End Sub

    Private Sub txt顧客_DoubleClick(sender As Object, e As EventArgs) Handles txt顧客.DoubleClick, lbl顧客CCD.Click
        If Me.txt顧客.Enabled = False Then Exit Sub

        Dim lngCode = frm顧客検索Show()

        If -1 < lngCode Then
            Me.Kyaku = lngCode
            Me.NohinKyaku = lngCode
        End If
    End Sub


    Private Sub txt納入先_KeyDown(sender As Object, e As KeyEventArgs) Handles txt納入先.KeyDown
        If e.KeyCode = Keys.Home Then
            ' The delivery-to and requester searches change only their own code and leave the
            ' customer as it is.
            Dim lngCode = frm顧客検索Show()

            If -1 < lngCode Then
                Me.NohinKyaku = lngCode

            End If
        End If
    End Sub

    Private Sub txt納入先_DoubleClick(sender As Object, e As EventArgs) Handles txt納入先.DoubleClick, lbl納入先CD.Click
        If Me.txt納入先.Enabled = False Then Exit Sub

        Dim lngCode = frm顧客検索Show()

        If -1 < lngCode Then
            Me.NohinKyaku = lngCode

        End If
    End Sub

    Private Sub txt依頼主_KeyDown(sender As Object, e As KeyEventArgs) Handles txt依頼主.KeyDown
        If e.KeyCode = Keys.Home Then
            Dim lngCode = frm顧客検索Show()

            If -1 < lngCode Then
                Me.IraiKyaku = lngCode

            End If
        End If
    End Sub

    Private Sub txt依頼主_DoubleClick(sender As Object, e As EventArgs) Handles txt依頼主.DoubleClick, lbl依頼主CD.Click
        If Me.txt依頼主.Enabled = False Then Exit Sub
        Dim lngCode = frm顧客検索Show()

        If -1 < lngCode Then
            Me.IraiKyaku = lngCode

        End If
    End Sub

    Private Sub txtTanto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTanto.KeyDown
        If e.KeyCode = Keys.Home Then
            ' Staff searches use lookup kind 14, and the same lookup fills the order-taker below.
            Dim lngCode = fnc検索ByMasterGet(14, Nothing)
            If -1 < lngCode Then
                Me.Tanto = lngCode
            End If
        End If
    End Sub

    Private Sub txtTanto_DoubleClick(sender As Object, e As EventArgs) Handles txtTanto.DoubleClick, lblTantoCD.Click
        If Me.txtTanto.Enabled = False Then Exit Sub

        Dim lngCode = fnc検索ByMasterGet(14, Nothing)
        If -1 < lngCode Then
            Me.Tanto = lngCode
            SelectNextControl(txtTanto, True, True, True, True)
        Else
            txtTanto.Focus()
        End If
    End Sub


    Private Sub txt受注Tanto_KeyDown(sender As Object, e As KeyEventArgs) Handles txt受注Tanto.KeyDown
        If e.KeyCode = Keys.Home Then
            Dim lngCode = fnc検索ByMasterGet(14, Nothing)
            If -1 < lngCode Then
                Me.ReceiveTanto = lngCode
            End If
        End If
    End Sub
    Private Sub txt受注Tanto_DoubleClick(sender As Object, e As EventArgs) Handles txt受注Tanto.DoubleClick, lbl受注TantoCD.Click
        If Me.txt受注Tanto.Enabled = False Then Exit Sub

        Dim lngCode = fnc検索ByMasterGet(14, Nothing)
        If -1 < lngCode Then
            Me.ReceiveTanto = lngCode
            SelectNextControl(txt受注Tanto, True, True, True, True)
        Else
            txt受注Tanto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The width added while the list is open is taken off again in DropDownClosed, only while
    ''' it is there: Mono raises DropDownClosed twice when an item is clicked.
    ''' </summary>
    Private Sub cboTenpo_DropDown(sender As Object, e As EventArgs) Handles cboTenpo.DropDown
        'Labelのサイズを超える場合  適宜変更してください

        cboTenpo.Width += lblTenpoNM.Width
    End Sub

    Private Sub cboTenpo_DropDownClosed(sender As Object, e As EventArgs) Handles cboTenpo.DropDownClosed
        ' After shrinking the width, focus always moves past txtTenpo, whether or not an item was
        ' chosen.
        If cboTenpo.Width > lblTenpoNM.Width Then cboTenpo.Width -= lblTenpoNM.Width

        SelectNextControl(txtTenpo, True, True, True, True)
    End Sub

    Private Sub cboTenpo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTenpo.SelectionChangeCommitted
        ' The committed value becomes Tenpo and focus moves on. The DropDownClosed handler also
        ' moves focus afterwards.
        Tenpo = cboTenpo.SelectedValue
        SelectNextControl(txtTenpo, True, True, True, True)
    End Sub

    Private Sub cboTanto_DropDown(sender As Object, e As EventArgs) Handles cboTanto.DropDown
        'Labelのサイズを超える場合  適宜変更してください

        cboTanto.Width += lblTantoNM.Width
    End Sub

    Private Sub cboTanto_DropDownClosed(sender As Object, e As EventArgs) Handles cboTanto.DropDownClosed
        ' Uses the same width guard as the store combo, measured against the staff name label.
        If cboTanto.Width > lblTantoNM.Width Then cboTanto.Width -= lblTantoNM.Width

        SelectNextControl(txtTanto, True, True, True, True)
    End Sub

    Private Sub cboTanto_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTanto.SelectionChangeCommitted
        Tanto = cboTanto.SelectedValue
        SelectNextControl(txtTanto, True, True, True, True)
    End Sub

    Private Sub cbo受注Tanto_DropDown(sender As Object, e As EventArgs) Handles cbo受注Tanto.DropDown
        'Labelのサイズを超える場合  適宜変更してください

        cbo受注Tanto.Width += lbl受注TantoNM.Width
    End Sub
    Private Sub cbo受注Tanto_DropDownClosed(sender As Object, e As EventArgs) Handles cbo受注Tanto.DropDownClosed
        ' Uses the same width guard, measured against the order-taker name label.
        If cbo受注Tanto.Width > lbl受注TantoNM.Width Then cbo受注Tanto.Width -= lbl受注TantoNM.Width

        SelectNextControl(txt受注Tanto, True, True, True, True)
    End Sub

    Private Sub cbo受注Tanto_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbo受注Tanto.SelectionChangeCommitted
        ReceiveTanto = cbo受注Tanto.SelectedValue
        SelectNextControl(txt受注Tanto, True, True, True, True)
    End Sub



    Private Sub txtS_Date_DoubleClick(sender As Object, e As EventArgs) Handles txtS_Date.DoubleClick
        ' Focus moves on only when subShowCalendar returns True; otherwise it stays on the date
        ' field.
        If subShowCalendar(sender) Then SelectNextControl(txtS_Date, True, True, True, True)
    End Sub

    Private Sub lblDDate_Click(sender As Object, e As EventArgs) Handles lblDDate.Click
        ' Clicking the label opens the calendar for txtS_Date, not for the label that raised the
        ' event.
        If subShowCalendar(txtS_Date) Then SelectNextControl(txtS_Date, True, True, True, True)
    End Sub

    Private Sub txtS_Date_KeyDown(sender As Object, e As KeyEventArgs) Handles txtS_Date.KeyDown
        If e.KeyCode = Keys.Home Then
            If subShowCalendar(sender) Then SelectNextControl(txtS_Date, True, True, True, True)
        End If
    End Sub

#Region "mrsメニュー関連"

    Private Sub DetailInputView_CellEnter(sender As Object, e As CellEventArgs) Handles DetailInputView.CellEnter

        ' These two fields are cleared on every cell entry, before the suppression check, so they
        ' reset even when the guide message is skipped.
        mblnFlgMrsNG = False
        mlngLostJan = 0

        If gblnFlgGuidMsg残す Then
            gblnFlgGuidMsg残す = False
            Return
        End If

        ' Columns that match none of the branches below keep the previous message text, but it is
        ' still redisplayed.
        Dim intIndex As Integer = e.CellIndex



        If intIndex = Template1.Kubn.CellIndex Then
            CntFP.mcntFPstrMsg = "区分を入力して下さい。 F8:行削除 F9:行挿入 Delete:行クリア"
        ElseIf intIndex = Template1.Jan.CellIndex Then
            CntFP.mcntFPstrMsg = "商品コードを入力して下さい。 Home:商品検索 Delete:行クリア"
        ElseIf intIndex = Template1.Hinban.CellIndex Then
            CntFP.mcntFPstrMsg = "品番を入力して下さい。"
        ElseIf intIndex = Template1.SyohnNm.CellIndex Then
            CntFP.mcntFPstrMsg = "商品名を確認、入力してください"
        ElseIf intIndex = Template1.Kosu.CellIndex Then
            CntFP.mcntFPstrMsg = "数量を入力してください"
        ElseIf intIndex = Template1.Kakeritu.CellIndex Then
            CntFP.mcntFPstrMsg = "掛率を確認、入力してください"
        ElseIf intIndex = Template1.Urkin.CellIndex Then
            CntFP.mcntFPstrMsg = "受注売価を確認、入力してください"
        ElseIf intIndex = Template1.Tyokuso.CellIndex Then
            CntFP.mcntFPstrMsg = "直送区分を確認、選択してください"
        ElseIf intIndex = Template1.Hacyu.CellIndex Then
            CntFP.mcntFPstrMsg = "発注区分を確認、選択してください"
        ElseIf intIndex = Template1.NokiDate.CellIndex Then
            CntFP.mcntFPstrMsg = "納期を入力してください"
        ElseIf intIndex = Template1.TyokusoSitei.CellIndex Then
            CntFP.mcntFPstrMsg = "直送指定を確認、選択してください"
        ElseIf intIndex = Template1.TaxKubn.CellIndex Then
            CntFP.mcntFPstrMsg = "税区分を確認、選択してください"

        End If
        CntFP.cntsubFP_Disp(5)

    End Sub


    ''' <summary>
    ''' Not attached with Handles here, so it receives only the keys of editing controls that have
    ''' been hooked to it. Home runs fncShowMaster and marks the key handled for any result of 0 or
    ''' more.
    ''' </summary>
    Private Sub EditingControl_KeyDown(sender As Object, e As KeyEventArgs)

        If Me.DetailInputView.CurrentRow Is Nothing Then Return

        Select Case e.KeyCode
            Case Keys.Home
                If -1 < fncShowMaster(sender, False) Then
                    e.Handled = True
                End If

        End Select

        If Me.DetailInputView.CurrentCell.CellIndex = Template1.Kubn.CellIndex Then
            Select Case e.KeyCode
                Case Keys.F8
                    Dim delitem = TryCast(Me.DetailInputView.CurrentRow.DataBoundItem, DetailInputViewModel)
                    If delitem Is Nothing Then Return
                    ' F8 removes any row except the last item in _InputData, so a trailing row
                    ' always remains; with 3 rows, indexes 0 and 1 can be removed but index 2
                    ' cannot.
                    If Me._InputData.IndexOf(delitem) <> Me._InputData.Count - 1 Then
                        Me._InputData.Remove(delitem)
                    End If
                Case Keys.F9
                    Dim p As CellPosition = Me.DetailInputView.CurrentCellPosition
                    ' The blank row is inserted at the current index, and restoring the saved
                    ' position leaves the cursor on that new row with editing started.
                    Me._InputData.Insert(Me.DetailInputView.CurrentRow.Index, New DetailInputViewModel())
                    Me.DetailInputView.CurrentCellPosition = p
                    Me.DetailInputView.BeginEdit(True)
                Case Keys.Delete
                    Dim item = TryCast(Me.DetailInputView.CurrentRow.DataBoundItem, DetailInputViewModel)
                    If item Is Nothing Then Return
                    ' Delete on the kind cell clears the row's values through DataReset but leaves
                    ' the cursor where it is.
                    Call DataReset(item)

            End Select
        End If

        If Me.DetailInputView.CurrentCell.CellIndex = Template1.Jan.CellIndex Then
            Select Case e.KeyCode
                Case Keys.Delete
                    Dim item = TryCast(Me.DetailInputView.CurrentRow.DataBoundItem, DetailInputViewModel)
                    If item Is Nothing Then Return
                    Call DataReset(item)
                    ' Delete on the JAN cell clears the row and then moves back to that row's kind
                    ' cell so input can restart.
                    Me.DetailInputView.CurrentCellPosition = New CellPosition(Me.DetailInputView.CurrentRow.Index, Template1.Kubn.CellIndex)

                    Me.DetailInputView.BeginEdit(True)
            End Select
        End If
    End Sub

    Private Sub EditingControl_DoubleClick(sender As Object, e As EventArgs)
        ' Double-click runs the same search as Home and ignores its result.
        fncShowMaster(sender, True)
    End Sub

    ''' <summary>
    ''' Returns 0 for the JAN, Hinban and Bumon columns, whether or not a dialog was shown or
    ''' confirmed, and -1 for every other column. With no rows it returns the Integer default of 0.
    ''' </summary>
    Private Function fncShowMaster(ByRef sender As Object, blnDoubleClick As Boolean) As Integer
        If Me.DetailInputView.RowCount > 0 Then
            Select Case Me.DetailInputView.CurrentCell.CellIndex
                Case Template1.Jan.CellIndex
                    'JAN
                    If Me.Kubn = 2 Then
                        Using frm As Frm予約商品検索 = New Frm予約商品検索()
                            frm.EndDate = Me.SDate
                            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                CType(sender, Control).Text = frm.SelectedJan.ToString
                                SelectionActions.MoveToNextCell.Execute(DetailInputView)
                            End If
                        End Using
                        Return 0
                    End If

                    ' Other kinds open the product master in single-select mode for this company
                    ' and store and take the first selected code. The dialog is disposed
                    ' explicitly because it is not wrapped in Using.
                    Dim frmMASTER As New frmSYOHN_SELECT.mFrmSYOHN_SELECT
                    With frmMASTER
                        .CommDB = gobjCommDB
                        .mintInKaisya = gintIni会社
                        .mintInTENPO = Me.Tenpo
                        .mblnMultiSelect = False
                        .mbln初期表示 = False
                        .mintSyohnTenpoLock = gintSyohnTenpoLock
                    End With

                    frmMASTER.ShowDialog()
                    If frmMASTER.mblnOutFlag = True Then
                        CType(sender, Control).Text = frmMASTER.mudtOutSYOHN(0).lngCD.ToString()
                        SelectionActions.MoveToNextCell.Execute(DetailInputView)
                    End If
                    frmMASTER.Dispose()

                    Return 0

                Case Template1.Hinban.CellIndex
                    ' Hinban has a search only for kind 2; other kinds still return 0, so Home is
                    ' marked handled with no dialog shown.
                    If Me.Kubn = 2 Then
                        Using frm As Frm予約商品検索 = New Frm予約商品検索()
                            frm.EndDate = Me.SDate
                            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                CType(sender, Control).Text = frm.SelectedHinban
                                SelectionActions.MoveToNextCell.Execute(DetailInputView)
                            End If
                        End Using

                    End If
                    Return 0

                Case Template1.Bumon.CellIndex


                    ' This column opens the reservation search for every kind and writes the
                    ' selected slip number, which matches its YsyoDenp binding when the kind index
                    ' is not 0.
                    Using frm As Frm予約商品検索 = New Frm予約商品検索()
                        frm.EndDate = Me.SDate
                        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            CType(sender, Control).Text = frm.SelectedDenp.ToString
                            SelectionActions.MoveToNextCell.Execute(DetailInputView)
                        End If
                    End Using


                    Return 0

                Case Else

                    ' Returning -1 leaves Home unhandled for every column that has no search.
                    Return -1


            End Select

        End If

    End Function

#End Region

End Class
