''' <summary>
''' Checks the two ways out of the entry screen. F3 clears a half-entered slip back to new mode,
''' even while an unknown product code is being refused. F1 hides the form, writes the staff number
''' to INI\初期設定.xml and closes the connection.
''' </summary>
Public Class ResetExitTests
    <Fact>
    Public Sub F3ClearsTheScreenToNewModeEvenFromARefusedCell()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Try
            HeaderInput.NewSlip(frm, 100)
            GridInput.TypeCell(frm, 0, frm.Template1.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 0, frm.Template1.Jan.CellIndex, "4901000000099")
            Assert.Equal("商品 未登録", frm.CntFP.mcntFPstrMsg)

            frm.CntFP.cntFkey_Down_Chk(3)
            Application.DoEvents()
            Assert.Equal(0, frm.DetailInputView.RowCount)
            Assert.True(frm.txt顧客.Enabled)
            Assert.Equal("", frm.txt顧客.Text)
            Assert.Equal("", frm.txtDenp.Text)
            Assert.Equal(ModH1401WS.処理Mode.新規, ModH1401WS.genmMode)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub F1ClosesAndWritesTheStaffBackToTheSettings()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        ModH1401WS.glngIni担当者 = 2
        frm.CntFP.cntFkey_Down_Chk(1)
        Application.DoEvents()
        Assert.False(frm.Visible)
        Dim settings = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI", "初期設定.xml"))
        Assert.Contains("<Xml担当者>2</Xml担当者>", settings)
        Assert.Equal(ConnectionState.Closed, ModH1401WS.gobjCommDB.mcnnMate.State)
        ' Puts the staff setting back to 1 and runs the closing routine again, so that later tests
        ' start with that setting.
        ModH1401WS.gobjCommDB.Xml初期設定.Xml担当者 = "1"
        ModH1401WS.gobjCommDB.psb共通終了()
    End Sub
End Class
