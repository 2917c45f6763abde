''' <summary>
''' Tests the main form's header lookups: changing staff through a lookup list and a password
''' prompt, picking a customer in its search, and choosing from the header combos. Each
''' DialogAnswerer handler tells the dialogs apart by type and answers each one as a user would. The
''' DialogControls module finds a dialog's controls by type and text and picks a list row by its
''' code. The staff settings are globals, so the first test restores the values it found in Finally.
''' </summary>
Public Class LookupTests
    <Fact>
    Public Sub StaffChangeRefusesAWrongPasswordAndTakesTheStaffWithTheRightOne()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Dim staff = ModH1401WS.glngIni担当者, level = ModH1401WS.gintIni担当Level
        Try
            ' The first password is wrong and the second right, so the lookup must open twice,
            ' once for each attempt.
            Dim passwords As New Queue(Of String)({"9999", "1234"})
            Dim lookups = 0
            Using answers As New DialogAnswerer(
                Sub(f)
                    If TypeOf f Is FrmMs_Get.mFrmMs_Get Then
                        lookups += 1
                        ' Every lookup picks staff 2.
                        DialogControls.Pick(f, 2)
                    ElseIf TypeOf f Is FrmPassWard.frmPassW Then
                        DialogControls.Find(Of TextBox)(f).Text = passwords.Dequeue()
                        f.AcceptButton.PerformClick()
                    Else
                        f.DialogResult = DialogResult.OK
                    End If
                End Sub)
                frm.CntFP.cntFkey_Down_Chk(13)
                ' Only the wrong password produces a message.
                Assert.Equal({"パスワードが違います。担当者入力できません"}, answers.Messages)
            End Using
            Assert.Equal(2, lookups)
            ' Header name slots 8 and 9 are expected to hold the staff code and name.
            Assert.Equal({"2", "田中 花子"}, {frm.CntHP.mcntHP_NAME(8), frm.CntHP.mcntHP_NAME(9)})
            Assert.Equal(2L, ModH1401WS.glngIni担当者)
        Finally
            ' the staff goes back to the settings file at close: keep the one the other tests start with
            ModH1401WS.glngIni担当者 = staff
            ModH1401WS.gintIni担当Level = level
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WrongPasswordThenCancelledLookupKeepsTheStaffBefore()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Try
            Dim lookups = 0
            Using New DialogAnswerer(
                Sub(f)
                    If TypeOf f Is FrmMs_Get.mFrmMs_Get Then
                        lookups += 1
                        ' The second lookup, opened after the wrong password, is cancelled, which
                        ' must leave staff 1 in place.
                        If lookups = 1 Then DialogControls.Pick(f, 2) Else f.DialogResult = DialogResult.Cancel
                    ElseIf TypeOf f Is FrmPassWard.frmPassW Then
                        DialogControls.Find(Of TextBox)(f).Text = "9999"
                        f.AcceptButton.PerformClick()
                    Else
                        f.DialogResult = DialogResult.OK
                    End If
                End Sub)
                frm.CntFP.cntFkey_Down_Chk(13)
            End Using
            Assert.Equal({"1", "山田 太郎"}, {frm.CntHP.mcntHP_NAME(8), frm.CntHP.mcntHP_NAME(9)})
            Assert.Equal(1L, ModH1401WS.glngIni担当者)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CustomerPickedInTheSearchFillsCustomerAndDeliveryWithTheirNames()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Try
            ' Customer 200 picked in the search fills the customer and delivery fields alike.
            Using New DialogAnswerer(Sub(f) DialogControls.Pick(f, 200))
                HeaderInput.PressKey(frm.txt顧客, Keys.Home)
            End Using
            Assert.Equal({"200", "鈴木工業"}, {frm.txt顧客.Text, frm.lbl顧客NM.Text})
            Assert.Equal({"200", "鈴木工業"}, {frm.txt納入先.Text, frm.lbl納入先NM.Text})
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ComboPicksReachTheHeaderAndTheCombosKeepTheirWidthWhenClosedTwice()
        TestData.ResetMasters()
        Dim frm = TestDb.StartForm()
        Try
            For Each pair In {(frm.cboTenpo, frm.lblTenpoNM), (frm.cboTanto, frm.lblTantoNM), (frm.cbo受注Tanto, frm.lbl受注TantoNM)}
                ' The width is taken before any event, so each check compares against the
                ' untouched combo.
                Dim combo = pair.Item1, width = combo.Width
                For Each index In {1, 0}
                    ' Mono raises DropDownClosed once as the focus moves on and again as the click closes the list
                    HeaderInput.Raise(combo, "OnDropDown", EventArgs.Empty)
                    combo.SelectedIndex = index
                    HeaderInput.Raise(combo, "OnSelectionChangeCommitted", EventArgs.Empty)
                    HeaderInput.Raise(combo, "OnDropDownClosed", EventArgs.Empty)
                    HeaderInput.Raise(combo, "OnDropDownClosed", EventArgs.Empty)
                    ' The label shows the NM column of the chosen row. Index 1 is chosen before 0,
                    ' so the label really changes between the two checks.
                    Assert.Equal(DirectCast(combo.DataSource, DataTable).Rows(index)("NM"), pair.Item2.Text)
                    Assert.Equal(width, combo.Width)
                Next
            Next
        Finally
            frm.Close()
        End Try
    End Sub
End Class

''' <summary>Finding and using the controls of the dialogs the program opens.</summary>
Public Module DialogControls
    ''' <summary>The first control of the type (and text, when given) inside parent.</summary>
    Public Function Find(Of T As Control)(parent As Control, Optional text As String = Nothing) As T
        For Each c As Control In parent.Controls
            ' Depth-first: a matching control is returned before its own children are searched,
            ' and the first match in Controls order wins. Nothing is returned when nothing
            ' matches.
            If TypeOf c Is T AndAlso (text Is Nothing OrElse c.Text = text) Then Return DirectCast(c, T)
            Dim found = Find(Of T)(c, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Chooses the row of the code in a list dialog, as a click on the row and on OK does.</summary>
    Public Sub Pick(f As Form, code As Long)
        Dim grid = Find(Of DataGridView)(f)
        ' The row is found by its first cell converted with CLng, and First throws when no row
        ' holds the code.
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells(0).Value) = code).Cells(0)
        ' The button is matched on the text "OK".
        Find(Of Button)(f, "OK").PerformClick()
    End Sub
End Module
