' Stand-in for GrapeCity MultiRow, written for H1401QF from the program's callers: the grid.
' A DataGridView in virtual mode draws the rows and headers; this control binds the list, edits,
' validates, parses and moves the current cell itself, so the events come in the order the
' program relies on: NewCellPositionNeeded, CellValidating, CellParsing, then RowEnter/CellEnter.
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Linq
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    ''' <summary>
    ''' In this stub each row is a single line of columns: cells are ordered left to right by their
    ''' template Location, and a cell on the same spot as another shares its column. MultiRow
    ''' instead draws each cell at its own Location and Size within the row, so one row can span
    ''' several lines.
    ''' </summary>
    Public Class GcMultiRow
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _view As View
        Private ReadOnly _textEditor As New EditingTextBox With {.BorderStyle = BorderStyle.None, .AutoSize = False, .Visible = False}
        Private ReadOnly _numberEditor As New NumericUpDownEditingControl With {.BorderStyle = BorderStyle.None, .Visible = False}
        Private ReadOnly _comboEditor As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Visible = False}
        Private _template As Template
        Private _cells As Cell() = {}
        Private _styles As DataGridViewCellStyle() = {}
        Private _spot As Integer() = {}          ' the column showing each cell (cells on one spot share one)
        Private _tabOrder As Integer() = {}      ' cell indexes by TabIndex, then index
        Private _displayOrder As Integer() = {}  ' cell indexes by place in the template
        Private _rowHeader As RowHeaderCell
        ''' <summary>How much the form's auto-scaling widened the grid; cell widths follow it.</summary>
        Private _scaleX As Single = 1
        Private _dataSource As Object
        Private _list As IList = New ArrayList()
        Private _states As New List(Of RowState)
        Private _editor As Control
        Private _editRow, _editCell As Integer
        Private _editDropped, _validating, _initializing, _readOnly, _rebuilding As Boolean
        Private _viewMode As ViewMode

        Public Event CellParsing As EventHandler(Of CellParsingEventArgs)
        Public Event NewCellPositionNeeded As EventHandler(Of NewCellPositionNeededEventArgs)
        Public Event CellValidating As EventHandler(Of CellValidatingEventArgs)
        Public Event RowEnter As EventHandler(Of CellEventArgs)
        Public Event CellEnter As EventHandler(Of CellEventArgs)
        Public Event CellClick As EventHandler(Of CellEventArgs)
        Public Event EditingControlShowing As EventHandler(Of EditingControlShowingEventArgs)

        Public Sub New()
            _view = New View(Me)
            Controls.Add(_view)
            For Each editor As Control In {_textEditor, _numberEditor, _comboEditor}
                Controls.Add(editor)
            Next
            AddHandler _view.CellValueNeeded, Sub(s, e) e.Value = DisplayText(e.RowIndex, e.ColumnIndex)
            AddHandler _view.CellFormatting, AddressOf View_CellFormatting
            AddHandler _view.CellPainting, AddressOf View_CellPainting
            AddHandler _view.CellEnter, Sub(s, e) If IsLive(e.RowIndex) Then RaiseEvent CellEnter(Me, New CellEventArgs(e.RowIndex, CellAt(e.RowIndex, e.ColumnIndex)))
            AddHandler _view.RowEnter, Sub(s, e) If IsLive(e.RowIndex) Then RaiseEvent RowEnter(Me, New CellEventArgs(e.RowIndex, CellAt(e.RowIndex, e.ColumnIndex)))
            AddHandler _view.Scroll, Sub(s, e) PositionEditor()
            AddHandler _view.ColumnWidthChanged, Sub(s, e) PositionEditor()
            AddHandler _view.SizeChanged, Sub(s, e) PositionEditor()
        End Sub

#Region "Designer properties"
        ''' <summary>
        ''' AllowUserToAddRows and AllowUserToDeleteRows are only stored in this stub: the view
        ''' never shows a row for adding and the user cannot delete one. MultiRow offers both when
        ''' these are True.
        ''' </summary>
        Public Property AllowUserToAddRows As Boolean
        Public Property AllowUserToDeleteRows As Boolean
        ''' <summary>
        ''' AllowUserToZoom, MouseWheelScroll and EditMode are only stored in this stub. Whatever
        ''' EditMode says, an edit here starts only on a typed character, F2 or BeginEdit. In
        ''' MultiRow, EditMode chooses how an edit starts.
        ''' </summary>
        Public Property AllowUserToZoom As Boolean
        Public Property MouseWheelScroll As MouseWheelScroll
        Public Property EditMode As EditMode

        Public Property AllowUserToResize As Boolean
            Get
                Return _view.AllowUserToResizeColumns
            End Get
            Set(value As Boolean)
                _view.AllowUserToResizeColumns = value
            End Set
        End Property

        Public Property ClipboardCopyMode As ClipboardCopyMode

        Public Property AllowClipboard As Boolean
            Get
                Return _view.ClipboardCopyMode <> DataGridViewClipboardCopyMode.Disable
            End Get
            Set(value As Boolean)
                _view.ClipboardCopyMode = If(value, DataGridViewClipboardCopyMode.EnableWithAutoHeaderText, DataGridViewClipboardCopyMode.Disable)
            End Set
        End Property

        ''' <summary>View: whole rows are selected and nothing is edited.</summary>
        Public Property ViewMode As ViewMode
            Get
                Return _viewMode
            End Get
            Set(value As ViewMode)
                _viewMode = value
                _view.SelectionMode = If(value = ViewMode.View, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                If value Then EndEditCore(False, True)
            End Set
        End Property

        Public ReadOnly Property AlternatingRowsDefaultCellStyle As New CellStyle()
        Public ReadOnly Property ShortcutKeyManager As New ShortcutKeyManager()
#End Region

#Region "Template and data"
        Public Property Template As Template
            Get
                Return _template
            End Get
            Set(value As Template)
                _template = value
                If Not _initializing Then ApplyTemplate()
            End Set
        End Property

        ''' <summary>An IBindingList is followed as it changes; any other list is shown as it is when set.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                Dim old = TryCast(_list, IBindingList)
                If old IsNot Nothing Then RemoveHandler old.ListChanged, AddressOf List_ListChanged
                _dataSource = value
                If TypeOf value Is IListSource Then value = DirectCast(value, IListSource).GetList()
                If TypeOf value Is IList Then
                    _list = DirectCast(value, IList)
                ElseIf TypeOf value Is IEnumerable Then
                    _list = New ArrayList(DirectCast(value, IEnumerable).Cast(Of Object)().ToArray())
                Else
                    _list = New ArrayList()
                End If
                Dim bindingList = TryCast(_list, IBindingList)
                If bindingList IsNot Nothing Then AddHandler bindingList.ListChanged, AddressOf List_ListChanged
                ResetRows(True)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ApplyTemplate()
        End Sub

        ''' <summary>Row.Cells become the columns; each column shows the header cell above it.</summary>
        Private Sub ApplyTemplate()
            EndEditCore(False, False)
            Dim keep = CurrentCellPosition
            Dim oldCount = _cells.Length
            _rebuilding = True
            _cells = If(_template Is Nothing, New Cell() {}, _template.Row.Cells.ToArray())
            Dim n = _cells.Length
            _spot = Enumerable.Range(0, n).Select(Function(i) SpotOf(i)).ToArray()
            _tabOrder = Enumerable.Range(0, n).OrderBy(Function(i) _cells(i).TabIndex).ThenBy(Function(i) i).ToArray()
            _displayOrder = Enumerable.Range(0, n).OrderBy(Function(i) _cells(i).Location.X).ThenBy(Function(i) _cells(i).Location.Y).ThenBy(Function(i) i).ToArray()
            _styles = _cells.Select(Function(c) MergeStyles(If(TypeOf c Is HeaderCell, _template.ColumnHeadersDefaultHeaderCellStyle, _template.RowsDefaultCellStyle), If(TypeOf c Is HeaderCell, Nothing, _template.Row.DefaultCellStyle), c.Style)).ToArray()

            If _view.ColumnCount > 0 Then _view.RowCount = 0
            _view.Columns.Clear()
            _view.RowHeadersVisible = False
            _rowHeader = Nothing
            Dim headerHeight = 20, rowHeight = 20
            For i = 0 To n - 1
                Dim cell = _cells(i), width = 5
                For k = 0 To n - 1
                    If _spot(k) = i Then width = Math.Max(width, _cells(k).Size.Width)
                Next
                Dim column As New DataGridViewTextBoxColumn With {
                    .Name = cell.Name, .SortMode = DataGridViewColumnSortMode.NotSortable, .ReadOnly = True,
                    .Width = CInt(width * _scaleX), .DefaultCellStyle = _styles(i),
                    .Visible = Not TypeOf cell Is HeaderCell AndAlso _spot(i) = i}
                Dim header = HeaderFor(cell)
                If header IsNot Nothing Then
                    column.HeaderText = Convert.ToString(header.Value)
                    column.HeaderCell.Style = MergeStyles(_template.ColumnHeadersDefaultHeaderCellStyle, header.Style)
                    If column.Visible Then headerHeight = Math.Max(headerHeight, header.Size.Height + 2)
                End If
                If column.Visible Then rowHeight = Math.Max(rowHeight, cell.Size.Height)
                If TypeOf cell Is RowHeaderCell AndAlso _rowHeader Is Nothing Then
                    _rowHeader = DirectCast(cell, RowHeaderCell)
                    _view.RowHeadersVisible = True
                    _view.RowHeadersWidth = Math.Max(4, CInt(cell.Size.Width * _scaleX))
                    _view.RowHeadersDefaultCellStyle = _styles(i)
                End If
                _view.Columns.Add(column)
            Next
            For d = 0 To n - 1
                _view.Columns(_displayOrder(d)).DisplayIndex = d
            Next
            If _template IsNot Nothing Then
                _view.ColumnHeadersDefaultCellStyle = MergeStyles(_template.ColumnHeadersDefaultHeaderCellStyle)
                If Not _template.Row.BackColor.IsEmpty Then _view.BackgroundColor = _template.Row.BackColor
            End If
            _view.ColumnHeadersHeight = headerHeight
            _view.RowTemplate.Height = rowHeight
            ResetRows(n <> oldCount)
            If keep.RowIndex >= 0 AndAlso keep.RowIndex < RowCount AndAlso keep.CellIndex < n AndAlso _view.Columns(_spot(keep.CellIndex)).Visible Then
                _view.CurrentCell = _view(_spot(keep.CellIndex), keep.RowIndex)   ' the same cell again: no events
            End If
            _rebuilding = False
        End Sub

        ''' <summary>A cell lying exactly under a later cell shares that cell's column.</summary>
        Private Function SpotOf(i As Integer) As Integer
            If TypeOf _cells(i) Is HeaderCell Then Return i
            For k = _cells.Length - 1 To i + 1 Step -1
                If Not TypeOf _cells(k) Is HeaderCell AndAlso _cells(k).Location = _cells(i).Location AndAlso _cells(k).Size = _cells(i).Size Then Return k
            Next
            Return i
        End Function

        ''' <summary>The header cell above a row cell: the one spanning its left edge, on the same line.</summary>
        Private Function HeaderFor(cell As Cell) As Cell
            ' Only the first column header section is used, and it gives each column one header
            ' text and style. MultiRow draws every section of ColumnHeaders, with each header cell
            ' at its own place.
            If _template.ColumnHeaders.Count = 0 Then Return Nothing
            Dim section = _template.ColumnHeaders(0)
            Dim rowHeight = Math.Max(1, _template.Row.Height), sectionHeight = Math.Max(1, section.Height)
            Dim best As Cell = Nothing, bestGap = Double.MaxValue
            For Each h In section.Cells
                If h.Location.X <= cell.Location.X AndAlso cell.Location.X < h.Location.X + Math.Max(1, h.Size.Width) Then
                    Dim gap = Math.Abs(h.Location.Y / sectionHeight - cell.Location.Y / rowHeight)
                    If gap < bestGap Then
                        best = h
                        bestGap = gap
                    End If
                End If
            Next
            Return best
        End Function

        Private Function MergeStyles(ParamArray parts As CellStyle()) As DataGridViewCellStyle
            Dim result As New DataGridViewCellStyle()
            For Each part In parts
                Dim style = If(_template Is Nothing, part, _template.Resolve(part))
                If style IsNot Nothing Then style.ApplyTo(result)
            Next
            Return result
        End Function

        Private Sub ResetRows(newStates As Boolean)
            EndEditCore(False, False)
            If newStates OrElse _states.Count <> _list.Count Then
                _states = Enumerable.Range(0, _list.Count).Select(Function(i) New RowState(_cells)).ToList()
            End If
            If _view.ColumnCount > 0 Then
                _view.RowCount = 0
                _view.RowCount = _list.Count
            End If
            _view.Invalidate()
        End Sub

        Private Sub List_ListChanged(sender As Object, e As ListChangedEventArgs)
            Dim before = CurrentCellPosition
            _rebuilding = True
            Select Case e.ListChangedType
                Case ListChangedType.ItemAdded
                    _states.Insert(e.NewIndex, New RowState(_cells))
                    If _editor IsNot Nothing AndAlso e.NewIndex <= _editRow Then _editRow += 1
                    If _view.ColumnCount > 0 Then
                        If e.NewIndex >= _view.RowCount Then _view.Rows.Add() Else _view.Rows.Insert(e.NewIndex, 1)
                    End If
                Case ListChangedType.ItemDeleted
                    If _editor IsNot Nothing AndAlso e.NewIndex = _editRow Then EndEditCore(False, True)
                    If _editor IsNot Nothing AndAlso e.NewIndex < _editRow Then _editRow -= 1
                    _states.RemoveAt(e.NewIndex)
                    If e.NewIndex < _view.RowCount Then _view.Rows.RemoveAt(e.NewIndex)
                Case ListChangedType.ItemChanged
                Case Else
                    ResetRows(True)
            End Select
            _rebuilding = False
            _view.Invalidate()
            PositionEditor()
            ' The current cell moved with the rows, or its row went: the cell now current is entered.
            Dim after = CurrentCellPosition
            Dim rowGone = e.ListChangedType = ListChangedType.ItemDeleted AndAlso e.NewIndex = before.RowIndex
            If after.RowIndex >= 0 AndAlso (rowGone OrElse Not after.Equals(before)) Then
                If rowGone OrElse after.RowIndex <> before.RowIndex Then RaiseEvent RowEnter(Me, New CellEventArgs(after.RowIndex, after.CellIndex))
                RaiseEvent CellEnter(Me, New CellEventArgs(after.RowIndex, after.CellIndex))
            End If
        End Sub

        Private Function PropertyOf(row As Integer, cellIndex As Integer) As PropertyDescriptor
            Dim field = _cells(cellIndex).DataField
            Dim item = _list(row)
            If String.IsNullOrEmpty(field) OrElse item Is Nothing Then Return Nothing
            Return TypeDescriptor.GetProperties(item).Find(field, True)
        End Function

        ''' <summary>The bound field's value; a cell bound to no field keeps its own, or shows the template's Value.</summary>
        Private Function GetValue(row As Integer, cellIndex As Integer) As Object
            Dim p = PropertyOf(row, cellIndex)
            If p IsNot Nothing Then Return p.GetValue(_list(row))
            Return If(_states(row).Values(cellIndex), _cells(cellIndex).Value)
        End Function

        Private Sub SetValue(row As Integer, cellIndex As Integer, value As Object)
            Dim p = PropertyOf(row, cellIndex)
            If p Is Nothing Then
                _states(row).Values(cellIndex) = value
            ElseIf Not p.IsReadOnly Then
                Dim type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    value = If(type Is p.PropertyType AndAlso type.IsValueType, Activator.CreateInstance(type), Nothing)
                ElseIf Not type.IsInstanceOfType(value) Then
                    Try
                        value = Convert.ChangeType(value, type, CultureInfo.CurrentCulture)
                    Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                        ' In this stub a value that does not convert to the field's type is
                        ' dropped, and no event is raised. MultiRow raises its DataError event for
                        ' such a value.
                        Return
                    End Try
                End If
                p.SetValue(_list(row), value)
                ' a committed cell is an item change of the bound list, as with a binding source
                _list.GetType().GetMethod("ResetItem")?.Invoke(_list, {row})
            End If
            InvalidateRow(row)
        End Sub

        ''' <summary>Which of the cells sharing a column shows in a row: the last visible one.</summary>
        Private Function ShownCell(row As Integer, column As Integer) As Integer
            For i = _cells.Length - 1 To 0 Step -1
                If _spot(i) = column AndAlso _states(row).Visible(i) Then Return i
            Next
            Return -1
        End Function

        Private Function CellAt(row As Integer, column As Integer) As Integer
            If row < 0 OrElse row >= _states.Count OrElse column < 0 Then Return column
            Dim shown = ShownCell(row, column)
            Return If(shown < 0, column, shown)
        End Function

        Private Function DisplayText(row As Integer, column As Integer) As String
            If row >= _states.Count OrElse column >= _cells.Length Then Return ""
            Dim shown = ShownCell(row, column)
            If shown < 0 Then Return ""
            Return _cells(shown).FormatValue(GetValue(row, shown), _styles(shown).Format)
        End Function

        Private Sub View_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            ' In this stub the alternating style gives odd row indexes only a back colour, and it
            ' takes the first gradient colour as a plain fill. MultiRow applies the whole
            ' AlternatingRowsDefaultCellStyle to alternating rows.
            If e.RowIndex Mod 2 = 0 OrElse e.ColumnIndex < 0 Then Return
            Dim colors = AlternatingRowsDefaultCellStyle.GradientColors
            Dim back = If(colors IsNot Nothing AndAlso colors.Length > 0, colors(0), AlternatingRowsDefaultCellStyle.BackColor)
            If Not back.IsEmpty Then e.CellStyle.BackColor = back
        End Sub

        ''' <summary>The row header shows the RowHeaderCell's ValueFormat with %1% as the row number.</summary>
        Private Sub View_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.ColumnIndex <> -1 OrElse e.RowIndex < 0 OrElse _rowHeader Is Nothing Then Return
            Using back As New SolidBrush(e.CellStyle.BackColor), edge As New Pen(_view.GridColor)
                e.Graphics.FillRectangle(back, e.CellBounds)
                e.Graphics.DrawRectangle(edge, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height - 1)
            End Using
            Dim text = If(_rowHeader.ValueFormat, "").Replace("%1%", (e.RowIndex + 1).ToString())
            TextRenderer.DrawText(e.Graphics, text, e.CellStyle.Font, e.CellBounds, e.CellStyle.ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End Sub

        ''' <summary>The grid's own enter events pass on, except while rows or columns are rebuilt.</summary>
        Private Function IsLive(row As Integer) As Boolean
            Return Not _rebuilding AndAlso row >= 0 AndAlso row < _states.Count
        End Function

        Friend Function RowStateOf(row As Integer) As RowState
            Return _states(row)
        End Function

        Friend Sub InvalidateRow(row As Integer)
            If row >= 0 AndAlso row < _view.RowCount Then _view.InvalidateRow(row)
        End Sub

        Friend Function EditedText(row As Integer, cellIndex As Integer) As Object
            If _editor IsNot Nothing AndAlso row = _editRow AndAlso cellIndex = _editCell Then Return EditorText()
            Return _cells(cellIndex).EditText(GetValue(row, cellIndex))
        End Function
#End Region

#Region "Rows, cells and the current cell"
        Public ReadOnly Property Rows As New RowCollection(Me)

        Public ReadOnly Property RowCount As Integer
            Get
                Return _states.Count
            End Get
        End Property

        ''' <summary>The cell of a row, e.g. grid(r, c).Selectable = False.</summary>
        Default Public ReadOnly Property Item(rowIndex As Integer, cellIndex As Integer) As Cell
            Get
                If rowIndex < 0 OrElse rowIndex >= RowCount Then Throw New ArgumentOutOfRangeException(NameOf(rowIndex))
                Return _cells(cellIndex).BindTo(Me, rowIndex)
            End Get
        End Property

        Friend Function MakeRow(index As Integer) As Row
            Return New Row(Me, index, _cells, _list(index))
        End Function

        Public ReadOnly Property CurrentCell As Cell
            Get
                Dim p = CurrentCellPosition
                Return If(p.RowIndex < 0, Nothing, Me(p.RowIndex, p.CellIndex))
            End Get
        End Property

        Public ReadOnly Property CurrentRow As Row
            Get
                Dim p = CurrentCellPosition
                Return If(p.RowIndex < 0, Nothing, MakeRow(p.RowIndex))
            End Get
        End Property

        ''' <summary>Setting it moves there (cell validation runs first), selectable or not.</summary>
        Public Property CurrentCellPosition As CellPosition
            Get
                Dim c = _view.CurrentCell
                If c Is Nothing OrElse c.RowIndex >= _states.Count Then Return New CellPosition(-1, -1)
                Return New CellPosition(c.RowIndex, CellAt(c.RowIndex, c.ColumnIndex))
            End Get
            Set(value As CellPosition)
                MoveTo(value, False)
            End Set
        End Property

        Private Function IsSelectable(row As Integer, cellIndex As Integer) As Boolean
            Return row >= 0 AndAlso row < RowCount AndAlso Not TypeOf _cells(cellIndex) Is HeaderCell AndAlso
                _states(row).Selectable(cellIndex) AndAlso ShownCell(row, _spot(cellIndex)) = cellIndex
        End Function

        ''' <summary>
        ''' Moves the current cell. A move asked for by the user (keys, clicks, actions) first raises
        ''' NewCellPositionNeeded; the cell left is validated and its edit committed before the move.
        ''' Returns False when nothing moved.
        ''' </summary>
        Friend Function MoveTo(target As CellPosition, userMove As Boolean) As Boolean
            Dim current = CurrentCellPosition
            If userMove AndAlso current.RowIndex >= 0 Then
                Dim e As New NewCellPositionNeededEventArgs(current.RowIndex, current.CellIndex, target)
                RaiseEvent NewCellPositionNeeded(Me, e)
                target = e.NewCellPosition
            End If
            If target.RowIndex < 0 OrElse target.RowIndex >= RowCount OrElse target.CellIndex < 0 OrElse target.CellIndex >= _cells.Length _
                OrElse target.Equals(current) OrElse Not _view.Columns(_spot(target.CellIndex)).Visible Then
                EndEditCore(True, True)
                Return False
            End If
            If Not If(_editor IsNot Nothing, EndEditCore(True, True), ValidateCell(current)) Then Return False
            Try
                _view.CurrentCell = _view(_spot(target.CellIndex), target.RowIndex)
            Catch ex As InvalidOperationException
                Return False
            End Try
            Return True
        End Function

        Friend Sub MoveInTabOrder(direction As Integer)
            Dim current = CurrentCellPosition
            If current.RowIndex < 0 Then
                MoveToFirst()
                Return
            End If
            Dim k = Array.IndexOf(_tabOrder, current.CellIndex), row = current.RowIndex
            Do
                k += direction
                If k >= _tabOrder.Length Then k = 0 : row += 1
                If k < 0 Then k = _tabOrder.Length - 1 : row -= 1
                If row < 0 OrElse row >= RowCount Then Exit Do
                If _cells(_tabOrder(k)).TabStop AndAlso IsSelectable(row, _tabOrder(k)) Then
                    MoveTo(New CellPosition(row, _tabOrder(k)), True)
                    Return
                End If
            Loop
            MoveTo(current, True)   ' no cell further on: the current cell's edit is committed
        End Sub

        Friend Sub MoveToFirst()
            For row = 0 To RowCount - 1
                For Each c In _tabOrder
                    If _cells(c).TabStop AndAlso IsSelectable(row, c) Then
                        MoveTo(New CellPosition(row, c), False)
                        Return
                    End If
                Next
            Next
        End Sub

        Private Sub MoveVertical(direction As Integer)
            Dim current = CurrentCellPosition
            If current.RowIndex < 0 Then Return
            Dim row = current.RowIndex + direction
            While row >= 0 AndAlso row < RowCount
                If IsSelectable(row, current.CellIndex) Then
                    MoveTo(New CellPosition(row, current.CellIndex), True)
                    Return
                End If
                row += direction
            End While
        End Sub

        Private Sub MoveAcross(direction As Integer)
            Dim current = CurrentCellPosition
            If current.RowIndex < 0 Then Return
            Dim d = Array.IndexOf(_displayOrder, current.CellIndex) + direction
            While d >= 0 AndAlso d < _displayOrder.Length
                If IsSelectable(current.RowIndex, _displayOrder(d)) Then
                    MoveTo(New CellPosition(current.RowIndex, _displayOrder(d)), True)
                    Return
                End If
                d += direction
            End While
        End Sub

        ''' <summary>Keys the grid handles itself; registered shortcut keys come first.</summary>
        Friend Function HandleKey(keyData As Keys) As Boolean
            Dim action = ShortcutKeyManager.Find(keyData)
            If action IsNot Nothing Then
                action.Execute(Me)
                Return True
            End If
            Select Case keyData
                Case Keys.Tab : MoveInTabOrder(1)
                Case Keys.Shift Or Keys.Tab : MoveInTabOrder(-1)
                Case Keys.Enter, Keys.Down : MoveVertical(1)
                Case Keys.Up : MoveVertical(-1)
                Case Keys.Left, Keys.Right
                    If _editor IsNot Nothing Then Return False
                    MoveAcross(If(keyData = Keys.Left, -1, 1))
                Case Keys.F2
                    If _editor IsNot Nothing Then Return False
                    BeginEdit(True)
                Case Keys.Escape
                    If _editor Is Nothing Then Return False
                    EndEditCore(False, True)
                Case Else
                    Return False
            End Select
            Return True
        End Function

        ''' <summary>A click makes a selectable cell current (as a user move), then raises CellClick.</summary>
        Friend Sub ClickCell(row As Integer, column As Integer)
            Dim cellIndex = CellAt(row, column)
            If _editor Is Nothing Then _view.Focus()
            Dim current = CurrentCellPosition
            If IsSelectable(row, cellIndex) AndAlso (current.RowIndex <> row OrElse current.CellIndex <> cellIndex) Then
                If Not MoveTo(New CellPosition(row, cellIndex), True) Then Return
            End If
            RaiseEvent CellClick(Me, New CellEventArgs(row, cellIndex))
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If _editor IsNot Nothing AndAlso _editor.ContainsFocus AndAlso HandleKey(keyData) Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If _editor IsNot Nothing Then _editor.Focus() Else _view.Focus()
        End Sub

        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            If factor.Width = 1 Then Return
            _scaleX *= factor.Width
            For Each column As DataGridViewColumn In _view.Columns
                column.Width = CInt(column.Width * factor.Width)
            Next
            If _view.RowHeadersVisible Then _view.RowHeadersWidth = CInt(_view.RowHeadersWidth * factor.Width)
        End Sub

        ''' <summary>Leaving the grid commits the cell being edited, unless its validation cancels.</summary>
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            MyBase.OnValidating(e)
            If Not EndEditCore(True, False) Then e.Cancel = True
        End Sub

        ''' <summary>
        ''' The form comes back from a modal dialog (it is enabled again): the cell being edited gets the
        ''' focus back if it was the form's active control, as it does on Windows.
        ''' </summary>
        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If Enabled AndAlso _editor IsNot Nothing AndAlso Not _editor.ContainsFocus AndAlso FindForm()?.ActiveControl Is _editor Then _editor.Focus()
        End Sub
#End Region

#Region "Editing"
        Public ReadOnly Property EditingControl As Control
            Get
                Return _editor
            End Get
        End Property

        Public Sub BeginEdit(selectAll As Boolean)
            BeginEditCore(selectAll, Nothing)
        End Sub

        ''' <summary>In CellValidating it drops the typed text (nothing is committed); otherwise it ends the edit unsaved.</summary>
        Public Sub CancelEdit()
            If _editor Is Nothing Then Return
            If _validating Then
                _editDropped = True
                _editor.Text = _cells(_editCell).EditText(GetValue(_editRow, _editCell))
            Else
                EndEditCore(False, True)
            End If
        End Sub

        ''' <summary>Shows the cell's editing control; typed is the key that started the edit, if any.</summary>
        Friend Function BeginEditCore(selectAll As Boolean, typed As Char?) As Boolean
            Dim p = CurrentCellPosition
            If _editor IsNot Nothing OrElse p.RowIndex < 0 OrElse _readOnly OrElse _viewMode = ViewMode.View Then Return False
            Dim cell = _cells(p.CellIndex)
            If cell.ReadOnly OrElse TypeOf cell Is HeaderCell OrElse TypeOf cell Is LabelCell OrElse ShownCell(p.RowIndex, _spot(p.CellIndex)) <> p.CellIndex Then Return False
            Dim style = _styles(p.CellIndex)
            Dim value = GetValue(p.RowIndex, p.CellIndex)
            Dim editor As Control = _textEditor
            Dim align = If(style.Alignment = DataGridViewContentAlignment.MiddleRight, HorizontalAlignment.Right,
                           If(style.Alignment = DataGridViewContentAlignment.MiddleCenter, HorizontalAlignment.Center, HorizontalAlignment.Left))
            If TypeOf cell Is NumericUpDownCell Then
                Dim numberCell = DirectCast(cell, NumericUpDownCell)
                editor = _numberEditor
                _numberEditor.Maximum = Decimal.MaxValue
                _numberEditor.Minimum = numberCell.Minimum
                _numberEditor.Maximum = numberCell.Maximum
                _numberEditor.DecimalPlaces = numberCell.DecimalPlaces
                _numberEditor.InterceptArrowKeys = numberCell.InterceptArrowKeys
                _numberEditor.TextAlign = align
                For Each part As Control In _numberEditor.Controls
                    If Not TypeOf part Is TextBox Then part.Visible = numberCell.ShowSpinButtonInEditState
                Next
                If value IsNot Nothing Then _numberEditor.Value = Math.Min(numberCell.Maximum, Math.Max(numberCell.Minimum, Convert.ToDecimal(value)))
                _numberEditor.SetEditText(cell.EditText(value))
            ElseIf TypeOf cell Is ComboBoxCell Then
                Dim comboCell = DirectCast(cell, ComboBoxCell)
                editor = _comboEditor
                _comboEditor.DataSource = Nothing
                _comboEditor.DisplayMember = comboCell.DisplayMember
                _comboEditor.ValueMember = comboCell.ValueMember
                _comboEditor.DataSource = comboCell.DataSource
                If value IsNot Nothing AndAlso comboCell.DataSource IsNot Nothing Then _comboEditor.SelectedValue = value
            Else
                Dim textCell = TryCast(cell, TextBoxCell)
                _textEditor.MaxLength = If(textCell Is Nothing, 32767, textCell.MaxLength)
                _textEditor.CharacterCasing = If(textCell Is Nothing, CharacterCasing.Normal, textCell.CharacterCasing)
                _textEditor.TextAlign = align
                _textEditor.Text = cell.EditText(value)
            End If
            If style.Font IsNot Nothing Then editor.Font = style.Font
            editor.BackColor = If(style.BackColor.IsEmpty, SystemColors.Window, style.BackColor)
            editor.ForeColor = If(style.ForeColor.IsEmpty, SystemColors.WindowText, style.ForeColor)
            _editor = editor
            _editRow = p.RowIndex
            _editCell = p.CellIndex
            _editDropped = False
            RaiseEvent EditingControlShowing(Me, New EditingControlShowingEventArgs(editor))
            PositionEditor()
            editor.Visible = True
            editor.BringToFront()
            editor.Focus()
            If typed.HasValue Then
                If editor Is _textEditor Then _textEditor.TypeChar(typed.Value)
                If editor Is _numberEditor Then _numberEditor.TypeChar(typed.Value)
            ElseIf selectAll OrElse (TypeOf cell Is TextBoxCell AndAlso DirectCast(cell, TextBoxCell).HighlightText) OrElse
                   (TypeOf cell Is NumericUpDownCell AndAlso DirectCast(cell, NumericUpDownCell).HighlightText) Then
                If editor Is _textEditor Then _textEditor.SelectAll()
                If editor Is _numberEditor Then _numberEditor.Select(0, _numberEditor.Text.Length)
            End If
            Return True
        End Function

        Private Function EditorText() As String
            Return _editor.Text
        End Function

        ''' <summary>Raises CellValidating for the current cell with its text; False when a handler cancels.</summary>
        Private Function ValidateCell(p As CellPosition) As Boolean
            If p.RowIndex < 0 Then Return True
            Dim e As New CellValidatingEventArgs(p.RowIndex, p.CellIndex, EditedText(p.RowIndex, p.CellIndex))
            _validating = True
            Try
                RaiseEvent CellValidating(Me, e)
            Finally
                _validating = False
            End Try
            _view.Invalidate()
            If e.Cancel AndAlso _editor IsNot Nothing Then _editor.Focus()
            Return Not e.Cancel
        End Function

        ''' <summary>Ends the edit; with commit it validates, parses (CellParsing) and stores the value first.</summary>
        Private Function EndEditCore(commit As Boolean, refocus As Boolean) As Boolean
            If _editor Is Nothing Then Return True
            If commit Then
                If Not ValidateCell(New CellPosition(_editRow, _editCell)) Then Return False
                If Not _editDropped AndAlso _editRow < RowCount Then
                    Dim value = If(_editor Is _comboEditor, _comboEditor.SelectedValue, _cells(_editCell).ParseText(EditorText()))
                    Dim e As New CellParsingEventArgs(_editRow, _editCell, value)
                    RaiseEvent CellParsing(Me, e)
                    SetValue(_editRow, _editCell, e.Value)
                End If
            End If
            Dim editor = _editor
            Dim hadFocus = editor.ContainsFocus
            _editor = Nothing
            editor.Visible = False
            If refocus AndAlso hadFocus Then _view.Focus()
            _view.Invalidate()
            Return True
        End Function

        Private Sub PositionEditor()
            If _editor Is Nothing OrElse _editRow >= _view.RowCount Then Return
            Dim bounds = _view.GetCellDisplayRectangle(_spot(_editCell), _editRow, False)
            bounds.Offset(_view.Location)
            bounds.Inflate(-1, -1)
            _editor.Bounds = bounds
        End Sub
#End Region

        ''' <summary>Per row: Selectable and Visible of each cell, and the values of cells bound to no field.</summary>
        Friend Class RowState
            Public ReadOnly Selectable As Boolean()
            Public ReadOnly Visible As Boolean()
            Public ReadOnly Values As Object()

            Public Sub New(cells As Cell())
                Selectable = cells.Select(Function(c) c.Selectable).ToArray()
                Visible = cells.Select(Function(c) c.Visible).ToArray()
                Values = New Object(cells.Length - 1) {}
            End Sub
        End Class

        ''' <summary>The DataGridView that draws the rows; keys and clicks go to the owner.</summary>
        Private Class View
            Inherits DataGridView

            Private ReadOnly _owner As GcMultiRow

            Public Sub New(owner As GcMultiRow)
                _owner = owner
                Dock = DockStyle.Fill
                VirtualMode = True
                [ReadOnly] = True
                EditMode = DataGridViewEditMode.EditProgrammatically
                AllowUserToAddRows = False
                AllowUserToDeleteRows = False
                AllowUserToResizeRows = False
                AutoGenerateColumns = False
                MultiSelect = False
                SelectionMode = DataGridViewSelectionMode.CellSelect
                RowHeadersVisible = False
                EnableHeadersVisualStyles = False
                ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                DoubleBuffered = True
            End Sub

            Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
                Return _owner.HandleKey(keyData) OrElse MyBase.ProcessCmdKey(msg, keyData)
            End Function

            Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
                If Not Char.IsControl(e.KeyChar) AndAlso _owner.BeginEditCore(False, e.KeyChar) Then
                    e.Handled = True
                Else
                    MyBase.OnKeyPress(e)
                End If
            End Sub

            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                Dim hit = HitTest(e.X, e.Y)
                If e.Button = MouseButtons.Left AndAlso hit.Type = DataGridViewHitTestType.Cell Then
                    _owner.ClickCell(hit.RowIndex, hit.ColumnIndex)
                ElseIf hit.Type = DataGridViewHitTestType.RowHeader Then
                    Focus()
                Else
                    MyBase.OnMouseDown(e)
                End If
            End Sub
        End Class
    End Class

    Public Class RowCollection
        Private ReadOnly _grid As GcMultiRow

        Friend Sub New(grid As GcMultiRow)
            _grid = grid
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return _grid.MakeRow(index)
            End Get
        End Property
    End Class

End Namespace
