' Stand-in for GrapeCity MultiRow, written for H1401QF from the program's callers:
' cell styles, borders and the enums that the template designers and the forms name.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    ''' <summary>
    ''' A cell's look. Colours, font, Format and TextAlign are applied to the grid; the other
    ''' properties are stored for the designer code only.
    ''' </summary>
    Public Class CellStyle
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property SelectionBackColor As Color
        Public Property SelectionForeColor As Color
        Public Property Font As Font
        Public Property Format As String
        Public Property TextAlign As MultiRowContentAlignment?
        Public Property ImeMode As ImeMode = ImeMode.NoControl

        Public Property DisabledBackColor As Color
        Public Property DisabledForeColor As Color
        Public Property PatternColor As Color
        Public Property PatternStyle As MultiRowHatchStyle
        Public Property BackgroundGradientEffect As GradientEffect
        Public Property DisabledGradientEffect As GradientEffect
        Public Property MouseOverGradientEffect As GradientEffect
        Public Property SelectionGradientEffect As GradientEffect
        Public Property Border As Border
        Public Property GradientColors As Color()
        Public Property GradientDirection As GradientDirection
        Public Property GradientStyle As GradientStyle
        Public Property ImageAlign As MultiRowContentAlignment
        Public Property ImeSentenceMode As ImeSentenceMode
        Public Property InputScope As InputScopeNameValue
        Public Property LineAdjustment As LineAdjustment
        Public Property Margin As Padding
        Public Property Padding As Padding
        Public Property Multiline As MultiRowTriState
        Public Property TextVertical As MultiRowTriState
        Public Property UseCompatibleTextRendering As MultiRowTriState
        Public Property WordWrap As MultiRowTriState
        Public Property TextAdjustment As TextAdjustment
        Public Property TextAngle As Single
        Public Property TextEffect As TextEffect
        Public Property TextImageRelation As MultiRowTextImageRelation
        Public Property TextIndent As Integer

        ''' <summary>Copies the values this style sets onto a grid style.</summary>
        Friend Sub ApplyTo(target As DataGridViewCellStyle)
            If Not BackColor.IsEmpty Then target.BackColor = BackColor
            If Not ForeColor.IsEmpty Then target.ForeColor = ForeColor
            If Not SelectionBackColor.IsEmpty Then target.SelectionBackColor = SelectionBackColor
            If Not SelectionForeColor.IsEmpty Then target.SelectionForeColor = SelectionForeColor
            If Font IsNot Nothing Then target.Font = Font
            If Not String.IsNullOrEmpty(Format) Then target.Format = Format
            If TextAlign.HasValue Then target.Alignment = CType(TextAlign.Value, DataGridViewContentAlignment)
        End Sub
    End Class

    ''' <summary>A reference, by name, to a style of the template's NamedCellStyles.</summary>
    Public Class NamedCellStyle
        Inherits CellStyle

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Friend ReadOnly Property Name As String
    End Class

    Public Class NamedCellStyleDictionaryEntry
        Public Sub New(name As String, style As CellStyle)
            Me.Name = name
            Me.Style = style
        End Sub

        Friend ReadOnly Property Name As String
        Friend ReadOnly Property Style As CellStyle
    End Class

    Public Class NamedCellStyleDictionary
        Inherits Dictionary(Of String, CellStyle)

        Public Sub AddRange(entries As NamedCellStyleDictionaryEntry())
            For Each entry In entries
                Me(entry.Name) = entry.Style
            Next
        End Sub
    End Class

    Public Class Border
        Public Property Outline As Line
    End Class

    Public Class Line
        Public Sub New(style As LineStyle, color As Color)
            Me.Style = style
            Me.Color = color
        End Sub

        Friend ReadOnly Property Style As LineStyle
        Friend ReadOnly Property Color As Color
    End Class

    Public Class GradientEffect
        Public Sub New(colors As Color(), style As GradientStyle, direction As GradientDirection)
            Me.Colors = colors
            Me.Style = style
            Me.Direction = direction
        End Sub

        Friend ReadOnly Property Colors As Color()
        Friend ReadOnly Property Style As GradientStyle
        Friend ReadOnly Property Direction As GradientDirection
    End Class

    ' The enums hold the members the program names; where the designers also write a number
    ' (CType(n, …)) for a member, that number is its value.
    Public Enum MouseWheelScroll
        WholeRow
    End Enum

    Public Enum ClipboardCopyMode
        Disable
    End Enum

    Public Enum ViewMode
        [Default]
        View
    End Enum

    Public Enum EditMode
        EditOnKeystrokeOrShortcutKey
    End Enum

    Public Enum GradientDirection
        None = 3
        Center = 4
    End Enum

    Public Enum GradientStyle
        None = 1
        Vertical = 2
    End Enum

    ''' <summary>Values as System.Drawing.ContentAlignment, so they convert to the grid's.</summary>
    Public Enum MultiRowContentAlignment
        MiddleCenter = 32
        MiddleRight = 64
    End Enum

    Public Enum MultiRowSelectionMode
        None
    End Enum

    Public Enum CellButtonVisibility
        NotShown = 1
    End Enum

    Public Enum ImeSentenceMode
        Normal = 1
    End Enum

    Public Enum InputScopeNameValue
        [Default]
    End Enum

    Public Enum LineAdjustment
        None = 1
    End Enum

    Public Enum MultiRowTriState
        [True] = 1
        [False] = 2
    End Enum

    Public Enum MultiRowHatchStyle
        None = -1
    End Enum

    Public Enum TextAdjustment
        None = 1
    End Enum

    Public Enum TextEffect
        Flat = 1
    End Enum

    Public Enum MultiRowTextImageRelation
        Overlay = 0
    End Enum

    Public Enum LineStyle
        Thin = 6
    End Enum

End Namespace
