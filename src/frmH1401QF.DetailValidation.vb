' Validates each edited cell of the MultiRow detail grid against its bound DetailInputViewModel
' row, and fills that row from master lookups. DetailInputView_CellValidating dispatches on the
' cell index. The code, Bumon and Hinban cells load a product through SetJanToModel. When the
' form's Kubn is 2, they also go through Show予約商品検索, which picks a reservation slip and its
' remaining quantity. The Kosu, Box, Teika, Kakeritu and Urkin cells recompute one another and
' Urkei with Rounding. InputData_ListChanged refreshes totals and per-row cell settings, and
' _InputData gains a blank row whenever its last row receives a Kubn or a product.
Imports GrapeCity.Win.MultiRow
Imports clsQFLA

Partial Public Class frmH1401QF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The method runs before an edit is committed, so e.FormattedValue is the typed text while the
    ''' model still holds the old value; most cases compare the two and return early when nothing
    ''' changed. Setting e.Cancel keeps focus in the cell, and every refusal first checks
    ''' IsClicked終了or中止 so those buttons are never blocked by a message. Only cases that end without
    ''' Exit Sub reach the footer reset at the bottom.
    ''' </summary>
    Private Sub DetailInputView_CellValidating(sender As Object, e As CellValidatingEventArgs) Handles DetailInputView.CellValidating
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' Rows whose DataBoundItem is not a DetailInputViewModel are skipped without validation.
        Dim m = TryCast(DetailInputView.Rows(e.RowIndex).DataBoundItem, DetailInputViewModel)
        If IsNothing(m) Then Return

        Select Case e.CellIndex
            Case Template1.Kubn.CellIndex ' 区分
                Dim intKubn As Integer
                ' Unparsable text leaves intKubn at 0, which is then checked like a typed 0.
                Integer.TryParse(e.FormattedValue, intKubn)
                ' Re-entering the same Kubn must not reach the reset below, so the row's entered
                ' data survives.
                If m.Kubn = intKubn Then Exit Sub

                ' Only values defined in MeisaiKubn pass; any other number keeps the editor open
                ' with its text selected for overwrite.
                If Not [Enum].IsDefined(GetType(MeisaiKubn), intKubn) Then
                    If IsClicked終了or中止() Then
                        '処理なし
                    Else
                        ShowFooterMessage("区分の入力が無効です。")
                        CType(DetailInputView.EditingControl, TextBox).SelectAll()
                        e.Cancel = True
                    End If
                    Exit Sub
                End If

                '残りの項目をリセットする
                DataReset(m)

                ' The new Kubn decides what is prefilled: None and 通 leave the reset row as it is
                ' and exit before the new-row check, while 値引 and 運賃 copy code, name and tax class
                ' from the globally configured department.
                Select Case intKubn
                    Case MeisaiKubn.None, MeisaiKubn.通
                        Exit Sub
                    Case MeisaiKubn.値引, MeisaiKubn.運賃
                        Dim bumon As Integer
                        If intKubn = MeisaiKubn.値引 Then
                            bumon = gintNebikiBumon
                        Else
                            bumon = gintUnchinBumon
                        End If

                        ' Find returns a nullable value, and a missing HasValue means the
                        ' configured department is absent from the master.
                        Dim objBumon = New BumonDao(gobjCommDB).Find(bumon)

                        '部門が見つからなければエラー
                        If Not objBumon.HasValue Then
                            If IsClicked終了or中止() Then
                                '処理なし
                            Else
                                ShowFooterMessage("部門 未登録")
                                CType(DetailInputView.EditingControl, TextBox).SelectAll()
                                e.Cancel = True
                            End If
                            Exit Sub
                        End If

                        m.Bumon = objBumon.Value.mintCD
                        m.SyohnNm = objBumon.Value.mstrNM
                        m.TaxKubn = objBumon.Value.mintURITAX
                    Case 6, 7, 8, 9
                End Select

                ' Appending when the last row is filled keeps one empty row at the bottom for the
                ' next entry.
                If _InputData.IndexOf(m) = _InputData.Count - 1 Then
                    _InputData.AddNew()
                End If

            Case Template1.Jan.CellIndex ' 商品 JAN
                Dim lngJan As Long
                ' Unparsable or empty input becomes 0.
                Long.TryParse(e.FormattedValue, lngJan)
                ' A row without a Kubn cannot take a code, so the edit is reverted instead of
                ' refused, which lets focus move on.
                If m.Kubn = MeisaiKubn.None Then
                    DetailInputView.CancelEdit()
                    Exit Sub
                ElseIf lngJan = 0 Then
                    Exit Sub
                End If

                ' The reload is skipped for the same code because SetJanToModel would reset Kosu
                ' and the prices already entered.
                If m.Jan = lngJan Then Exit Sub

                ' SetJanToModel shows its own footer message on failure, so here only the editor
                ' is held with its text selected.
                If Not SetJanToModel(m, lngJan) Then
                    CType(DetailInputView.EditingControl, TextBox).SelectAll()
                    e.Cancel = True
                    Exit Sub
                End If

                ' With the form's Kubn at 2, a product also needs a reservation slip with quantity
                ' left; without one the entry is refused.
                If Me.Kubn = 2 Then
                    If Not Show予約商品検索(m, lngJan) Then
                        If IsClicked終了or中止() Then
                            '処理なし
                        Else
                            ShowFooterMessage("予約管理番号の入力がありません")
                            ' The row already holds the refused product: it keeps no code, so
                            ' the next code typed, the old one too, loads its product again.
                            m.Jan = 0
                            CType(DetailInputView.EditingControl, TextBox).SelectAll()
                            e.Cancel = True
                        End If
                        Exit Sub
                    End If
                End If
                ' The Teika cell is visible only when the product's Open1 is blank; the same rule
                ' is applied after every product load and in InputData_ListChanged.
                DetailInputView.Rows(e.RowIndex).Cells(Template1.Teika.CellIndex).Visible = String.IsNullOrWhiteSpace(m.Open1)

            ' Although keyed on the Bumon cell, this case reads the value as a reservation slip
            ' number and loads that slip's product.
            Case Template1.Bumon.CellIndex '部門

                Dim intYsyoDenp As Integer
                Integer.TryParse(e.FormattedValue, intYsyoDenp)
                ' A 通 row with neither slip number nor code is refused, except on the last row,
                ' which is the blank entry row and may stay empty.
                If m.Kubn = MeisaiKubn.通 AndAlso intYsyoDenp = 0 AndAlso m.Jan = 0 Then
                    '予約区分が予約（１）の時に商品伝票(予約管理番号)がEntryされていないとき
                    If _InputData.IndexOf(m) = _InputData.Count - 1 Then
                        '入力した行がGCMの最終行の場合（エラー出さない）
                    Else
                        If IsClicked終了or中止() Then
                            '処理なし
                        Else
                            ShowFooterMessage("予約管理番号の入力がありません")
                            CType(DetailInputView.EditingControl, TextBox).SelectAll()
                            e.Cancel = True
                        End If
                        Exit Sub
                    End If
                End If

                ' For an unchanged slip number the lookup is skipped, so derived quantities are
                ' kept.
                If m.YsyoDenp = intYsyoDenp Then Exit Sub

                Dim objYsyo = New YsyoDao(gobjCommDB).Find(intYsyoDenp)

                If objYsyo.HasValue Then
                    ' Loading the product overwrites ZKosu with product stock and sets Kosu to 0,
                    ' so the slip's own remaining quantity must be written after this call.
                    If Not Me.SetJanToModel(m, objYsyo.Value.mlngCD) Then
                        CType(DetailInputView.EditingControl, TextBox).SelectAll()
                        e.Cancel = True
                        Exit Sub
                    End If
                    m.Jan = objYsyo.Value.mlngCD

                    '注残
                    Dim 承継伝票の引当済数 = New JytzmDao(gobjCommDB).GetYoyakuKosu(intYsyoDenp)
                    ' Remaining quantity is the slip's KOSU minus what successor slips have
                    ' already reserved; for example, KOSU 10 with 4 reserved gives ZKosu 6, which
                    ' then caps the Kosu and Box checks.
                    m.ZKosu = objYsyo.Value.mdecKOSU - 承継伝票の引当済数
                    DetailInputView.Rows(e.RowIndex).Cells(Template1.Teika.CellIndex).Visible = String.IsNullOrWhiteSpace(m.Open1)
                Else
                    If IsClicked終了or中止() Then
                        '処理なし
                    Else
                        ShowFooterMessage("予約管理番号 未登録")
                        CType(DetailInputView.EditingControl, TextBox).SelectAll()
                        e.Cancel = True
                    End If
                    Exit Sub
                End If

            Case Template1.SyohnNm.CellIndex ' 商品名称

                '何もしない

            Case Template1.Hinban.CellIndex ' 品番
                Dim strHinban As String
                strHinban = e.FormattedValue
                ' An empty Hinban is accepted without lookup.
                If String.IsNullOrEmpty(strHinban) Then
                    Exit Sub
                End If
                ' The search is per store and one Hinban may match several products; the match
                ' count decides between an error, a direct load and a picker dialog.
                Dim objHinban = New HinbanDao(gobjCommDB, gintSyohnTenpoLock)
                Dim result = objHinban.SearchFor(Tenpo, strHinban).ToList
                If result.Count = 0 Then
                    If IsClicked終了or中止() Then
                        Exit Sub
                    End If
                    ShowFooterMessage("品番 未登録")
                    CType(DetailInputView.EditingControl, TextBox).SelectAll()
                    e.Cancel = True
                    Exit Sub
                ElseIf result.Count = 1 Then
                    ' With a single match equal to the stored Hinban, the product is already
                    ' loaded and Kosu is kept.
                    If m.Hinban = strHinban Then
                        Exit Sub
                    End If

                    If Not Me.SetJanToModel(m, result(0).lngJAN) Then
                        CType(DetailInputView.EditingControl, TextBox).SelectAll()
                        e.Cancel = True
                        Exit Sub
                    End If
                    If Kubn = 2 Then
                        If Not Show予約商品検索(m, result(0).lngJAN) Then
                            If IsClicked終了or中止() Then
                                Exit Sub
                            End If
                            ShowFooterMessage("予約管理番号の入力がありません")
                            ' Clearing Hinban and Jan along with the refusal lets retyping the
                            ' same Hinban pass the equality check above and load again.
                            m.Hinban = String.Empty
                            m.Jan = 0
                            CType(DetailInputView.EditingControl, TextBox).SelectAll()
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If

                    m.Jan = result(0).lngJAN
                    DetailInputView.Rows(e.RowIndex).Cells(Template1.Teika.CellIndex).Visible = String.IsNullOrWhiteSpace(m.Open1)
                Else
                    If IsClicked終了or中止() Then
                        Exit Sub
                    End If
                    ' With several matches the user picks one; Using disposes the dialog whatever
                    ' its result.
                    Using form品番選択 = New frm品番選択(result)
                        If form品番選択.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            If Not Me.SetJanToModel(m, form品番選択.SelectedJan) Then
                                CType(DetailInputView.EditingControl, TextBox).SelectAll()
                                e.Cancel = True
                                Exit Sub
                            End If
                            If Kubn = 2 Then
                                If Not Show予約商品検索(m, form品番選択.SelectedJan) Then
                                    If Not IsClicked終了or中止() Then
                                        ShowFooterMessage("予約管理番号の入力がありません")
                                        m.Hinban = String.Empty
                                        m.Jan = 0
                                        CType(DetailInputView.EditingControl, TextBox).SelectAll()
                                        e.Cancel = True
                                    End If
                                    Exit Sub
                                End If
                            End If

                            m.Jan = form品番選択.SelectedJan
                            ' The editor text is replaced by the chosen product's Hinban so that
                            ' committing the edit writes that value rather than the typed search
                            ' text.
                            DetailInputView.EditingControl.Text = m.Hinban
                            DetailInputView.Rows(e.RowIndex).Cells(Template1.Teika.CellIndex).Visible = String.IsNullOrWhiteSpace(m.Open1)
                        Else
                            ' If the dialog is closed without OK, typed text that differs from the
                            ' row's Hinban is held in the editor, while equal text passes.
                            If m.Hinban <> strHinban Then
                                CType(DetailInputView.EditingControl, TextBox).SelectAll()
                                e.Cancel = True
                                Exit Sub
                            End If
                        End If
                    End Using
                End If
            Case Template1.Kosu.CellIndex ' 個数
                Dim val As Decimal
                ' Unparsable input counts as 0.
                Decimal.TryParse(e.FormattedValue, val)

                ' Changing an existing quantity to 0 is refused, while a row that already has 0
                ' accepts 0 silently. This editor is a NumericUpDown, so its text is selected by
                ' range rather than with SelectAll.
                If val = 0 AndAlso m.Kosu <> 0 Then
                    If IsClicked終了or中止() Then
                        Exit Sub
                    End If
                    ShowFooterMessage("数量の入力がありません")
                    CType(DetailInputView.EditingControl, NumericUpDownEditingControl).Select(0, DetailInputView.EditingControl.Text.Length)
                    e.Cancel = True
                    Exit Sub
                ElseIf m.Kosu = val Then
                    Exit Sub
                End If

                '在庫数チェック
                If Kubn = 2 AndAlso m.Kubn = MeisaiKubn.通 AndAlso val > m.ZKosu Then
                    ' When Kubn is 2 and a 通 row's quantity exceeds ZKosu, the slip picker runs
                    ' again so a slip with more left can be chosen; that call replaces ZKosu
                    ' before the recheck below.
                    If Not Show予約商品検索(m, m.Jan) Then
                        If IsClicked終了or中止() Then
                            Exit Sub
                        End If
                        ShowFooterMessage("予約管理番号の入力がありません")
                        CType(DetailInputView.EditingControl, NumericUpDownEditingControl).Select(0, DetailInputView.EditingControl.Text.Length)
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' For example, with ZKosu 6 a quantity of 5 passes, while 7 reopens the picker
                    ' and is refused here if the chosen slip still has fewer than 7 left.
                    If val > m.ZKosu Then
                        If IsClicked終了or中止() Then
                            Exit Sub
                        End If
                        ShowFooterMessage("在庫数以上の数量は入力できません")
                        CType(DetailInputView.EditingControl, NumericUpDownEditingControl).Select(0, DetailInputView.EditingControl.Text.Length)
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

                '個数が変わったら
                Dim calc As New Rounding
                ' Urkei is Urkin times the new quantity, rounded to 0 decimals by gintRound売価; for
                ' example, 123.45 × 3 gives 370.35 before rounding.
                m.Urkei = calc.Round(m.Urkin * val, 0, gintRound売価)

            Case Template1.Box.CellIndex ' ケース
                Dim decBox As Decimal
                Decimal.TryParse(e.FormattedValue, decBox)

                ' An unchanged case count, or 0 cases, leaves Kosu and Urkei untouched.
                If m.Box = decBox Then Exit Sub

                If decBox = 0 Then Exit Sub

                '在庫数チェック
                If Kubn = 2 AndAlso m.Kubn = MeisaiKubn.通 AndAlso decBox * m.Irisuu > m.ZKosu Then
                    ' This case-count check against ZKosu offers no slip picker; the entry is
                    ' refused outright.
                    If IsClicked終了or中止() Then
                        Exit Sub
                    End If
                    ShowFooterMessage("在庫数以上の数量は入力できません")
                    CType(DetailInputView.EditingControl, NumericUpDownEditingControl).Select(0, DetailInputView.EditingControl.Text.Length)
                    e.Cancel = True
                    Exit Sub
                End If

                ' Cases convert to pieces through Irisuu; for example, 3 cases of 12 give Kosu 36,
                ' which is what the stock check above compared.
                m.Kosu = m.Irisuu * decBox

                Dim calc As New Rounding
                m.Urkei = calc.Round(m.Urkin * m.Kosu, 0, gintRound売価)

            Case Template1.Teika.CellIndex ' 定価
                Dim val As Decimal
                Decimal.TryParse(e.FormattedValue, val)

                If m.Teika = val Then Exit Sub

                Dim calc As New Rounding
                ' Urkin follows from the new Teika and the current Kakeritu percentage, rounded to
                ' 2 decimals; for example, Teika 1000 at 65 gives 650.00, and Urkei is then
                ' recomputed from Kosu.
                m.Urkin = calc.Round(val * (m.Kakeritu / 100), 2, gint端数処理)
                m.Urkei = calc.Round(m.Urkin * m.Kosu, 0, gintRound売価)

            Case Template1.Kakeritu.CellIndex ' 掛率
                Dim val As Decimal
                Decimal.TryParse(e.FormattedValue, val)
                If m.Kakeritu = val Then Exit Sub

                '単金が変わったら
                Dim calc As New Rounding
                ' The typed val is used because m.Kakeritu still holds the old rate during
                ' validation; Teika stays fixed and Urkin moves.
                m.Urkin = calc.Round(m.Teika * (val / 100), 2, gint端数処理)
                m.Urkei = calc.Round(m.Urkin * m.Kosu, 0, gintRound売価)

            Case Template1.Urkin.CellIndex ' 単価
                Dim val As Decimal
                Decimal.TryParse(e.FormattedValue, val)
                If m.Urkin = val Then Exit Sub

                '単金が変わったら掛率をセットする
                If m.Teika <> 0 Then
                    ' Kakeritu is derived in reverse as Urkin / Teika × 100 and clamped to
                    ' ±999.99. For example, 650 on Teika 1000 gives 65.00, and 20000 on Teika 100
                    ' gives 20000, which is stored as 999.99. The derivation is skipped when Teika
                    ' is 0 to avoid dividing by zero.
                    Dim calc As New Rounding
                    Dim 掛率 = calc.Round(val / m.Teika * 100, 2, gint端数処理)
                    If 掛率 > 999.99D Then
                        m.Kakeritu = 999.99D
                    ElseIf 掛率 < -999.99D Then
                        m.Kakeritu = -999.99D
                    Else
                        m.Kakeritu = 掛率
                    End If
                End If

                ' How Urkei is computed depends on Kubn: 通 and 運賃 multiply by Kosu, and 値引 stores
                ' the negated unit amount regardless of quantity, so Urkin 500 gives -500. Any
                ' other Kubn leaves Urkei unchanged.
                Select Case m.Kubn
                    Case MeisaiKubn.通
                        Dim calc As New Rounding
                        m.Urkei = calc.Round(val * m.Kosu, 0, gintRound売価)
                    Case 2, 3
                        '何もしない
                    Case MeisaiKubn.運賃
                        Dim calc As New Rounding
                        m.Urkei = calc.Round(val * m.Kosu, 0, gintRound売価)
                    Case MeisaiKubn.値引
                        Dim calc As New Rounding
                        m.Urkei = calc.Round(val * -1, 0, gintRound売価)
                    Case Else
                        '何もしない
                End Select

            Case Template1.Tyokuso.CellIndex ' 直送指定

            Case Template1.Hacyu.CellIndex ' 発注

            Case Template1.NokiDate.CellIndex ' 納期
                Dim val As Integer
                ' DateComplement turns the typed text into an integer, where 0 means no date and
                ' skips the check.
                val = New DateComplement(e.FormattedValue).Complement()

                ' The integer is formatted as 0000/00/00 and passed to IsDate, so digit groups
                ' that don't form a real calendar date are refused.
                If val > 0 AndAlso Not IsDate(val.ToString("0000/00/00")) Then
                    If IsClicked終了or中止() Then
                        Exit Sub
                    End If
                    ShowFooterMessage("入力の日付が正しくありません")
                    CType(DetailInputView.EditingControl, TextBox).SelectAll()
                    e.Cancel = True
                    Exit Sub
                End If

            Case Template1.TyokusoSitei.CellIndex ' 直送先指定

            Case Template1.TaxKubn.CellIndex ' 消費税区分

        End Select
        ' This reset is reached only by cases that didn't exit early, so an accepted change clears
        ' any earlier error message from the footer.
        CntFP.mcntFPstrMsg = String.Empty
        CntFP.cntsubFP_Disp(5)
    End Sub

    ''' <summary>
    ''' 予約商品の検索を行い、結果が１件ならその商品の情報を入力項目にセットする
    ''' </summary>
    Private Function Show予約商品検索(m As DetailInputViewModel, jan As Long) As Boolean
        ' While exit or cancel is clicked, the function returns True without searching, so callers
        ' skip their refusal and the row stays untouched.
        If IsClicked終了or中止() Then
            Return True
        End If
        Dim dao = New YsyoDao(gobjCommDB)
        ' SearchForZan lists slips for the code up to the form's SDate. One hit is taken directly,
        ' several hits open a picker, and no hit returns False.
        Dim result = dao.SearchForZan(jan, Me.SDate).ToList
        Dim YsyoDenp As Integer
        Dim ZanKosu As Decimal
        Dim Color As String

        Color = String.Empty
        If result.Count = 0 Then
            Return False
        ElseIf result.Count = 1 Then
            YsyoDenp = result(0).DENP
            ' Remaining quantity is the ordered quantity minus what is already filled; for
            ' example, 10 − 4 leaves 6.
            ZanKosu = result(0).KOSU - result(0).SUMIKOSU
            Color = result(0).COLOR
        Else
            Using form予約商品検索 As New Frm予約商品検索
                form予約商品検索.TxtCD.Text = jan.ToString
                ' The picker's range is shown as 0000/00/00 up to SDate, matching the search
                ' already run, and it is handed that same result list.
                form予約商品検索.TxtSDATE.Text = "0000/00/00"
                form予約商品検索.txtEDATE.Text = Me.SDate.ToString("0000/00/00")
                form予約商品検索.EndDate = Me.SDate
                form予約商品検索.DataSouse = result
                If form予約商品検索.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    YsyoDenp = form予約商品検索.SelectedDenp
                    ZanKosu = form予約商品検索.SelectedZanKosu
                    Color = form予約商品検索.SelectedColor
                Else
                    Return False
                End If
            End Using
        End If

        ' Row fields change only on success; a False return leaves YsyoDenp, ZKosu and Color as
        ' they were.
        m.YsyoDenp = YsyoDenp
        m.ZKosu = ZanKosu
        m.Color = Color
        Return True
    End Function

    ''' <summary>
    ''' JANをモデルにセットする
    ''' </summary>
    Private Function SetJanToModel(m As DetailInputViewModel, val As Long) As Boolean
        ' The product is looked up by store and code. A missing or deleted product (non-zero
        ' DELDATE) fails, and mlngLostJan records the code that was not found.
        Dim daoSyohn = New SyohnDao(gobjCommDB, gintSyohnTenpoLock)
        Dim objSyohn = daoSyohn.Find(Tenpo, val)
        If Not objSyohn.HasValue Then
            ' As elsewhere, exit or cancel returns True with the model left as it was, so no
            ' message blocks leaving the form.
            If IsClicked終了or中止() Then
                Return True
            End If
            mlngLostJan = val
            ShowFooterMessage("商品 未登録")
            Return False
        ElseIf objSyohn.Value.mintDELDATE <> 0 Then
            If IsClicked終了or中止() Then
                Return True
            End If
            mlngLostJan = val
            ShowFooterMessage("商品 未登録")
            Return False
        End If

        Dim daoBumon = New BumonDao(gobjCommDB)
        ' The product's department must also exist, or the load fails before any model field is
        ' written.
        Dim objBumon = daoBumon.Find(objSyohn.Value.mintBUMON)

        '部門が見つからなければエラー
        If Not objBumon.HasValue Then
            If IsClicked終了or中止() Then
                Return True
            End If
            ShowFooterMessage("部門 未登録")
            Return False
        End If

        ' Every model write happens inside this block, after all master checks have passed, so a
        ' failed lookup never leaves a half-filled row.
        With objSyohn.Value
            Dim intURITAX = .mintURITAX
            '表示部消費税区分＝（キーパネル消費税区分＝９の時）、部門マスタ．消費税区分
            If .mintURITAX = 9 Then
                intURITAX = objBumon.Value.mintURITAX
            End If

            '消費税区分に応じて単金を取得
            Select Case intURITAX
                Case Const_NOTAX
                    m.Urkin = .mdecUKIN
                    m.StdUkin = .mdecUKIN
                    m.Dkin = .mdecDKIN
                Case Const_UTAX
                    m.Urkin = .mdecUKINS
                    m.StdUkin = .mdecUKINS
                    m.Dkin = .mdecDKINS
                Case Const_KOUTAXUTI
                    m.Urkin = .mdecUKIN
                    m.StdUkin = .mdecUKIN
                    m.Dkin = .mdecDKIN
                Case Else
                    If IsClicked終了or中止() Then
                        Return True
                    End If
                    ShowFooterMessage("消費税区分(売上)の不正  URITAX=" & intURITAX.ToString)
                    Return False
            End Select

            m.SyohnNm = .mstrNM
            m.TaxKubn = intURITAX
            m.Teika = .mdecTEIKA

            m.Open1 = .mstrOPEN1

            Dim is掛率設定 As Boolean = False

            ' A customer price rank can override the price. A rate-table row with a non-zero price
            ' replaces Urkin by tax class, while a row with both prices 0 supplies a Kakeritu
            ' percentage from which Urkin is derived.
            If Not IsNothing(_KyakuData) AndAlso _KyakuData.BaikaKubn > 0 Then
                Dim daoSyorit = New SyrituDao(gobjCommDB)
                Dim objSyorit = daoSyorit.Find(val, _KyakuData.BaikaKubn)

                If objSyorit.HasValue Then
                    If objSyorit.Value.mdecUKIN <> 0 OrElse objSyorit.Value.mdecUKINS <> 0 Then
                        Select Case m.TaxKubn
                            Case Const_NOTAX
                                m.Urkin = objSyorit.Value.mdecUKIN
                            Case Const_UTAX
                                m.Urkin = objSyorit.Value.mdecUKINS
                            Case Const_KOUTAXUTI
                                m.Urkin = objSyorit.Value.mdecUKIN
                        End Select
                    Else
                        Dim calc As New Rounding
                        m.Kakeritu = objSyorit.Value.mdecRITU

                        '単金が変わったら
                        m.Urkin = calc.Round(m.Teika * (m.Kakeritu / 100), 2, gint端数処理)
                        is掛率設定 = True
                    End If
                End If
            End If

            '補正　商品マスタから取得した単金から掛率を計算
            If Not is掛率設定 AndAlso m.Teika <> 0 Then
                ' Without a rate from the table, Kakeritu is back-computed from Urkin and clamped
                ' to ±999.99, as in the Urkin cell; for example, 780 on Teika 1200 gives 65.00.
                Dim calc As New Rounding
                Dim dec掛率 = calc.Round(m.Urkin / m.Teika * 100, 2, gint端数処理)
                If dec掛率 > 999.99D Then
                    m.Kakeritu = 999.99D
                ElseIf dec掛率 < -999.99D Then
                    m.Kakeritu = -999.99D
                Else
                    m.Kakeritu = dec掛率
                End If
            End If

            ' Each newly loaded product starts at quantity 0, so Urkei stays 0 until Kosu or Box
            ' is entered.
            m.Kosu = 0
            m.Urkei = m.Urkin * m.Kosu ' 単金 * 個数

            m.Bumon = .mintBUMON
            m.Hinban = .mstrHINBAN

            ' Global flags choose between the product's own color and size text and a name looked
            ' up from the number in the shared tables.
            If gblnColorNameType Then
                m.Color = .mstrCOLOR
            Else
                m.Color = fncGetNM_MyTable(gdtbCOLOR, .mintCOLONO)
            End If
            If gblnSizeNameType Then
                m.SSize = .mstrSSIZE
            Else
                m.SSize = fncGetNM_MyTable(gdtbSIZE, .mintSIZENO)
            End If
            ' This ZKosu is the product's stock; the slip paths later overwrite it with the slip's
            ' remaining quantity.
            m.ZKosu = .mdecZKOSU
            m.Irisuu = .mdecIRISUU
            m.Tani = .mintTANI
            m.TaniName = fncGetNM_MyTable(gdtbTani, m.Tani)
            m.Memo = .mstrMEMO
            Me.lblMemo.Text = m.Memo
            '伝票保存用に商品マスタ読込結果をセット
            m.stSyohn = objSyohn.Value
            ' The same trailing blank row rule applies here as for the Kubn cell.
            If _InputData.IndexOf(m) = _InputData.Count - 1 Then
                _InputData.AddNew()
            End If
            Return True
        End With
    End Function

    Private Sub InputData_ListChanged(sender As Object, e As ComponentModel.ListChangedEventArgs)
        ' Every list change, including model setters fired during validation, recomputes subtotal,
        ' tax, total and gross profit from ValidData with the form's SDate.
        Dim cal = New TotalCalculator(ValidData,
                                      New TaxCalculator(gobjCommDB, gint端数処理, SDate)
                                     )
        Me.lblTURkei.Text = cal.SubtotalAmount.ToString("#,0")
        Me.lblTtax.Text = cal.ExcludingTax.ToString("#,0")
        Me.lblTotal.Text = cal.TotalAmount.ToString("#,0")
        Me.lblTarari.Text = cal.GrossProfit.ToString("#,0")

        ' Added rows get Selectable flags from the map for their Kubn; rows whose Kubn is none of
        ' the five listed keep their current flags.
        If e.ListChangedType = ComponentModel.ListChangedType.ItemAdded Then
            If e.NewIndex >= 0 Then
                ' NewIndex is used directly as a grid row index, relying on grid rows following
                ' list order.
                Dim m = TryCast(DetailInputView.Rows(e.NewIndex).DataBoundItem, DetailInputViewModel)
                If Not IsNothing(m) Then
                    Select Case m.Kubn
                        Case MeisaiKubn.None

                            For Each pair In GetCellSelectableIfUnset()
                                DetailInputView(e.NewIndex, pair.Key.CellIndex).Selectable = pair.Value
                            Next

                        Case MeisaiKubn.通

                            For Each pair In GetCellSelectableIfSyohn()
                                DetailInputView(e.NewIndex, pair.Key.CellIndex).Selectable = pair.Value
                            Next
                            DetailInputView.Rows(e.NewIndex).Cells(Template1.Teika.CellIndex).Visible = String.IsNullOrWhiteSpace(m.Open1)

                        Case MeisaiKubn.値引

                            For Each pair In GetCellSelectableIfNebiki()
                                DetailInputView(e.NewIndex, pair.Key.CellIndex).Selectable = pair.Value
                            Next

                        Case MeisaiKubn.運賃

                            For Each pair In GetCellSelectableIfUnchin()
                                DetailInputView(e.NewIndex, pair.Key.CellIndex).Selectable = pair.Value
                            Next

                        Case MeisaiKubn.メモ

                            For Each pair In GetCellSelectableIfTekiyo()
                                DetailInputView(e.NewIndex, pair.Key.CellIndex).Selectable = pair.Value
                            Next

                    End Select
                End If
            End If
        ElseIf e.ListChangedType = ComponentModel.ListChangedType.ItemChanged Then
            ' Any item change re-evaluates Teika visibility from Open1, for example after a
            ' product load.
            If e.NewIndex >= 0 Then
                Dim m = TryCast(DetailInputView.Rows(e.NewIndex).DataBoundItem, DetailInputViewModel)
                If Not IsNothing(m) Then
                    DetailInputView.Rows(e.NewIndex).Cells(Template1.Teika.CellIndex).Visible = String.IsNullOrWhiteSpace(m.Open1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The entered row's Memo is shown in lblMemo, and rows without a bound model leave the label
    ''' unchanged.
    ''' </summary>
    Private Sub DetailInputView_RowEnter(sender As Object, e As CellEventArgs) Handles DetailInputView.RowEnter
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim m = DetailInputView.Rows(e.RowIndex).DataBoundItem
        If TypeOf m Is DetailInputViewModel Then
            Dim vm = CType(m, DetailInputViewModel)
            Me.lblMemo.Text = vm.Memo
        End If
    End Sub

End Class
