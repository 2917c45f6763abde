''' <summary>
''' Enters whole slips through the main form's header and grid, saves them, and checks both the
''' footer totals and the JYTZM rows stored. Each test resets the masters, sometimes adding price
''' rows or changing a product, opens the form and closes it in Finally. Lines reads any query into
''' a DataTable. Saving goes through the function-key handler inside a DialogAnswerer, whose answers
''' decide whether a confirmation or printing follows. After a save the grid is emptied and the
''' footer shows the slip number.
''' </summary>
Public Class NewSlipTests
    Private Shared Function Lines(sql As String) As DataTable
        Dim dt As New DataTable
        TestDb.Db().FillTable(dt, sql)
        Return dt
    End Function

    <Fact>
    Public Sub NewSlipWithTwoProductsAndADiscountIsStoredAsShown()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Try
            ModH1401WS.gblnIni実行chk = False
            HeaderInput.NewSlip(frm, 100)
            Dim tpl = frm.Template1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000011")
            GridInput.TypeCell(frm, 0, tpl.Kosu.CellIndex, "3")
            GridInput.TypeCell(frm, 1, tpl.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 1, tpl.Jan.CellIndex, "4901000000035")
            GridInput.TypeCell(frm, 1, tpl.Kosu.CellIndex, "1")
            ' Type 4 takes an amount in the price cell and type 9 takes text in the name cell;
            ' neither type needs a JAN.
            GridInput.TypeCell(frm, 2, tpl.Kubn.CellIndex, "4")
            GridInput.TypeCell(frm, 2, tpl.Urkin.CellIndex, "500")
            GridInput.TypeCell(frm, 3, tpl.Kubn.CellIndex, "9")
            GridInput.TypeCell(frm, 3, tpl.SyohnNm.CellIndex, "gift wrap")
            ' 3 × 1000 for the first product plus 3000 for the second, less the 500 discount,
            ' gives 5,500. Tax of 550 makes the total 6,050.
            Assert.Equal("5,500", frm.lblTURkei.Text)
            Assert.Equal("550", frm.lblTtax.Text)
            Assert.Equal("6,050", frm.lblTotal.Text)
            Assert.Equal("1,900", frm.lblTarari.Text)

            Using New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.Cancel)
                frm.CntFP.cntFkey_Down_Chk(12)
            End Using

            Dim rows = Lines("SELECT GYO, MEISAIKUBN, JAN, KOSU, URKEN, URKES, KEI, ZEI, KYAKU, MEMO1 FROM JYTZM ORDER BY GYO")
            Assert.Equal(4, rows.Rows.Count)
            Assert.Equal("gift wrap", rows.Rows(3)("MEMO1"))
            Assert.Equal(3000D, CDec(rows.Rows(0)("URKEN")))
            ' The discount is stored as a negative amount although it was typed as 500.
            Assert.Equal(-500D, CDec(rows.Rows(2)("URKEN")))
            Assert.Equal(5500D, rows.AsEnumerable().Sum(Function(r) r.Field(Of Decimal)("URKEN")))
            ' The whole slip tax of 550 is expected on the first line.
            Assert.Equal(550D, CDec(rows.Rows(0)("ZEI")))
            Assert.StartsWith("伝票番号 :", frm.CntFP.mcntFPstrMsg)
            ' A successful save empties the grid.
            Assert.Equal(0, frm.DetailInputView.RowCount)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SlipWithOnlyAFreightLineAndAMemoIsStoredWithTheFooterTotals()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Try
            HeaderInput.NewSlip(frm, 100)
            Dim tpl = frm.Template1
            ' Type 9 holds a memo. Type 5 takes a quantity and an amount and is stored with BUMON
            ' 91.
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "9")
            GridInput.TypeCell(frm, 0, tpl.SyohnNm.CellIndex, "DELIVER BY NOON")
            GridInput.TypeCell(frm, 1, tpl.Kubn.CellIndex, "5")
            GridInput.TypeCell(frm, 1, tpl.Kosu.CellIndex, "1")
            GridInput.TypeCell(frm, 1, tpl.Urkin.CellIndex, "800")
            Assert.Equal({"800", "80", "880"}, {frm.lblTURkei.Text, frm.lblTtax.Text, frm.lblTotal.Text})

            Dim copiesAsked = False
            Using answers As New DialogAnswerer(
                Sub(f)
                    ' The first dialog, the confirmation, is answered Yes. Once the copies dialog
                    ' appears, it and every later dialog get Cancel, so the slip is stored but not
                    ' printed.
                    copiesAsked = copiesAsked OrElse TypeOf f Is Frm印刷枚数指定
                    f.DialogResult = If(copiesAsked, DialogResult.Cancel, DialogResult.Yes)
                End Sub)
                TestDb.WithinSeconds(20, Sub() frm.CntFP.cntFkey_Down_Chk(12))
                Assert.Contains("新規登録処理を実行", Assert.Single(answers.Messages))
            End Using
            Assert.True(copiesAsked)

            Dim rows = Lines("SELECT MEISAIKUBN, BUMON, URKEN, KEI, ZEI, MEMO1 FROM JYTZM ORDER BY GYO")
            Assert.Equal(2, rows.Rows.Count)
            Assert.Equal("DELIVER BY NOON", rows.Rows(0)("MEMO1"))
            ' 800 net with 80 of tax matches the footer totals checked before saving.
            Assert.Equal({91D, 800D, 800D, 80D}, {CDec(rows.Rows(1)("BUMON")), CDec(rows.Rows(1)("URKEN")), CDec(rows.Rows(1)("KEI")), CDec(rows.Rows(1)("ZEI"))})
            Assert.Matches("伝票番号 : +\d+ を新規登録しました。", frm.CntFP.mcntFPstrMsg)
            Assert.Equal(0, frm.DetailInputView.RowCount)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PriceTableOverridesTheMasterAndAmountsRoundByTheSetMode()
        TestData.ResetMasters()
        ' Product ...011 gets a UKIN of 900, and product ...035 a RITU of 80 with zero prices.
        TestDb.Reset({}, "INSERT INTO SYRITU (KAISYA, JAN, BAIKAKUBN, UKIN, UKINS, RITU) VALUES (1, 4901000000011, 1, 900, 990, 0), (1, 4901000000035, 1, 0, 0, 80)")
        Dim frm = TestDb.StartForm()
        Try
            HeaderInput.NewSlip(frm, 100)
            Dim tpl = frm.Template1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000011")
            GridInput.TypeCell(frm, 1, tpl.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 1, tpl.Jan.CellIndex, "4901000000035")
            Dim fixedPrice = DirectCast(frm.DetailInputView.Rows(0).DataBoundItem, DetailInputViewModel)
            Dim byRate = DirectCast(frm.DetailInputView.Rows(1).DataBoundItem, DetailInputViewModel)
            ' The price-table row replaces the master price of 1000 for this product.
            Assert.Equal(900D, fixedPrice.Urkin)
            Assert.Equal(80D, byRate.Kakeritu)
            ' The rate row sets Kakeritu to 80 and yields a price of 2800.
            Assert.Equal(2800D, byRate.Urkin)

            GridInput.TypeCell(frm, 0, tpl.Kosu.CellIndex, "3")
            ' With quantity 3, 3 × 99.5 = 298.5 gives 298 in mode 1. In mode 2, 3 × 99.4 = 298.2
            ' gives 299. In mode 0, 298.5 gives 299.
            ModH1401WS.gintRound売価 = 1
            GridInput.TypeCell(frm, 0, tpl.Urkin.CellIndex, "99.5")
            Assert.Equal(298D, fixedPrice.Urkei)
            ModH1401WS.gintRound売価 = 2
            GridInput.TypeCell(frm, 0, tpl.Urkin.CellIndex, "99.4")
            Assert.Equal(299D, fixedPrice.Urkei)
            ModH1401WS.gintRound売価 = 0
            GridInput.TypeCell(frm, 0, tpl.Urkin.CellIndex, "99.5")
            Assert.Equal(299D, fixedPrice.Urkei)
        Finally
            ' The rounding mode is a global, so it is reset here for later tests.
            ModH1401WS.gintRound売価 = 0
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UnknownCodesAndBlankFieldsAreRefused()
        TestData.ResetMasters()
        ' A DELDATE on product ...028 makes the grid refuse it like a JAN with no master row.
        TestDb.Reset({}, "UPDATE SYOHN SET DELDATE = 20240101 WHERE CD = 4901000000028")
        Dim frm = TestDb.StartForm()
        Try
            Using answers As New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.OK)
                HeaderInput.Enter(frm.txt顧客, "999")
                Assert.Equal("未登録", frm.lbl顧客NM.Text)
                ' Enter on the slip box after an unknown customer raises the first message. Pump
                ' keeps processing until that message arrives, bounded by its second argument.
                HeaderInput.PressKey(frm.txtDenp, Keys.Enter)
                TestDb.Pump(Function() answers.Messages.Count > 0, 3)
                Assert.Equal({"依頼主の入力がありません"}, answers.Messages)
                ' Starting a slip for the unknown customer is refused with a message, leaving the
                ' customer box enabled for another try.
                HeaderInput.NewSlip(frm, 999)
                TestDb.Pump(Function() answers.Messages.Count > 1, 3)
                Assert.Equal("顧客の登録がありません", answers.Messages(1))
                Assert.True(frm.txt顧客.Enabled)
            End Using

            HeaderInput.NewSlip(frm, 100)
            Dim tpl = frm.Template1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000099")
            Assert.Equal("商品 未登録", frm.CntFP.mcntFPstrMsg)
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000028")
            Assert.Equal("商品 未登録", frm.CntFP.mcntFPstrMsg)
            ' A refused JAN keeps the cursor on the JAN cell.
            Assert.Equal(tpl.Jan.CellIndex, frm.DetailInputView.CurrentCellPosition.CellIndex)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TaxIncludedLinesShareTheSlipTaxToTheYen()
        TestData.ResetMasters()
        TestDb.Reset({}, "UPDATE SYOHN SET URITAX = 1 WHERE CD = 4901000000035")
        Dim frm = TestDb.StartForm()
        Try
            ModH1401WS.gblnIni実行chk = False
            HeaderInput.NewSlip(frm, 100)
            Dim tpl = frm.Template1
            For Each price In {"105", "105", "110"}
                ' Each pass fills the last row, which is the empty one the grid keeps at its end.
                Dim row = frm.DetailInputView.RowCount - 1
                GridInput.TypeCell(frm, row, tpl.Kubn.CellIndex, "1")
                GridInput.TypeCell(frm, row, tpl.Jan.CellIndex, "4901000000035")
                GridInput.TypeCell(frm, row, tpl.Kosu.CellIndex, "1")
                GridInput.TypeCell(frm, row, tpl.Urkin.CellIndex, price)
            Next
            ' 320 tax included holds 29 yen of tax; nothing is added on top
            Assert.Equal("320", frm.lblTotal.Text)
            Using New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.Cancel)
                frm.CntFP.cntFkey_Down_Chk(12)
            End Using

            Dim rows = Lines("SELECT URKEN, URKES FROM JYTZM ORDER BY GYO").AsEnumerable()
            ' The net amounts add up to 291, so the slip tax of 29 is shared out among the lines.
            ' The two lines at 105 get 95 each, and the 110 line takes 101 so that net plus tax
            ' equals 320.
            Assert.Equal({95D, 95D, 101D}, rows.Select(Function(r) r.Field(Of Decimal)("URKEN")))
            Assert.Equal({105D, 105D, 110D}, rows.Select(Function(r) r.Field(Of Decimal)("URKES")))
        Finally
            frm.Close()
        End Try
    End Sub
End Class
