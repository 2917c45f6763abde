' Stand-in for GrapeCity MultiRow, written for H1401QF from the program's callers:
' cell positions, event arguments, selection actions, shortcut keys and the numeric editing control.
Imports System.Collections.Generic
Imports System.Linq
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    Public Structure CellPosition
        Public Sub New(rowIndex As Integer, cellIndex As Integer)
            Me.RowIndex = rowIndex
            Me.CellIndex = cellIndex
        End Sub

        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property CellIndex As Integer
    End Structure

    Public Class CellEventArgs
        Inherits EventArgs

        Public Sub New(rowIndex As Integer, cellIndex As Integer)
            Me.RowIndex = rowIndex
            Me.CellIndex = cellIndex
        End Sub

        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property CellIndex As Integer
    End Class

    ''' <summary>FormattedValue is the cell's text; Cancel keeps the cell current with its text.</summary>
    Public Class CellValidatingEventArgs
        Inherits CellEventArgs

        Public Sub New(rowIndex As Integer, cellIndex As Integer, formattedValue As Object)
            MyBase.New(rowIndex, cellIndex)
            Me.FormattedValue = formattedValue
        End Sub

        Public ReadOnly Property FormattedValue As Object
        Public Property Cancel As Boolean
    End Class

    ''' <summary>Value is what the typed text parsed to (Nothing for an empty cell); a handler may replace it.</summary>
    Public Class CellParsingEventArgs
        Inherits CellEventArgs

        Public Sub New(rowIndex As Integer, cellIndex As Integer, value As Object)
            MyBase.New(rowIndex, cellIndex)
            Me.Value = value
        End Sub

        Public Property Value As Object
    End Class

    ''' <summary>Raised before the current cell moves; the grid goes to NewCellPosition as the handler leaves it.</summary>
    Public Class NewCellPositionNeededEventArgs
        Inherits CellEventArgs

        Public Sub New(rowIndex As Integer, cellIndex As Integer, newPosition As CellPosition)
            MyBase.New(rowIndex, cellIndex)
            NewCellPosition = newPosition
        End Sub

        Public Property NewCellPosition As CellPosition
    End Class

    Public Class EditingControlShowingEventArgs
        Inherits EventArgs

        Public Sub New(control As Control)
            Me.Control = control
        End Sub

        Public ReadOnly Property Control As Control
    End Class

    Public Interface IAction
        Sub Execute(target As GcMultiRow)
    End Interface

    Public NotInheritable Class SelectionActions
        Private Sub New()
        End Sub

        ''' <summary>Next selectable, visible tab stop in tab order (TabIndex, then cell index), on to later rows.</summary>
        Public Shared ReadOnly Property MoveToNextCell As IAction = New MoveAction(Sub(g) g.MoveInTabOrder(1))

        ''' <summary>First selectable, visible tab stop of the first row.</summary>
        Public Shared ReadOnly Property MoveToFirstCell As IAction = New MoveAction(Sub(g) g.MoveToFirst())

        Private Class MoveAction
            Implements IAction

            Private ReadOnly _run As Action(Of GcMultiRow)

            Public Sub New(run As Action(Of GcMultiRow))
                _run = run
            End Sub

            Public Sub Execute(target As GcMultiRow) Implements IAction.Execute
                _run(target)
            End Sub
        End Class
    End Class

    ''' <summary>Keys registered here run their action instead of the grid's own handling.</summary>
    Public Class ShortcutKeyManager
        Private ReadOnly _actions As New Dictionary(Of Keys, IAction)

        Public Sub Register(action As IAction, key As Keys)
            _actions(key) = action
        End Sub

        Friend Function Find(key As Keys) As IAction
            Dim action As IAction = Nothing
            _actions.TryGetValue(key, action)
            Return action
        End Function
    End Class

    ''' <summary>The editing control of NumericUpDownCell.</summary>
    Public Class NumericUpDownEditingControl
        Inherits NumericUpDown

        Private ReadOnly _box As TextBox

        Public Sub New()
            ' Text is typed in the inner text box; a double click there is raised on this control,
            ' where the program attaches its handlers.
            _box = Controls.OfType(Of TextBox)().FirstOrDefault()
            If _box IsNot Nothing Then AddHandler _box.DoubleClick, Sub(s, e) OnDoubleClick(e)
        End Sub

        ''' <summary>Puts text in the box as typed text, without the control reformatting it.</summary>
        Friend Sub SetEditText(text As String)
            If _box Is Nothing Then Me.Text = text Else _box.Text = text
        End Sub

        ''' <summary>The key that started the edit: KeyPress handlers see it first.</summary>
        Friend Sub TypeChar(ch As Char)
            Dim e As New KeyPressEventArgs(ch)
            OnKeyPress(e)
            If Not e.Handled Then
                SetEditText(ch)
                Me.Select(1, 0)
            End If
        End Sub
    End Class

    ''' <summary>The text editing control; the key that started the edit goes through KeyPress.</summary>
    Friend Class EditingTextBox
        Inherits TextBox

        Friend Sub TypeChar(ch As Char)
            Dim e As New KeyPressEventArgs(ch)
            OnKeyPress(e)
            If Not e.Handled Then
                Text = ch
                SelectionStart = 1
            End If
        End Sub
    End Class

End Namespace
