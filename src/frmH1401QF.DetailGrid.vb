' Sets up the detail-entry MultiRow grid and steers the cursor through it. subSet_MrsPropaty
' styles the grid and fills its combo cells with code/name lists, CellParsing turns a cleared
' numeric cell into 0, and NewCellPositionNeeded picks the next cell after the Kubn, Jan or Hinban
' cell. Leaving Kubn first restores each cell's Selectable flag from Template1 and then applies
' the overrides that one GetCellSelectableIf iterator gives for the chosen row type. DataReset
' blanks a bound row model and clears the form's memo label.
Option Explicit On
Option Strict On

Imports GrapeCity.Win.MultiRow
Imports QFLA = clsQFLA


Partial Public Class frmH1401QF
    Inherits System.Windows.Forms.Form

    Private Sub subSet_MrsPropaty()
        'マルチロウセット
        With DetailInputView
            ' Both gradient stops are the same colour, so alternating rows show a flat light cyan.
            .AlternatingRowsDefaultCellStyle.GradientColors = {Color.FromArgb(192, 255, 255), Color.FromArgb(192, 255, 255)}
            .AlternatingRowsDefaultCellStyle.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.Center
            .AlternatingRowsDefaultCellStyle.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Vertical

            ' Enter moves to the next cell, which is what raises NewCellPositionNeeded below.
            .ShortcutKeyManager.Register(SelectionActions.MoveToNextCell, Keys.Enter)

            ' Editing starts only when a key is typed or a shortcut is used, not on merely
            ' entering a cell.
            .EditMode = GrapeCity.Win.MultiRow.EditMode.EditOnKeystrokeOrShortcutKey

            Dim temp = DirectCast(.Template, TemplateDetailInputView)
            ' Each of these combo cells shows the enum entry's Name and stores its integer Cd in
            ' the bound model.
            temp.Tyokuso.DisplayMember = NameOf(PairCodeAndValue(Of Integer, String).Name)
            temp.Tyokuso.ValueMember = NameOf(PairCodeAndValue(Of Integer, String).Cd)
            temp.Tyokuso.DataSource = QFLA.Extensions.KubnExtension.EnumValues(Of QFLA.TKubn)().Select(Function(x) New PairCodeAndValue(Of Integer, String)(x.Cd, x.Name)).ToList

            temp.Hacyu.DisplayMember = NameOf(PairCodeAndValue(Of Integer, String).Name)
            temp.Hacyu.ValueMember = NameOf(PairCodeAndValue(Of Integer, String).Cd)
            temp.Hacyu.DataSource = QFLA.Extensions.KubnExtension.EnumValues(Of QFLA.HKubn)().Select(Function(x) New PairCodeAndValue(Of Integer, String)(x.Cd, x.Name)).ToList

            temp.TaxKubn.DisplayMember = NameOf(PairCodeAndValue(Of Integer, String).Name)
            temp.TaxKubn.ValueMember = NameOf(PairCodeAndValue(Of Integer, String).Cd)
            temp.TaxKubn.DataSource = QFLA.Extensions.KubnExtension.EnumValues(Of QFLA.TaxKubn)().Select(Function(x) New PairCodeAndValue(Of Integer, String)(x.Cd, x.Name)).ToList
            '2016/05/30 直送指定ComboBox追加 Start
            'その他名称登録（H1301
            Dim tbl As DataTable = Nothing
            ' Fills tbl with the other-name master rows for code 359; each row must carry CD and
            ' NM columns.
            Call modH1401MF_Get.subMF_Index_Get_その他名(tbl, 359, Nothing)
            Dim TyokusoSitei As New Dictionary(Of Integer, String) '辞書の宣言とインスタンス
            ' Code 0 is always offered first, matching the 0 that DataReset writes into
            ' TyokusoSitei.
            TyokusoSitei.Add(0, "0:指定") '項目の追加

            For Each row As DataRow In tbl.AsEnumerable
                Dim cd As Integer = CInt(row("CD"))
                Dim nm As String = row("NM").ToString
                ' Dictionary.Add throws on a repeated key, so CD values in the table must be
                ' distinct and must not be 0. A CD of 5 with name A shows as "5:A".
                TyokusoSitei.Add(cd, String.Format("{0}:{1}", cd, nm)) '項目の追加
            Next
            ' The combo shows the "code:name" text and stores the integer key.
            temp.TyokusoSitei.DisplayMember = NameOf(KeyValuePair(Of Integer, String).Value)
            temp.TyokusoSitei.ValueMember = NameOf(KeyValuePair(Of Integer, String).Key)
            temp.TyokusoSitei.DataSource = TyokusoSitei.ToList
            '2016/05/30 直送指定ComboBox追加 End

            .Template = temp
        End With
    End Sub

    ''' <summary>
    ''' Skips header rows, then turns a numeric cell that was emptied into 0, so the bound numeric
    ''' property is given 0 rather than Nothing.
    ''' </summary>
    Private Sub DetailInputView_CellParsing(sender As Object, e As CellParsingEventArgs) Handles DetailInputView.CellParsing
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' The cell type is looked up in Template1 at the same index, so the grid's cells must keep
        ' Template1's layout.
        If Template1.Row.Cells(e.CellIndex).[GetType]() Is GetType(NumericUpDownCell) AndAlso e.Value Is Nothing Then
            e.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Each of these iterators lists cell/Selectable pairs for one row type; every pair shown here
    ''' turns a cell off. The Unset and Syohn lists name the same three cells.
    ''' </summary>
    Private Iterator Function GetCellSelectableIfUnset() As IEnumerable(Of KeyValuePair(Of Cell, Boolean))
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Hacyu, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.NokiDate, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Tani, False)
    End Function

    Private Iterator Function GetCellSelectableIfSyohn() As IEnumerable(Of KeyValuePair(Of Cell, Boolean))
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Hacyu, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.NokiDate, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Tani, False)
    End Function

    ''' <summary>
    ''' A discount row keeps only the amount-type cells open.
    ''' </summary>
    Private Iterator Function GetCellSelectableIfNebiki() As IEnumerable(Of KeyValuePair(Of Cell, Boolean))
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.SyohnNm, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Kosu, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Kakeritu, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Hacyu, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.NokiDate, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Bumon, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Tani, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Teika, False)
    End Function

    ''' <summary>
    ''' A freight row locks the product-identity and packing cells.
    ''' </summary>
    Private Iterator Function GetCellSelectableIfUnchin() As IEnumerable(Of KeyValuePair(Of Cell, Boolean))
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Hinban, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Color, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.SSize, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Open1, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.ZKosu, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Irisuu, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Box, False)
    End Function

    ''' <summary>
    ''' A memo row locks the quantity, price and tax cells.
    ''' </summary>
    Private Iterator Function GetCellSelectableIfTekiyo() As IEnumerable(Of KeyValuePair(Of Cell, Boolean))
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Urkei, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Kosu, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Tani, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Teika, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Dkin, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.TaxKubn, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.StdUkin, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Irisuu, False)
        Yield New KeyValuePair(Of Cell, Boolean)(Template1.Box, False)
    End Function

    ''' <summary>
    ''' Reacts only when Kubn, Jan or Hinban is the current cell; any other cell keeps the grid's
    ''' default next position.
    ''' </summary>
    Private Sub DetailInputView_NewCellPositionNeeded(sender As Object, e As NewCellPositionNeededEventArgs) Handles DetailInputView.NewCellPositionNeeded
        If Me.DetailInputView.CurrentCell.CellIndex = Template1.Kubn.CellIndex Then
            If e.RowIndex < 0 Then Exit Sub

            Dim m As DetailInputViewModel = TryCast(DetailInputView.Rows(e.RowIndex).DataBoundItem, DetailInputViewModel)
            If m Is Nothing Then Exit Sub

            Dim r As Integer
            ' A blank or non-numeric entry leaves r at 0.
            Integer.TryParse(CStr(DetailInputView.CurrentCell.EditedFormattedValue), r)

            ' Moving to another row is allowed except when the row type is 通 and no Jan is set
            ' yet; that case falls through and the cursor is sent back to Jan on the same row.
            If e.RowIndex <> e.NewCellPosition.RowIndex AndAlso (Not (r = QFLA.MeisaiKubn.通 AndAlso m.Jan = 0)) Then
                Exit Sub
            End If

            ' A row whose Kubn is changed starts again from the template's cells, so no cell
            ' stays locked by its earlier type.
            If [Enum].IsDefined(GetType(QFLA.MeisaiKubn), r) Then
                ' An undefined r skips this reset, leaving the row's Selectable flags as they
                ' were.
                For Each c As Cell In Template1.Row.Cells
                    DetailInputView.Item(e.RowIndex, c.CellIndex).Selectable = c.Selectable
                Next c
            End If

            ' A value with no matching Case leaves NewCellPosition unchanged.
            Select Case r
                Case QFLA.MeisaiKubn.None
                    For Each x In GetCellSelectableIfUnset()
                        DetailInputView.Item(e.RowIndex, x.Key.CellIndex).Selectable = x.Value
                    Next x
                    e.NewCellPosition = New CellPosition(e.RowIndex, Template1.Jan.CellIndex)
                Case QFLA.MeisaiKubn.通
                    For Each x In GetCellSelectableIfSyohn()
                        DetailInputView.Item(e.RowIndex, x.Key.CellIndex).Selectable = x.Value
                    Next x
                    e.NewCellPosition = New CellPosition(e.RowIndex, Template1.Jan.CellIndex)
                Case QFLA.MeisaiKubn.値引
                    For Each x In GetCellSelectableIfNebiki()
                        DetailInputView.Item(e.RowIndex, x.Key.CellIndex).Selectable = x.Value
                    Next x
                    ' A discount row jumps straight to the amount cell Urkin.
                    e.NewCellPosition = New CellPosition(e.RowIndex, Template1.Urkin.CellIndex)
                Case QFLA.MeisaiKubn.運賃
                    For Each x In GetCellSelectableIfUnchin()
                        DetailInputView.Item(e.RowIndex, x.Key.CellIndex).Selectable = x.Value
                    Next x
                    ' A freight row jumps to the quantity cell Kosu.
                    e.NewCellPosition = New CellPosition(e.RowIndex, Template1.Kosu.CellIndex)
                Case QFLA.MeisaiKubn.メモ
                    For Each x In GetCellSelectableIfTekiyo()
                        DetailInputView.Item(e.RowIndex, x.Key.CellIndex).Selectable = x.Value
                    Next x
                    ' A memo row jumps to the name cell SyohnNm.
                    e.NewCellPosition = New CellPosition(e.RowIndex, Template1.SyohnNm.CellIndex)
            End Select

        ElseIf Me.DetailInputView.CurrentCell.CellIndex = Template1.Jan.CellIndex Then
            If e.RowIndex < 0 Then Exit Sub

            '2016/09/07 No17992 for QF Start
            Dim t As Long
            '2016/09/07 No17992 for QF End
            Long.TryParse(CStr(Me.DetailInputView.CurrentCell.EditedFormattedValue), t)

            ' t is 0 for a blank or non-numeric Jan; the Selectable check keeps the cursor off
            ' Hinban on a row where Hinban is locked, such as a freight row.
            If t = 0 AndAlso Me.DetailInputView.Item(e.RowIndex, Template1.Hinban.CellIndex).Selectable Then
                e.NewCellPosition = New CellPosition(e.RowIndex, Template1.Hinban.CellIndex)
            End If
        ElseIf Me.DetailInputView.CurrentCell.CellIndex = Template1.Hinban.CellIndex Then
            ' Pairs with the Jan branch: a blank Jan leads to Hinban and a blank Hinban leads back
            ' to Jan, on the same row.
            If e.RowIndex < 0 Then Exit Sub

            '2016/12/08 No18034 for QF Start
            If String.IsNullOrEmpty(CStr(Me.DetailInputView.CurrentCell.EditedFormattedValue)) Then
                '2016/12/08 No18034 for QF End
                e.NewCellPosition = New CellPosition(e.RowIndex, Template1.Jan.CellIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' True when either button 01 or button 03 of CntFP holds focus.
    ''' </summary>
    Private ReadOnly Property IsClicked終了or中止 As Boolean
        Get
            ''中止確認へ

            If Me.CntFP.btn01.Focused OrElse Me.CntFP.btn03.Focused Then
                Return True
            End If

            Return False
        End Get
    End Property

    ''' <summary>
    ''' Sets every value of the row model back to zero or empty. Kubn 0 and TyokusoSitei 0 are the
    ''' codes the grid shows for an unset row.
    ''' </summary>
    Private Sub DataReset(m As DetailInputViewModel)
        m.Kubn = 0
        m.Jan = 0
        m.SyohnNm = String.Empty
        m.Kosu = 0D
        m.Kakeritu = 0D
        m.Urkin = 0D
        m.Tyokuso = 0
        m.Hacyu = 0
        m.NokiDate = 0
        m.TyokusoSitei = 0
        m.TaxKubn = 0
        m.Bumon = 0
        m.Hinban = String.Empty
        m.Color = String.Empty
        m.SSize = String.Empty
        m.ZKosu = 0D
        m.Irisuu = 0D
        m.Box = 0D
        m.Tani = 0
        m.TaniName = String.Empty
        m.Teika = 0D
        m.Open1 = String.Empty
        m.Dkin = 0D
        m.Urkei = 0D
        m.StdUkin = 0D

        ' The memo label is shared by the form, so it is cleared only when this row had a memo.
        If m.Memo IsNot Nothing Then
            Me.lblMemo.Text = String.Empty
            m.Memo = Nothing
        End If

        m.YsyoDenp = 0

        ' Also drops baseData, so nothing loaded earlier stays attached to the blank row.
        m.baseData = Nothing
    End Sub

End Class
