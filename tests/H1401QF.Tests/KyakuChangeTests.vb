''' <summary>
''' Tests the dialog, opened from a button on the main form, that changes a slip's delivery
''' destination and requester. StartNewSlip adds requester 500 to IRKMF and starts a slip for
''' customer 100. ChangeKyaku clicks the button and runs the test's work while the dialog is shown;
''' that work ends with F12 to accept or F1 to leave. Box finds a named text box inside one of the
''' two sub-controls, so tests read and type the fields a user sees. The checks cover what the
''' dialog hands back to the main form and, in one case, what the saved slip stores.
''' </summary>
Public Class KyakuChangeTests
    ''' <summary>A box of the delivery (NohinKyakuCtrl) or requester (IraiKyakuCtrl) control of the dialog.</summary>
    Private Shared Function Box(dlg As Form, kyakuCtrl As String, name As String) As TextBox
        ' The sub-control is searched for at any depth, but the box only among its direct
        ' children, so a same-named box in the other sub-control is never returned. Single throws
        ' if either lookup finds none or more than one.
        Return DirectCast(dlg.Controls.Find(kyakuCtrl, True).Single().Controls.Find(name, False).Single(), TextBox)
    End Function

    ''' <summary>Masters with requester 500, the main form with a new slip for customer 100.</summary>
    Private Shared Function StartNewSlip() As frmH1401QF
        TestData.ResetMasters()
        TestDb.Reset({}, "INSERT INTO IRKMF (KAISYA, CD, NM, TEL, ZIPCD, ADDR1, ADDR2, ADDR3) VALUES " &
                         "(1, 500, '高橋 一郎', '045-555-6666', '220-0001', '横浜市西区3-3', '高橋ビル', '5F')")
        Dim frm = TestDb.StartForm()
        ' Cleared before the slip starts, as in the other tests that store a slip with a single
        ' Cancel answer.
        ModH1401WS.gblnIni実行chk = False
        HeaderInput.NewSlip(frm, 100)
        Return frm
    End Function

    ''' <summary>Clicks 納入先依頼主変更; work is handed the dialog.</summary>
    Private Shared Sub ChangeKyaku(frm As frmH1401QF, work As Action(Of Form))
        Using New DialogAnswerer(work)
            frm.btnChangeKyakuModel.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ARequesterFromTheMasterAndAnEditedNameReachTheStoredSlip()
        Dim frm = StartNewSlip()
        Try
            Dim afterLeaving = ""
            ChangeKyaku(frm,
                Sub(dlg)
                    Dim code = Box(dlg, "IraiKyakuCtrl", "IrkmfCd")
                    code.Focus()
                    code.Text = "500"
                    ' The requester name is read only after focus leaves the code box, since the
                    ' name is expected to appear on leaving it.
                    DirectCast(code.Parent, ContainerControl).SelectNextControl(code, True, True, True, False) ' as Tab moves on
                    afterLeaving = Box(dlg, "IraiKyakuCtrl", "Nm").Text
                    ' Editing the delivery name after the master fill checks that an edited name
                    ' survives F12.
                    Box(dlg, "NohinKyakuCtrl", "Nm").Text = "佐藤商事 倉庫"
                    HeaderInput.PressKey(dlg, Keys.F12)
                End Sub)
            Assert.Equal("高橋 一郎", afterLeaving)
            ' The main form shows both names right after F12, before the slip is saved.
            Assert.Equal("佐藤商事 倉庫", frm.lbl納入先NM.Text)
            Assert.Equal("高橋 一郎", frm.lbl依頼主NM.Text)

            GridInput.TypeCell(frm, 0, frm.Template1.Kubn.CellIndex, "1")
            GridInput.TypeCell(frm, 0, frm.Template1.Jan.CellIndex, "4901000000011")
            GridInput.TypeCell(frm, 0, frm.Template1.Kosu.CellIndex, "1")
            Using New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.Cancel) ' no print
                frm.CntFP.cntFkey_Down_Chk(12)
            End Using

            Dim stored As New DataTable
            ' The delivery address stays the customer's own while its name carries the edit. The
            ' requester fields all come from the IRKMF row inserted in StartNewSlip.
            TestDb.Db().FillTable(stored, "SELECT NH_NM, NH_ADDR1, IR_NM, IR_TEL, IR_ZIPCD, IR_ADDR1, IR_ADDR2, IR_ADDR3 FROM JYTZM")
            Assert.Equal({"佐藤商事 倉庫", "東京都千代田区1-1", "高橋 一郎", "045-555-6666", "220-0001", "横浜市西区3-3", "高橋ビル", "5F"},
                         stored.Rows.Cast(Of DataRow).Single().ItemArray)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OnlyAChangedCodeReplacesTheFieldsAndAnUnknownOneShows未登録()
        Dim frm = StartNewSlip()
        Try
            Dim unknown = "", unknownAddr = "", kept = ""
            ChangeKyaku(frm,
                Sub(dlg)
                    Dim code = Box(dlg, "NohinKyakuCtrl", "IrkmfCd")
                    ' Code 999 has no master row, so the name shows 未登録 and the address is
                    ' blanked.
                    HeaderInput.Enter(code, "999")
                    unknown = Box(dlg, "NohinKyakuCtrl", "Nm").Text
                    unknownAddr = Box(dlg, "NohinKyakuCtrl", "Addr1").Text
                    HeaderInput.Enter(code, "500")
                    Box(dlg, "NohinKyakuCtrl", "Nm").Text = "高橋様"
                    ' Entering the same code 500 again must keep the edited name, because only a
                    ' changed code replaces the fields.
                    HeaderInput.Enter(code, "500")
                    kept = Box(dlg, "NohinKyakuCtrl", "Nm").Text
                    HeaderInput.PressKey(dlg, Keys.F12)
                End Sub)
            Assert.Equal("未登録", unknown)
            Assert.Equal("", unknownAddr)
            Assert.Equal("高橋様", kept)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AnEditTurnsF1OffAndF3RestoresBothAndTurnsItOn()
        Dim frm = StartNewSlip()
        Try
            Dim offAfterEdit = True, onAfterF3 = False, restored = ""
            Dim result = DialogResult.None
            ChangeKyaku(frm,
                Sub(dlg)
                    Dim fp = DirectCast(dlg, frm納品先依頼主変更).cntFP
                    Box(dlg, "NohinKyakuCtrl", "Nm").Text = "変更"
                    HeaderInput.Enter(Box(dlg, "IraiKyakuCtrl", "IrkmfCd"), "500")
                    ' After any edit, F1 is expected to do nothing: its function flag goes off and
                    ' DialogResult stays None.
                    HeaderInput.PressKey(dlg, Keys.F1)
                    offAfterEdit = fp.mcntFPintF_FUNC(1) OrElse dlg.DialogResult <> DialogResult.None
                    ' F3 puts both controls back as they were when the dialog opened: the
                    ' customer's name for delivery and blanks for the requester. It also turns F1
                    ' back on.
                    HeaderInput.PressKey(dlg, Keys.F3)
                    onAfterF3 = fp.mcntFPintF_FUNC(1)
                    restored = Box(dlg, "NohinKyakuCtrl", "Nm").Text & "/" & Box(dlg, "IraiKyakuCtrl", "Nm").Text & "/" & Box(dlg, "IraiKyakuCtrl", "IrkmfCd").Text
                    HeaderInput.PressKey(dlg, Keys.F1)
                    result = dlg.DialogResult
                End Sub)
            Assert.False(offAfterEdit)
            Assert.True(onAfterF3)
            Assert.Equal("佐藤商事//", restored)
            Assert.Equal(DialogResult.Cancel, result)
            ' Leaving with F1 leaves the main form's delivery name unchanged.
            Assert.Equal("佐藤商事", frm.lbl納入先NM.Text)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HomeOnTheCodeBoxOpensTheRequesterSearchAndTheChoiceFillsTheControl()
        Dim frm = StartNewSlip()
        Try
            Dim filled = ""
            ChangeKyaku(frm,
                Sub(dlg)
                    Dim code = Box(dlg, "IraiKyakuCtrl", "IrkmfCd")
                    code.Focus()
                    Using New DialogAnswerer(
                        Sub(f)
                            ' The answerer sees every dialog opened while the box has focus. Only
                            ' the requester search is answered here, choosing code 500 and
                            ' confirming it.
                            Dim search = TryCast(f, Frm依頼主検索.mFrm依頼主検索)
                            If search Is Nothing Then Return
                            search.lngCd = 500
                            search.blnOutFlag = True
                            search.DialogResult = DialogResult.OK
                        End Sub)
                        ' Home on the code box opens the search, and the choice is expected to
                        ' fill both the code and the name.
                        HeaderInput.PressKey(code, Keys.Home)
                    End Using
                    filled = code.Text & "/" & Box(dlg, "IraiKyakuCtrl", "Nm").Text
                    HeaderInput.PressKey(dlg, Keys.F12)
                End Sub)
            Assert.Equal("500/高橋 一郎", filled)
        Finally
            frm.Close()
        End Try
    End Sub
End Class
