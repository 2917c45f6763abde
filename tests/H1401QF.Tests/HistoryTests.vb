''' <summary>
''' Saves slips through the main form and reads them back in the order-history dialog that F5 opens.
''' SaveSlip sets the slip date, starts a slip, types one product line and saves it, cancelling the
''' print prompt. ShowHistory runs the caller's checks while the dialog is open, then presses F1
''' inside it. It reports the DialogResult that F1 set, then overrides it with Cancel. The slips
''' must be stored before ShowHistory is called, because the checks only run while the dialog is
''' open.
''' </summary>
Public Class HistoryTests
    ''' <summary>Stores a one-line slip for the customer on the given date through F12.</summary>
    Private Shared Sub SaveSlip(frm As frmH1401QF, kyaku As Long, sdate As Date, jan As String, kosu As String)
        ' The date is entered before NewSlip, so the slip started next carries it.
        HeaderInput.Enter(frm.txtS_Date, sdate.ToString("yyyy/MM/dd"))
        HeaderInput.NewSlip(frm, kyaku)
        GridInput.TypeCell(frm, 0, frm.Template1.Kubn.CellIndex, "1")
        GridInput.TypeCell(frm, 0, frm.Template1.Jan.CellIndex, jan)
        GridInput.TypeCell(frm, 0, frm.Template1.Kosu.CellIndex, kosu)
        Using New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.Cancel) ' no print
            frm.CntFP.cntFkey_Down_Chk(12)
        End Using
    End Sub

    ''' <summary>F5 for the customer on screen; look is handed the open history dialog, then F1 closes it.</summary>
    Private Shared Function ShowHistory(frm As frmH1401QF, kyaku As Long, look As Action(Of frm受注履歴)) As DialogResult
        HeaderInput.Enter(frm.txt顧客, kyaku.ToString)
        Dim result = DialogResult.None
        Using New DialogAnswerer(
            Sub(f)
                look(DirectCast(f, frm受注履歴))
                HeaderInput.PressKey(f, Keys.F1)
                ' F1's result is read before DialogResult is overwritten, so the caller sees what
                ' F1 did rather than the Cancel that follows.
                result = f.DialogResult
                f.DialogResult = DialogResult.Cancel
            End Sub)
            HeaderInput.PressKey(frm, Keys.F5)
        End Using
        Return result
    End Function

    Private Shared Function Lines(dlg As frm受注履歴) As List(Of HistoryViewModel)
        ' Reads every bound row as its view model, in grid order, so the assertions see the sort
        ' the dialog applied.
        Return Enumerable.Range(0, dlg.GcMultiRow1.RowCount).Select(Function(i) DirectCast(dlg.GcMultiRow1.Rows(i).DataBoundItem, HistoryViewModel)).ToList()
    End Function

    <Fact>
    Public Sub F11ShowsTheCustomersLinesInTheRangeNewestFirst()
        TestData.ResetMasters()
        TestDb.Reset({}, "UPDATE SYOHN SET URITAX = 1 WHERE CD = 4901000000035") ' its lines show the tax-included price
        Dim frm = TestDb.StartForm()
        Try
            ' Cleared before saving, as in the other tests that answer F12 with a single Cancel.
            ModH1401WS.gblnIni実行chk = False
            ' Two months back keeps this slip inside the default one-year range but outside the
            ' one-month range set later.
            Dim older = Today.AddMonths(-2)
            SaveSlip(frm, 100, older, "4901000000011", "2")
            ' Customer 200's slip is stored only to show that it is left out of customer 100's
            ' history.
            SaveSlip(frm, 200, Today, "4901000000028", "5")
            SaveSlip(frm, 100, Today, "4901000000035", "1")

            Dim all As List(Of HistoryViewModel) = Nothing, recent As List(Of HistoryViewModel) = Nothing
            Dim kyaku = "", fromText = "", toText = ""
            Dim closed = ShowHistory(frm, 100,
                Sub(dlg)
                    Dim nm = DirectCast(dlg.Controls.Find("Nm", True).Single(), TextBox)
                    ' Reads the dialog title, the customer name and whether the name box is
                    ' read-only as one string.
                    kyaku = dlg.Controls.Find("lblTitle", True).Single().Text & ":" & nm.Text & ":" & nm.ReadOnly
                    fromText = dlg.txtSDate_F.Text
                    toText = dlg.txtSDate_T.Text
                    HeaderInput.PressKey(dlg, Keys.F11)
                    all = Lines(dlg)
                    dlg.txtSDate_F.Text = Today.AddMonths(-1).ToString("yyyy/MM/dd")
                    HeaderInput.PressKey(dlg, Keys.F11)
                    recent = Lines(dlg)
                End Sub)

            Assert.Equal("顧客:佐藤商事:True", kyaku)
            Assert.Equal(Today.AddYears(-1).ToString("yyyy/MM/dd"), fromText)
            Assert.Equal(Today.ToString("yyyy/MM/dd"), toText)
            ' Newest first: today's slip comes before the one from two months back.
            Assert.Equal({CLng(Today.ToString("yyyyMMdd")), CLng(older.ToString("yyyyMMdd"))}, all.Select(Function(l) CLng(l.SDate)))
            Assert.Equal({4901000000035, 4901000000011}, all.Select(Function(l) l.Jan))
            Assert.Equal({"パーカー", "Tシャツ 白"}, all.Select(Function(l) l.SyohnNm))
            Assert.Equal({1D, 2D}, all.Select(Function(l) l.Kosu))
            ' Urkin is the unit price, not the line amount. It is 1000 for the product at quantity
            ' 2, and 3300 for the product marked tax-included above.
            Assert.Equal({3300D, 1000D}, all.Select(Function(l) l.Urkin))
            ' Moving the from date to one month back drops the older slip.
            Assert.Equal({4901000000035}, recent.Select(Function(l) l.Jan))
            Assert.Equal(DialogResult.Cancel, closed)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AFromDateAfterTheToDateKeepsTheFocusWithTheMessage()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Try
            Dim keptFocus = False, message = ""
            ShowHistory(frm, 100,
                Sub(dlg)
                    ' A from date of tomorrow is after the default to date of today. Leaving the
                    ' to box is then expected to be refused, so focus stays on it.
                    dlg.txtSDate_F.Text = Today.AddDays(1).ToString("yyyy/MM/dd")
                    dlg.txtSDate_T.Focus()
                    dlg.SelectNextControl(dlg.ActiveControl, True, True, True, True) ' as Tab moves on
                    keptFocus = dlg.txtSDate_T.Focused
                    message = dlg.cntFP.mcntFPstrMsg
                End Sub)

            Assert.True(keptFocus)
            Assert.EndsWith("開始日付が終了日付より後になっています。", message)
        Finally
            frm.Close()
        End Try
    End Sub
End Class
