' Stand-in for GrapeCity MultiRow, written for H1401QF from the program's callers:
' the template (one row of cells plus column header sections) and its sections.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing

Namespace GrapeCity.Win.MultiRow

    ''' <summary>
    ''' The layout a GcMultiRow shows: Row.Cells become the grid's columns (cell index = column
    ''' index). Changes made to a template show once it is assigned to GcMultiRow.Template again.
    ''' </summary>
    Public Class Template
        Inherits Component

        Public ReadOnly Property Row As New Row()
        Public ReadOnly Property ColumnHeaders As New ColumnHeaderSectionCollection()
        Public ReadOnly Property NamedCellStyles As New NamedCellStyleDictionary()
        Public Property ColumnHeadersDefaultHeaderCellStyle As CellStyle
        Public Property RowsDefaultCellStyle As CellStyle
        Public Property Height As Integer
        Public Property Width As Integer
        ''' <summary>Only stored: a list kept with the template (the grid binds its own DataSource).</summary>
        Public Property DataSource As Object

        ''' <summary>A NamedCellStyle stands for the style registered under its name.</summary>
        Friend Function Resolve(style As CellStyle) As CellStyle
            Dim named = TryCast(style, NamedCellStyle)
            If named Is Nothing Then Return style
            Dim found As CellStyle = Nothing
            NamedCellStyles.TryGetValue(named.Name, found)
            Return found
        End Function
    End Class

    Public Class Section
        Public Property Name As String
        Public Property BackColor As Color
        Public Property Height As Integer
        Public Property Width As Integer
        Public ReadOnly Property Cells As New CellCollection()
    End Class

    Public Class ColumnHeaderSection
        Inherits Section
    End Class

    ''' <summary>The template's row, or one row of a grid (then its cells belong to that row).</summary>
    Public Class Row
        Inherits Section

        Friend Sub New()
            Index = -1
        End Sub

        Friend Sub New(grid As GcMultiRow, rowIndex As Integer, templateCells As Cell(), item As Object)
            Index = rowIndex
            DataBoundItem = item
            For Each c In templateCells
                Cells.Add(c.BindTo(grid, rowIndex))
            Next
        End Sub

        Public Property DefaultCellStyle As CellStyle
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property DataBoundItem As Object
    End Class

    Public Class ColumnHeaderSectionCollection
        Inherits Collection(Of ColumnHeaderSection)

        Public Sub AddRange(sections As ColumnHeaderSection())
            For Each s In sections
                Add(s)
            Next
        End Sub
    End Class

End Namespace
