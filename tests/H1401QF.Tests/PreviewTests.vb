''' <summary>
''' Loads stored slip 501 and previews it with F10, then checks the copies dialog by itself. The
''' first test seeds two detail lines and their product names for slip 501. It presses F7, types the
''' slip number and presses Enter. A DialogAnswerer then fills in the copies dialog and, for every
''' later dialog, keeps the text of the first control on each tab page before cancelling. The
''' assertions compare each page's title line and body against the seeded slip.
''' </summary>
Public Class PreviewTests
    <Fact>
    Public Sub F10OnALoadedSlipPreviewsOneReportPerCopyWithTheStoredSlip()
        TestData.ResetMasters()
        ' Both lines carry the slip totals KEI 6000 and ZEI 600, which the preview shows as 6,600.
        ' URKEN is KOSU × URKIN for each line: 3 × 1000 and 1 × 3000.
        TestDb.Reset({"JUTZT"},
            "INSERT INTO JYTZM (KAISYA, S_DATE, TENPO, SEQ, GYO, KUBN, MEISAIKUBN, KYAKU, CCD, DENP, TANTO, JYTANTO, KEI, ZEI, " &
            "NH_KYAKU, JAN, KOSU, URKIN, URKEN, BUMON) VALUES " &
            "(1, 20240510, 1, 7, 1, 1, 1, 200, 200, 501, 1, 1, 6000, 600, 200, 4901000000011, 3, 1000, 3000, 10), " &
            "(1, 20240510, 1, 7, 2, 1, 1, 200, 200, 501, 1, 1, 6000, 600, 200, 4901000000035, 1, 3000, 3000, 10)",
            "INSERT INTO JUTZT (KAISYA, S_DATE, TENPO, SEQ, GYO, SNM) VALUES (1, 20240510, 1, 7, 1, 'Tシャツ 白'), (1, 20240510, 1, 7, 2, 'パーカー')")
        Dim frm = TestDb.StartForm()
        Try
            frm.CntFP.cntFkey_Down_Chk(7)
            frm.txtDenp.Text = "501"
            HeaderInput.PressKey(frm.txtDenp, Keys.Enter)

            Dim pages As New List(Of String)
            ' The copies dialog asks for 1 shipment slip, 0 order slips and 2 direct-delivery
            ' slips, so three pages are expected in that order.
            Using New DialogAnswerer(
                Sub(f)
                    If TypeOf f Is Frm印刷枚数指定 Then
                        f.Controls.Find("txtShipmentSlip", True)(0).Text = "1"
                        f.Controls.Find("txtOrderSlip", True)(0).Text = "0"
                        f.Controls.Find("txtDirectOrderSlip", True)(0).Text = "2"
                        HeaderInput.PressKey(f, Keys.F12)
                    Else
                        ' Each page's first control holds the whole page text. The form is
                        ' cancelled after reading so that F10 returns.
                        pages.AddRange(DialogControls.Find(Of TabControl)(f).TabPages.Cast(Of TabPage).Select(Function(p) p.Controls(0).Text))
                        f.DialogResult = DialogResult.Cancel
                    End If
                End Sub)
                frm.CntFP.cntFkey_Down_Chk(10)
            End Using

            ' Splitting on CR or LF makes element 0 the first line of each page, which is its
            ' title.
            Assert.Equal({"出荷伝票", "直送伝票", "直送伝票"}, pages.Select(Function(p) p.Split(ChrW(13), ChrW(10))(0)))
            Assert.All(pages,
                Sub(p)
                    Assert.Contains("伝票番号: 501", p)
                    Assert.Contains("2024/05/10", p)
                    Assert.Contains("鈴木工業 様", p)
                    Assert.Contains("4901000000011 Tシャツ 白", p)
                    Assert.Contains("4901000000035 パーカー", p)
                    Assert.Matches("合計 +6,600", p)
                End Sub)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CopiesDialogF1Cancels()
        Using f As New Frm印刷枚数指定
            f.Show()
            Application.DoEvents()
            ' The dialog is shown modelessly and pumped once so that it has loaded before F1
            ' reaches it.
            HeaderInput.PressKey(f, Keys.F1)
            Assert.Equal(DialogResult.Cancel, f.DialogResult)
        End Using
    End Sub
End Class
