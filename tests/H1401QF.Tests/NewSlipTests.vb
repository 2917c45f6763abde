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
            GridInput.TypeCell(frm, 2, tpl.Kubn.CellIndex, "4")
            GridInput.TypeCell(frm, 2, tpl.Urkin.CellIndex, "500")
            Assert.Equal("5,500", frm.lblTURkei.Text)
            Assert.Equal("550", frm.lblTtax.Text)
            Assert.Equal("6,050", frm.lblTotal.Text)
            Assert.Equal("1,900", frm.lblTarari.Text)

            Using New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.Cancel)
                frm.CntFP.cntFkey_Down_Chk(12)
            End Using

            Dim rows = Lines("SELECT GYO, MEISAIKUBN, JAN, KOSU, URKEN, URKES, KEI, ZEI, KYAKU FROM JYTZM ORDER BY GYO")
            Assert.Equal(3, rows.Rows.Count)
            Assert.Equal(3000D, CDec(rows.Rows(0)("URKEN")))
            Assert.Equal(-500D, CDec(rows.Rows(2)("URKEN")))
            Assert.Equal(5500D, rows.AsEnumerable().Sum(Function(r) r.Field(Of Decimal)("URKEN")))
            Assert.Equal(550D, CDec(rows.Rows(0)("ZEI")))
            Assert.StartsWith("伝票番号 :", frm.CntFP.mcntFPstrMsg)
            Assert.Equal(0, frm.DetailInputView.RowCount)
        Finally
            frm.Close()
        End Try
    End Sub
End Class
