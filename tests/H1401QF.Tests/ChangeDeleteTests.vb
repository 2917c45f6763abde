''' <summary>
''' Drives the order-entry form through its function keys to reopen, change, delete and look up
''' slips, then checks both the form and the JYTZM rows left behind. Each test resets the masters
''' and seeds slips straight into JYTZM and JUTZT with SeedSlip. Each seeded slip is one product
''' line, and several can share one slip number. Any dialog the form raises is answered by a
''' DialogAnswerer, which can also record the message shown. F7 reopens a slip for change, F8 opens
''' one read-only, F11 searches, and F12 stores or deletes.
''' </summary>
Public Class ChangeDeleteTests
    ''' <summary>A stored slip by SQL: one product line of 3 × 1,000 for customer 100, dated 2024/05/01.</summary>
    Private Shared Sub SeedSlip(tenpo As Integer, seq As Integer, denp As Long, Optional kubn As Integer = 1)
        ' The seeded line is 3 pieces at UKIN 1,000, so URKEN is 3,000, the total the tests later
        ' read from lblTURkei. The JUTZT row has the same key and GYO 1, so the line gets a
        ' product name. The URDENP and HACYUKAKU columns are left out here so that tests can set
        ' them afterwards.
        TestDb.Reset({},
            "INSERT INTO JYTZM (KAISYA, S_DATE, TENPO, SEQ, GYO, KUBN, MEISAIKUBN, KYAKU, CCD, DDATE, DENP, TANTO, JYTANTO, NH_KYAKU," &
            " JAN, KOSU, TAXKUBN, BUMON, DKIN, DKINS, UKIN, UKINS, URKIN, URKINS, URKEN, URKES) VALUES" &
            $" (1, 20240501, {tenpo}, {seq}, 1, {kubn}, 1, 100, 100, 20240501, {denp}, 1, 1, 100," &
            " 4901000000011, 3, 0, 10, 600, 660, 1000, 1100, 1000, 1100, 3000, 3300)",
            $"INSERT INTO JUTZT (KAISYA, S_DATE, TENPO, SEQ, GYO, SNM) VALUES (1, 20240501, {tenpo}, {seq}, 1, 'Tシャツ 白')")
    End Sub

    ''' <summary>
    ''' The connection is closed in Finally, so it is not left open even when the query throws.
    ''' </summary>
    Private Shared Function Scalar(sql As String) As Object
        Dim db = TestDb.Db()
        Try
            Return db.ExecuteScalar(sql)
        Finally
            db.mcnnMate.Close()
        End Try
    End Function

    ''' <summary>The slip number typed into the slip number box and Enter pressed.</summary>
    Private Shared Sub EnterDenp(frm As frmH1401QF, denp As Long)
        HeaderInput.Enter(frm.txtDenp, denp.ToString)
        HeaderInput.PressKey(frm.txtDenp, Keys.Enter)
    End Sub

    ''' <summary>Chooses a row of the slip lookup dialog as a double-click does.</summary>
    Private Shared Function ChooseRow(f As Form, row As Integer) As Integer
        ' Single throws unless the dialog holds exactly one grid.
        Dim grid = f.Controls.OfType(Of DataGridView)().Single()
        grid.CurrentCell = grid.Rows(row).Cells(0)
        ' ChooseCurrent is non-public and declared on the dialog's base type, so it is reached by
        ' reflection. The row count is returned so that callers can check how many slips were
        ' listed.
        GetType(FrmDENP_GET.mFrmDENP_GET).BaseType.GetMethod("ChooseCurrent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
        Return grid.Rows.Count
    End Function

    <Fact>
    Public Sub StoredSlipIsLoadedWithF7AndItsChangedQuantityStored()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Try
            ModH1401WS.gblnIni実行chk = False
            HeaderInput.NewSlip(frm, 100)
            Dim denp = frm.Denp
            Dim tpl = frm.Template1
            GridInput.TypeCell(frm, 0, tpl.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 0, tpl.Jan.CellIndex, "4901000000011")
            GridInput.TypeCell(frm, 0, tpl.Kosu.CellIndex, "3")
            ' F12 stores the new slip, and whatever dialog follows is cancelled. The slip can
            ' still be reopened by its number below.
            Using New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.Cancel)
                frm.CntFP.cntFkey_Down_Chk(12)
            End Using

            frm.CntFP.cntFkey_Down_Chk(7)
            EnterDenp(frm, denp)
            ' A slip with one stored line shows two grid rows.
            Assert.Equal(2, frm.DetailInputView.RowCount)
            Assert.Equal("3,000", frm.lblTURkei.Text)
            Assert.Equal("佐藤商事", frm.lbl顧客NM.Text)
            ' Once a slip is loaded, customer, slip number and kubn are locked, so its key cannot
            ' change during the edit.
            Assert.False(frm.txt顧客.Enabled OrElse frm.txtDenp.Enabled OrElse frm.cboKUBUN.Enabled)

            GridInput.TypeCell(frm, 0, tpl.Kosu.CellIndex, "5")
            Using New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.Cancel)
                frm.CntFP.cntFkey_Down_Chk(12)
            End Using
            ' Quantity 3 is changed to 5 at 1,000, so there should be exactly one live line with
            ' KOSU 5.00 and URKEN 5000.00. This shows the change replaced the line instead of
            ' adding a second one.
            Assert.Equal("1:5.00:5000.00", Scalar("SELECT CONCAT(COUNT(*), ':', SUM(KOSU), ':', SUM(URKEN)) FROM JYTZM WHERE DELDATE = 0"))
            Assert.Equal($"伝票番号 :   {denp} を変更しました。", frm.CntFP.mcntFPstrMsg)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SlipLoadedWithF8IsReadOnlyAndF12DeletesIt()
        TestData.ResetMasters()
        SeedSlip(1, 41, 41)
        Dim frm = TestDb.StartForm()
        Try
            ModH1401WS.gblnIni実行chk = False
            frm.CntFP.cntFkey_Down_Chk(8)
            EnterDenp(frm, 41)
            Assert.Equal(2, frm.DetailInputView.RowCount)
            Assert.True(frm.DetailInputView.ReadOnly)

            frm.CntFP.cntFkey_Down_Chk(12)
            ' F12 on a slip opened with F8 marks the line with a nonzero DELDATE instead of
            ' removing the row, and then it empties the grid.
            Assert.NotEqual(0, CInt(Scalar("SELECT DELDATE FROM JYTZM")))
            Assert.Equal(0, frm.DetailInputView.RowCount)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TwoSlipsOfOneNumberAreChosenInTheLookupDialog()
        TestData.ResetMasters()
        ' Both slips carry slip number 50, one in store 1 (seq 51) and one in store 2 (seq 52).
        ' Entering 50 must therefore open the lookup dialog, and choosing row 1 loads the store-2
        ' slip.
        SeedSlip(1, 51, 50)
        SeedSlip(2, 52, 50)
        Dim frm = TestDb.StartForm()
        Try
            frm.CntFP.cntFkey_Down_Chk(7)
            Dim listed = 0
            Using New DialogAnswerer(Sub(f) listed = ChooseRow(f, 1))
                EnterDenp(frm, 50)
            End Using
            Assert.Equal(2, listed)
            Assert.Equal(2, frm.Tenpo)
            Assert.Equal(52, frm.SeqNo)
            Assert.Equal(2, frm.DetailInputView.RowCount)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub F11FindsASlipByStoreAndKubn()
        TestData.ResetMasters()
        SeedSlip(1, 61, 61)
        SeedSlip(2, 62, 62)
        ' Slip 63 is also in store 2 but has KUBN 2. F11 lists only slip 62, so the search filters
        ' on kubn as well as store.
        SeedSlip(2, 63, 63, kubn:=2)
        Dim frm = TestDb.StartForm()
        Try
            frm.CntFP.cntFkey_Down_Chk(7)
            HeaderInput.Enter(frm.txtTenpo, "2")
            Dim listed = 0
            Using New DialogAnswerer(Sub(f) listed = ChooseRow(f, 0))
                frm.CntFP.cntFkey_Down_Chk(11)
            End Using
            Assert.Equal(1, listed)
            Assert.Equal(62L, frm.Denp)
            Assert.Equal("3,000", frm.lblTURkei.Text)
        Finally
            frm.Close()
        End Try
    End Sub

    <Theory>
    <InlineData("DELDATE = 20240502", "この受注伝票の明細行はありません。")>
    <InlineData("URDENP = 7", "この受注伝票には既に売上済のデータがあります。")>
    Public Sub SlipWithoutLinesOrAlreadySoldIsRefused(change As String, message As String)
        TestData.ResetMasters()
        SeedSlip(1, 71, 71)
        ' The update has no WHERE, so it hits the single seeded line.
        TestDb.Reset({}, "UPDATE JYTZM SET " & change)
        Dim frm = TestDb.StartForm()
        Try
            frm.CntFP.cntFkey_Down_Chk(7)
            Using answerer = New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.OK)
                EnterDenp(frm, 71)
                Assert.StartsWith(message, answerer.Messages.Single())
            End Using
            Assert.Equal(0, frm.DetailInputView.RowCount)
            ' After a refusal the slip number box stays enabled, so another number can be typed.
            Assert.True(frm.txtDenp.Enabled)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SlipWithAFixedOrderIsLoadedOnlyWhenTheUserGoesOn()
        TestData.ResetMasters()
        SeedSlip(1, 81, 81)
        TestDb.Reset({}, "UPDATE JYTZM SET HACYUKAKU = 1")
        Dim frm = TestDb.StartForm()
        Try
            frm.CntFP.cntFkey_Down_Chk(7)
            ' Cancel on the fixed-order warning leaves the slip unloaded. Entering the same number
            ' again and answering OK loads it.
            Using answerer = New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.Cancel)
                EnterDenp(frm, 81)
                Assert.StartsWith("この受注伝票には既に発注確定済のデータがあります。", answerer.Messages.Single())
            End Using
            Assert.Equal(0, frm.DetailInputView.RowCount)

            Using New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.OK)
                EnterDenp(frm, 81)
            End Using
            Assert.Equal(2, frm.DetailInputView.RowCount)
        Finally
            frm.Close()
        End Try
    End Sub
End Class
