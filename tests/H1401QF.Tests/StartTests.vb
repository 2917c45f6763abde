''' <summary>
''' Starts the main form against two stores and one staff member. It checks that the form opens in
''' new mode, lists both stores, shows the staff name in CntHP.mcntHP_NAME(9) and enables the key
''' panel.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartOpensNewModeWithMastersFromTheDatabase()
        TestDb.Reset({"TENPO", "TANTO"},
                     "INSERT INTO TENPO (KAISYA, CD, NM) VALUES (1, 1, '本店'), (1, 2, '駅前店')",
                     "INSERT INTO TANTO (KAISYA, CD, NM, PASSWORD, LEVEL) VALUES (1, 1, '山田 太郎', 0, 9)")
        Dim frm = TestDb.StartForm()
        Try
            Assert.Equal(ModH1401WS.処理Mode.新規, ModH1401WS.genmMode)
            Assert.Equal(2, DirectCast(frm.cboTenpo.DataSource, DataTable).Rows.Count)
            Assert.Equal("山田 太郎", frm.CntHP.mcntHP_NAME(9))
            Assert.True(frm.pnlKey.Enabled)
        Finally
            frm.Close()
        End Try
    End Sub
End Class
