' Stand-in for GrapeCity MultiRow, written for H1401QF from the program's callers:
' the cell types of a template. A template cell describes a column of the grid; the grid hands out
' copies of it bound to one row, whose Selectable, Visible and EditedFormattedValue are that row's.
Imports System.Collections
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    Public Class Cell
        Private _selectable As Boolean = True
        Private _visible As Boolean = True
        Private _grid As GcMultiRow
        Private _row As Integer = -1
        Private _cellIndex As Integer = -1

        Public Property Name As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property TabIndex As Integer
        Public Property TabStop As Boolean = True
        Public Property Style As CellStyle
        Public Property DataField As String
        ''' <summary>The template value: header text, or the text of a cell bound to no field.</summary>
        Public Property Value As Object
        Public Property [ReadOnly] As Boolean

        ''' <summary>Position in its row's (or section's) Cells; the grid column index.</summary>
        Public Property CellIndex As Integer
            Get
                Return _cellIndex
            End Get
            Friend Set(value As Integer)
                _cellIndex = value
            End Set
        End Property

        Public ReadOnly Property RowIndex As Integer
            Get
                Return _row
            End Get
        End Property

        Public Property Selectable As Boolean
            Get
                Return If(_grid Is Nothing, _selectable, _grid.RowStateOf(_row).Selectable(CellIndex))
            End Get
            Set(value As Boolean)
                If _grid Is Nothing Then
                    _selectable = value
                Else
                    _grid.RowStateOf(_row).Selectable(CellIndex) = value
                End If
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return If(_grid Is Nothing, _visible, _grid.RowStateOf(_row).Visible(CellIndex))
            End Get
            Set(value As Boolean)
                If _grid Is Nothing Then
                    _visible = value
                Else
                    _grid.RowStateOf(_row).Visible(CellIndex) = value
                    _grid.InvalidateRow(_row)
                End If
            End Set
        End Property

        ''' <summary>The text being typed in the cell, or its value as edit text.</summary>
        Public ReadOnly Property EditedFormattedValue As Object
            Get
                Return If(_grid Is Nothing, Nothing, _grid.EditedText(_row, CellIndex))
            End Get
        End Property

        ''' <summary>
        ''' Each call makes a new copy tied to one row, and only Selectable and Visible reach that
        ''' row's state. Any other property set on the copy, Value included, is lost with the copy
        ''' in this stub. In MultiRow, setting Value on a row's cell stores it in that row.
        ''' </summary>
        Friend Function BindTo(grid As GcMultiRow, rowIndex As Integer) As Cell
            Dim copy = DirectCast(MemberwiseClone(), Cell)
            copy._grid = grid
            copy._row = rowIndex
            Return copy
        End Function

        ''' <summary>The text shown for a value (style Format applied where the value takes one).</summary>
        Protected Friend Overridable Function FormatValue(value As Object, format As String) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Dim f = TryCast(value, IFormattable)
            If f IsNot Nothing AndAlso Not String.IsNullOrEmpty(format) Then Return f.ToString(format, CultureInfo.CurrentCulture)
            Return value.ToString()
        End Function

        ''' <summary>The text put in the editing control for a value.</summary>
        Protected Friend Overridable Function EditText(value As Object) As String
            Return If(value Is Nothing OrElse TypeOf value Is DBNull, "", value.ToString())
        End Function

        ''' <summary>The value for typed text; Nothing for an empty cell.</summary>
        Protected Friend Overridable Function ParseText(text As String) As Object
            Return text
        End Function
    End Class

    Public Class HeaderCell
        Inherits Cell

        Public Sub New()
            Selectable = False
        End Sub

        Public Property FlatStyle As FlatStyle
        Public Property SelectionMode As MultiRowSelectionMode
    End Class

    Public Class ColumnHeaderCell
        Inherits HeaderCell
    End Class

    Public Class CornerHeaderCell
        Inherits HeaderCell
    End Class

    ''' <summary>Shown as the grid's row header; ValueFormat's %1% is the row number.</summary>
    Public Class RowHeaderCell
        Inherits HeaderCell

        Public Property ShowIndicator As Boolean = True
        Public Property ValueFormat As String = "%1%"
    End Class

    Public Class LabelCell
        Inherits Cell
    End Class

    Public Class TextBoxCell
        Inherits Cell

        Public Property CharacterCasing As CharacterCasing
        Public Property HighlightText As Boolean
        Public Property MaxLength As Integer = 32767
    End Class

    Public Class NumericUpDownCell
        Inherits Cell

        Public Property DecimalPlaces As Integer
        Public Property HighlightText As Boolean
        ''' <summary>
        ''' In this stub Increment is only stored: the editing control keeps its own step of 1. In
        ''' MultiRow the spin buttons and arrow keys step by Increment.
        ''' </summary>
        Public Property Increment As Decimal = 1D
        Public Property InterceptArrowKeys As Boolean = True
        Public Property Maximum As Decimal = Decimal.MaxValue
        Public Property Minimum As Decimal = Decimal.MinValue
        ''' <summary>
        ''' In this stub ShowSpinButton is only stored, and no spin button is drawn while the cell
        ''' is not being edited. In MultiRow this setting decides when the spin button shows outside
        ''' editing.
        ''' </summary>
        Public Property ShowSpinButton As CellButtonVisibility
        Public Property ShowSpinButtonInEditState As Boolean = True
        Public Property ThousandsSeparator As Boolean

        Protected Friend Overrides Function FormatValue(value As Object, format As String) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If String.IsNullOrEmpty(format) Then format = If(ThousandsSeparator, "#,##0", "0") & Decimals()
            Return Convert.ToDecimal(value).ToString(format)
        End Function

        Protected Friend Overrides Function EditText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return Convert.ToDecimal(value).ToString("0" & Decimals())
        End Function

        Protected Friend Overrides Function ParseText(text As String) As Object
            Dim d As Decimal
            If Not Decimal.TryParse(text, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then Return Nothing
            Return Math.Round(Math.Min(Maximum, Math.Max(Minimum, d)), DecimalPlaces)
        End Function

        Private Function Decimals() As String
            Return If(DecimalPlaces > 0, "." & New String("0"c, DecimalPlaces), "")
        End Function
    End Class

    ''' <summary>Shows the DisplayMember of the DataSource item whose ValueMember equals the value.</summary>
    Public Class ComboBoxCell
        Inherits Cell

        Public Property DataSource As Object
        Public Property DisplayMember As String
        Public Property ValueMember As String
        Public Property FlatStyle As FlatStyle

        Protected Friend Overrides Function FormatValue(value As Object, format As String) As String
            Dim items = TryCast(DataSource, IEnumerable)
            If items IsNot Nothing AndAlso value IsNot Nothing Then
                For Each item In items
                    If Object.Equals(Member(item, ValueMember), value) Then Return Convert.ToString(Member(item, DisplayMember))
                Next
            End If
            Return MyBase.FormatValue(value, format)
        End Function

        Private Shared Function Member(item As Object, name As String) As Object
            Dim p = If(String.IsNullOrEmpty(name), Nothing, TypeDescriptor.GetProperties(item).Find(name, True))
            Return If(p Is Nothing, item, p.GetValue(item))
        End Function
    End Class

    ''' <summary>The cells of a row or section; adding a cell sets its CellIndex.</summary>
    Public Class CellCollection
        Inherits Collection(Of Cell)

        Default Public Overloads ReadOnly Property Item(name As String) As Cell
            Get
                For Each c In Me
                    If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Removal is not overridden here, so the cells after a removed one keep their old
        ''' CellIndex. In MultiRow a cell's index follows its position in the collection.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As Cell)
            MyBase.InsertItem(index, item)
            For i = index To Count - 1
                Me(i).CellIndex = i
            Next
        End Sub
    End Class

End Namespace
