' Not a stand-in itself: the common shape of the list dialogs in this folder (product, customer,
' requester, slip and master search). A grid of rows read each time the dialog is shown, an
' optional text filter, OK/Cancel. Enter or a double-click chooses the current row, Escape cancels.
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms

Namespace Dialogs

    Public MustInherit Class ListDialog
        Inherits Form

        Protected ReadOnly grid As New DataGridView
        Protected ReadOnly lblCaption As New Label
        Protected ReadOnly txtFilter As New TextBox
        Private ReadOnly btnOK As New Button
        Private ReadOnly btnCancel As New Button
        Private _view As DataView

        ''' <summary>String columns the filter text is looked for in; none: no filter box.</summary>
        Protected FilterColumns As String() = {}

        ''' <summary>False: an empty filter shows no rows.</summary>
        Protected ShowAllWhenEmpty As Boolean = True

        ''' <summary>Clears the outputs; called each time the dialog is shown.</summary>
        Protected MustOverride Sub ClearOutputs()

        ''' <summary>Reads the rows to list; called each time the dialog is shown.</summary>
        Protected MustOverride Function Query() As DataTable

        ''' <summary>Sets the outputs from the chosen row.</summary>
        Protected MustOverride Sub Choose(row As DataRow)

        Protected Sub New(title As String)
            Text = title
            Font = New Font("IPAGothic", 10.0F)
            Size = New Size(640, 480)
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False

            With grid
                .Dock = DockStyle.Fill
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                .StandardTab = True
            End With
            AddHandler grid.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then ChooseCurrent()

            lblCaption.Dock = DockStyle.Top
            lblCaption.AutoSize = False
            lblCaption.Height = 0
            txtFilter.Dock = DockStyle.Top
            txtFilter.Visible = False
            AddHandler txtFilter.TextChanged, Sub() ApplyFilter()

            btnOK.Text = "OK"
            btnCancel.Text = "キャンセル"
            AddHandler btnOK.Click, Sub() ChooseCurrent()
            AddHandler btnCancel.Click, Sub() DialogResult = DialogResult.Cancel
            CancelButton = btnCancel
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36,
                .FlowDirection = FlowDirection.RightToLeft}
            buttons.Controls.AddRange({btnCancel, btnOK})

            Controls.AddRange({grid, txtFilter, lblCaption, buttons})
            txtFilter.TabIndex = 0
            grid.TabIndex = 1
            buttons.TabIndex = 2
        End Sub

        ''' <summary>Sets the caption lines shown above the list (none: hidden).</summary>
        Protected Sub SetCaption(ParamArray lines As String())
            lblCaption.Text = String.Join(Environment.NewLine, lines)
            lblCaption.Height = If(lines.Length = 0, 0, lines.Length * (Font.Height + 2) + 4)
        End Sub

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Not Visible Then Return
            ClearOutputs()
            txtFilter.Visible = FilterColumns.Length > 0
            txtFilter.Text = ""
            Dim table As DataTable
            Try
                table = Query()
            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                table = New DataTable
            End Try
            _view = table.DefaultView
            ApplyFilter()
            grid.DataSource = _view
            SizeColumns()
            ActiveControl = If(txtFilter.Visible, CType(txtFilter, Control), grid)
        End Sub

        Private Sub ApplyFilter()
            If _view Is Nothing Then Return
            Dim text = txtFilter.Text.Trim
            If text = "" Then
                _view.RowFilter = If(ShowAllWhenEmpty, "", "1 = 0")
            Else
                Dim pattern = "'%" & EscapeLike(text) & "%'"
                _view.RowFilter = String.Join(" OR ",
                    Array.ConvertAll(FilterColumns, Function(c) "[" & c & "] LIKE " & pattern))
            End If
            SizeColumns()
        End Sub

        ''' <summary>Columns as wide as their contents; the last one takes the rest.</summary>
        Private Sub SizeColumns()
            For i = 0 To grid.Columns.Count - 2
                grid.AutoResizeColumn(i, DataGridViewAutoSizeColumnMode.AllCells)
            Next
            If grid.Columns.Count > 0 Then grid.Columns(grid.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End Sub

        ''' <summary>Quotes the characters that mean something in a DataView LIKE pattern.</summary>
        Private Shared Function EscapeLike(text As String) As String
            Dim sb As New System.Text.StringBuilder
            For Each c In text
                Select Case c
                    Case "'"c : sb.Append("''")
                    Case "["c, "]"c, "*"c, "%"c : sb.Append("[").Append(c).Append("]")
                    Case Else : sb.Append(c)
                End Select
            Next
            Return sb.ToString
        End Function

        Private Sub ChooseCurrent()
            If grid.CurrentRow Is Nothing Then Return
            Choose(DirectCast(grid.CurrentRow.DataBoundItem, DataRowView).Row)
            DialogResult = DialogResult.OK
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Enter
                    If TypeOf ActiveControl Is Button Then Exit Select ' the focused button acts
                    ChooseCurrent()
                    Return True
                Case Keys.Escape
                    DialogResult = DialogResult.Cancel
                    Return True
            End Select
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

End Namespace
