''' <summary>
''' Reservation orders (区分 予約): each product line takes an outstanding reservation (YSYO), and its
''' quantity is held to what the reservation has left.
''' </summary>
Public Class ReservationTests
    ''' <summary>The masters, the reservations given as VALUES rows, and any more seed statements.</summary>
    Private Shared Sub Seed(reservations As String, ParamArray more As String())
        TestData.ResetMasters()
        ' YSYO was already emptied by ResetMasters, so an empty table list only runs the insert.
        TestDb.Reset({}, "INSERT INTO YSYO (KAISYA, DENP, CD, SDATE, EDATE, UKIN, KOSU) VALUES " & reservations)
        ' If more is empty, this call only opens and closes a connection.
        TestDb.Reset({}, more)
    End Sub

    ''' <summary>A stored order line of another slip that took kosu of reservation ysyoDenp (deleted when deldate is set).</summary>
    Private Shared Function TakenLine(seq As Integer, jan As Long, kosu As Integer, ysyoDenp As Integer, Optional deldate As Integer = 0) As String
        ' Each row goes into slip SEQ seq on a fixed date, so tests can exclude it by SEQ. A
        ' nonzero DELDATE marks the line as deleted.
        Return "INSERT INTO JYTZM (KAISYA, S_DATE, TENPO, SEQ, GYO, KUBN, MEISAIKUBN, JAN, KOSU, YSYODENP, DELDATE) VALUES " &
               $"(1, 20240501, 1, {seq}, 1, 2, 1, {jan}, {kosu}, {ysyoDenp}, {deldate})"
    End Function

    ''' <summary>Started with 区分 予約 and a new slip for customer 100.</summary>
    Private Shared Function StartReservationSlip() As frmH1401QF
        Dim frm = TestDb.StartForm()
        ModH1401WS.gblnIni実行chk = False
        ' Index 1 of the 区分 list is 予約. It is chosen before NewSlip so that the new slip opens in
        ' reservation mode.
        frm.cboKUBUN.SelectedIndex = 1
        HeaderInput.NewSlip(frm, 100)
        Return frm
    End Function

    ''' <summary>Closes the form, dropping a refused cell first (closing would check it again).</summary>
    Private Shared Sub Close(frm As frmH1401QF)
        frm.DetailInputView.CancelEdit()
        frm.Close()
    End Sub

    Private Shared Function Line(frm As frmH1401QF, row As Integer) As DetailInputViewModel
        ' This reads the bound model rather than the cell text, so assertions see the values the
        ' form worked out, such as YsyoDenp and ZKosu.
        Return DirectCast(frm.DetailInputView.Rows(row).DataBoundItem, DetailInputViewModel)
    End Function

    ''' <summary>The dialog as it stands once shown (its rows come in OnShown).</summary>
    Private Shared Function Shown(f As Form) As Frm予約商品検索
        Dim dlg = DirectCast(f, Frm予約商品検索)
        ' Focus lands on the list or the part-number box only after the dialog's OnShown work has
        ' loaded its rows. The wait gives up after 5 seconds.
        TestDb.Pump(Function() dlg.dgvYSYO.Focused OrElse dlg.txtHinban.Focused, 5)
        Return dlg
    End Function

    ''' <summary>A double-click on a row of the dialog's list.</summary>
    Private Shared Sub DoubleClickRow(grid As DataGridView, row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(1)
        ' OnCellDoubleClick is protected, so it is invoked by reflection. This raises
        ' CellDoubleClick for the current cell without needing mouse coordinates.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
    End Sub

    <Fact>
    Public Sub ReservationLineTakesTheReservationAndRefusesMoreThanIsLeft()
        ' Reservation 501 has 5 units and slip 90 has taken 2, so 3 are left. That is the ZKosu
        ' expected once the JAN is entered.
        Seed("(1, 501, 4901000000011, 20200101, 20991231, 1000, 5)", TakenLine(90, 4901000000011, 2, 501))
        Dim frm = StartReservationSlip()
        Try
            Dim tpl = frm.Template1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000011")
            Assert.Equal(501, Line(frm, 0).YsyoDenp)
            Assert.Equal(3D, Line(frm, 0).ZKosu)

            ' 4 is more than the 3 left, so it is refused and the cursor stays on the quantity
            ' cell.
            GridInput.TypeCell(frm, 0, tpl.Kosu.CellIndex, "4")
            Assert.Equal("在庫数以上の数量は入力できません", frm.CntFP.mcntFPstrMsg)
            Assert.Equal(tpl.Kosu.CellIndex, frm.DetailInputView.CurrentCellPosition.CellIndex)
            GridInput.TypeCell(frm, 0, tpl.Kosu.CellIndex, "3")
            Assert.Equal(3D, Line(frm, 0).Kosu)

            ' F12 saves the slip. Every dialog it opens is answered with Cancel.
            Using New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.Cancel)
                frm.CntFP.cntFkey_Down_Chk(12)
            End Using
            ' SEQ <> 90 leaves only the line just saved. CONCAT shows KOSU with its two decimals
            ' as 3.00.
            Assert.Equal("3.00:501", CStr(TestDb.Db().ExecuteScalar("SELECT CONCAT(KOSU, ':', YSYODENP) FROM JYTZM WHERE SEQ <> 90")))
        Finally
            Close(frm)
        End Try
    End Sub

    <Fact>
    Public Sub SeveralOpenReservationsAreChosenInTheDialogAndCancelLeavesTheLineWithout()
        ' Two open reservations for the same JAN, with 3 and 4 units, make the form open the
        ' choice dialog instead of taking one itself.
        Seed("(1, 502, 4901000000028, 20200101, 20991231, 1000, 3), (1, 503, 4901000000028, 20200101, 20991231, 1000, 4)")
        Dim frm = StartReservationSlip()
        Try
            Dim tpl = frm.Template1
            Dim rows = 0, canSearch = True
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            Using New DialogAnswerer(Sub(f)
                                         Dim dlg = Shown(f)
                                         rows = dlg.dgvYSYO.RowCount
                                         ' This reads whether the F11 search key is enabled in the
                                         ' dialog opened from the JAN cell; it is expected to be
                                         ' off.
                                         canSearch = dlg.CntFP.mcntFPintF_FUNC(11)
                                         ' Row 1 is reservation 503, so the line takes it with 4
                                         ' units left.
                                         DoubleClickRow(dlg.dgvYSYO, 1)
                                     End Sub)
                GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000028")
            End Using
            Assert.Equal(2, rows)
            Assert.False(canSearch)
            Assert.Equal(503, Line(frm, 0).YsyoDenp)
            Assert.Equal(4D, Line(frm, 0).ZKosu)

            GridInput.TypeCell(frm, 1, tpl.Kubn.CellIndex, "1")
            ' F1 in the dialog cancels it. The line keeps no reservation and the cursor returns to
            ' the JAN cell of row 1.
            Using New DialogAnswerer(Sub(f) Shown(f).CntFP.cntFkey_Down_Chk(1))
                GridInput.TypeCell(frm, 1, tpl.Jan.CellIndex, "4901000000028")
            End Using
            Assert.Equal("予約管理番号の入力がありません", frm.CntFP.mcntFPstrMsg)
            Assert.Equal(New GrapeCity.Win.MultiRow.CellPosition(1, tpl.Jan.CellIndex), frm.DetailInputView.CurrentCellPosition)
        Finally
            Close(frm)
        End Try
    End Sub

    <Fact>
    Public Sub OnlyReservationsRunningOnTheSlipDateWithQuantityLeftAreOffered()
        ' 011: 601 fully taken, 602 ended, 603 not started; 035: 604, whose deleted line gives nothing back
        Seed("(1, 601, 4901000000011, 20200101, 20991231, 1000, 2), (1, 602, 4901000000011, 20200101, 20201231, 1000, 9), " &
             "(1, 603, 4901000000011, 20990101, 20991231, 1000, 9), (1, 604, 4901000000035, 20200101, 20991231, 3000, 4)",
             TakenLine(91, 4901000000011, 2, 601), TakenLine(92, 4901000000035, 4, 604, 20240502))
        Dim frm = StartReservationSlip()
        Try
            Dim tpl = frm.Template1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000011")
            Assert.Equal("予約管理番号の入力がありません", frm.CntFP.mcntFPstrMsg)
            ' A YsyoDenp of 0 means the line took no reservation.
            Assert.Equal(0, Line(frm, 0).YsyoDenp)

            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000035")
            Assert.Equal(604, Line(frm, 0).YsyoDenp)
            Assert.Equal(4D, Line(frm, 0).ZKosu)
        Finally
            Close(frm)
        End Try
    End Sub

    <Fact>
    Public Sub ProductRefusedForWantOfAReservationLeavesTheLineWithoutCodeSoTheOldCodeLoadsAgain()
        Seed("(1, 501, 4901000000011, 20200101, 20991231, 1000, 5)")
        Dim frm = StartReservationSlip()
        Try
            Dim tpl = frm.Template1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000011")
            ' Product 028 has no reservation and is refused. Entering 011 again afterwards must
            ' reload it, which shows that the refusal cleared the stored code.
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000028")
            Assert.Equal("予約管理番号の入力がありません", frm.CntFP.mcntFPstrMsg)
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000011")
            Assert.Equal("Tシャツ 白", Line(frm, 0).SyohnNm)
            Assert.Equal(5D, Line(frm, 0).ZKosu)

            ' the part number of a product with no reservation, then the old JAN
            GridInput.TypeCell(frm, 0, tpl.Hinban.CellIndex, "PK-200")
            Assert.Equal("予約管理番号の入力がありません", frm.CntFP.mcntFPstrMsg)
            frm.DetailInputView.CancelEdit()
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000011")
            Assert.Equal("Tシャツ 白", Line(frm, 0).SyohnNm)
            Assert.Equal(501, Line(frm, 0).YsyoDenp)
        Finally
            Close(frm)
        End Try
    End Sub

    <Fact>
    Public Sub TypedReservationNumberTakesItsProductAndCasesAboveTheRemainderAreRefused()
        ' Reservation 701 has 15 units and 3 are taken, so 12 are left.
        Seed("(1, 701, 4901000000011, 20200101, 20991231, 1000, 15)", TakenLine(93, 4901000000011, 3, 701))
        Dim frm = StartReservationSlip()
        Try
            Dim tpl = frm.Template1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            ' With 区分 予約 the Bumon cell takes a reservation number. 799 does not exist in YSYO.
            GridInput.TypeCell(frm, 0, tpl.Bumon.CellIndex, "799")
            Assert.Equal("予約管理番号 未登録", frm.CntFP.mcntFPstrMsg)

            GridInput.TypeCell(frm, 0, tpl.Bumon.CellIndex, "701")
            Assert.Equal(4901000000011, Line(frm, 0).Jan)
            Assert.Equal(12D, Line(frm, 0).ZKosu)

            ' Product 011 has 10 units per case, so 2 cases are 20 units, more than the 12 left.
            ' The quantity stays 0. One case gives 10, which is allowed.
            GridInput.TypeCell(frm, 0, tpl.Box.CellIndex, "2")
            Assert.Equal("在庫数以上の数量は入力できません", frm.CntFP.mcntFPstrMsg)
            Assert.Equal(0D, Line(frm, 0).Kosu)
            GridInput.TypeCell(frm, 0, tpl.Box.CellIndex, "1")
            Assert.Equal(10D, Line(frm, 0).Kosu)
        Finally
            Close(frm)
        End Try
    End Sub

    <Fact>
    Public Sub LoadedSlipCountsItsOwnLineBackIntoTheRemainder()
        ' Reservation 801 has 5 units. Slip 94 takes 1 and the loaded slip 95 takes 3. Slip 95's
        ' own 3 units count back, so its line shows 5 − 1 = 4 left.
        Seed("(1, 801, 4901000000011, 20200101, 20991231, 1000, 5)", TakenLine(94, 4901000000011, 1, 801),
             "INSERT INTO JYTZM (KAISYA, S_DATE, TENPO, SEQ, GYO, KUBN, MEISAIKUBN, KYAKU, CCD, DDATE, DENP, TANTO, JYTANTO, NH_KYAKU," &
             " JAN, KOSU, BUMON, URKIN, URKEN, YSYODENP) VALUES (1, 20240501, 1, 95, 1, 2, 1, 100, 100, 20240501, 95, 1, 1, 100," &
             " 4901000000011, 3, 10, 1000, 3000, 801)",
             "INSERT INTO JUTZT (KAISYA, S_DATE, TENPO, SEQ, GYO, SNM) VALUES (1, 20240501, 1, 95, 1, 'Tシャツ 白')")
        Dim frm = TestDb.StartForm()
        Try
            ModH1401WS.gintIni伝票変更Pass = 0
            frm.CntFP.cntFkey_Down_Chk(7)
            HeaderInput.Enter(frm.txtDenp, "95")
            HeaderInput.PressKey(frm.txtDenp, Keys.Enter)
            ' Kubn comes from the stored KUBN 2, not from the 区分 list.
            Assert.Equal(2, frm.Kubn)
            Assert.Equal(801, Line(frm, 0).YsyoDenp)
            Assert.Equal(4D, Line(frm, 0).ZKosu)
        Finally
            Close(frm)
        End Try
    End Sub

    <Fact>
    Public Sub HomeOnTheCodeSearchesByPartNumberAndDatesAndEnterTakesTheRow()
        ' Both 902 and 903 are for PK-200, but 903 only starts on 20990101, and 901 has a
        ' different part number. A search for PK therefore finds only 902.
        Seed("(1, 901, 4901000000011, 20200101, 20991231, 1000, 2), (1, 902, 4901000000035, 20200101, 20991231, 3000, 6), " &
             "(1, 903, 4901000000035, 20990101, 20991231, 3000, 6)")
        Dim frm = StartReservationSlip()
        Try
            Dim tpl = frm.Template1
            Dim found = 0, cleared = -1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            frm.DetailInputView.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(0, tpl.Jan.CellIndex)
            ' Home is sent to the editing control, so the JAN cell must already be in edit mode.
            frm.DetailInputView.BeginEdit(True)
            Using New DialogAnswerer(Sub(f)
                                         Dim dlg = Shown(f)
                                         dlg.CntFP.cntFkey_Down_Chk(11)
                                         ' F3 empties the list. This is read as 0 rows before the
                                         ' search by part number.
                                         dlg.CntFP.cntFkey_Down_Chk(3)
                                         cleared = dlg.dgvYSYO.RowCount
                                         dlg.TxtCD.Text = ""
                                         dlg.txtHinban.Text = "PK"
                                         dlg.CntFP.cntFkey_Down_Chk(11)
                                         found = dlg.dgvYSYO.RowCount
                                         ' Enter on the list takes the current row, which is the
                                         ' only one found: 902, with 6 units left.
                                         HeaderInput.PressKey(dlg.dgvYSYO, Keys.Enter)
                                     End Sub)
                HeaderInput.PressKey(frm.DetailInputView.EditingControl, Keys.Home)
            End Using
            Assert.Equal(0, cleared)
            Assert.Equal(1, found)
            Assert.Equal(4901000000035, Line(frm, 0).Jan)
            Assert.Equal(902, Line(frm, 0).YsyoDenp)
            Assert.Equal(6D, Line(frm, 0).ZKosu)
        Finally
            Close(frm)
        End Try
    End Sub
End Class
