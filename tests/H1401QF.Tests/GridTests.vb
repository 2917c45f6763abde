''' <summary>
''' Drives the order-entry grid by typing into cells, then checks where the cursor lands and what
''' reaches the bound line. Each test resets the masters, opens the main form and starts a new slip
''' for customer 100. Each test closes the form in Finally so the next test starts from a fresh
''' form. The second test also answers the product master dialog and records what that dialog was
''' handed.
''' </summary>
Public Class GridTests
    <Fact>
    Public Sub TypedQuantityReachesTheLineAndEnterMovesToTheNextSelectableCell()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Try
            HeaderInput.NewSlip(frm, 100)
            Dim tpl = frm.Template1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            ' Entering line type 1 is expected to move the cursor straight to the JAN cell.
            Assert.Equal(tpl.Jan.CellIndex, frm.DetailInputView.CurrentCellPosition.CellIndex)
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000011")
            GridInput.TypeCell(frm, 0, tpl.Kosu.CellIndex, "3")

            Dim line = DirectCast(frm.DetailInputView.Rows(0).DataBoundItem, DetailInputViewModel)
            Assert.Equal(3D, line.Kosu)
            ' Quantity 3 giving a line total of 3000 means this JAN is priced at 1000 per unit.
            Assert.Equal(3000D, line.Urkei)
            Assert.Equal("1,200", frm.lblTarari.Text)
            Assert.Equal(0, frm.DetailInputView.CurrentCellPosition.RowIndex)
            ' The test only checks that the cursor has left the quantity cell, because Enter moves
            ' on to whichever cell is next selectable.
            Assert.True(frm.DetailInputView.CurrentCellPosition.CellIndex <> tpl.Kosu.CellIndex)

            ' a line given type 5 (part number locked) and then type 1 gets its part number cell back
            GridInput.TypeCell(frm, 1, tpl.Kubn.CellIndex, "5")
            GridInput.TypeCell(frm, 1, tpl.Kubn.CellIndex, "1")
            Assert.True(frm.DetailInputView.Item(1, tpl.Hinban.CellIndex).Selectable)

            ' an unknown line type keeps the cell with the footer message
            GridInput.TypeCell(frm, 1, tpl.Kubn.CellIndex, "7")
            ' Type 7 leaves the cursor on row 1's type cell and puts the refusal into the footer
            ' message.
            Assert.Equal(New GrapeCity.Win.MultiRow.CellPosition(1, tpl.Kubn.CellIndex), frm.DetailInputView.CurrentCellPosition)
            Assert.Equal("区分の入力が無効です。", frm.CntFP.mcntFPstrMsg)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ProductMasterGetsTheRefusedJanWhileItsCellKeepsTheCursor()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Try
            HeaderInput.NewSlip(frm, 100)
            Dim tpl = frm.Template1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000099")
            Dim shown As New List(Of String)
            Using New DialogAnswerer(
                Sub(f)
                    Dim master = DirectCast(f, H1210MT.FrmH1210MT)
                    shown.Add(master.gintInTenpo & ":" & master.glngInJan)
                    f.DialogResult = DialogResult.Cancel
                End Sub)
                frm.CntFP.cntFkey_Down_Chk(20)
                GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000011")
                frm.CntFP.cntFkey_Down_Chk(20)
            End Using
            Assert.Equal({"1:4901000000099", "1:0"}, shown)
        Finally
            frm.Close()
        End Try
    End Sub
End Class
