' Stand-in for the company's header panel library cntHaedPanel86 (cntHaedPanel86.cntHeadPanel86).
' A top panel showing the screen title, the program id and version, store, terminal, staff and
' the processing mode. It is also the base of cntHaedPanel.cntHeadPanel.
Imports System.Drawing
Imports System.Windows.Forms

Namespace cntHaedPanel86

    Public Class cntHeadPanel86
        Inherits UserControl

        ''' <summary>0 title, 1 program id, 2 version, 3/4 store caption/value, 5/6 terminal
        ''' caption/value, 7/8 staff caption/code, 9 staff name, 10 mode text.</summary>
        Public mcntHP_NAME(10) As String

        Private ReadOnly mlblName(10) As Label

        Public Sub New()
            For i = 0 To 10
                mlblName(i) = New Label With {.AutoSize = True}
                Controls.Add(mlblName(i))
            Next
            mlblName(0).Font = New Font(Font.FontFamily, 18.0F, FontStyle.Bold)
            mlblName(10).Font = New Font(Font.FontFamily, 14.0F, FontStyle.Bold)
            For Each i In {3, 4, 5, 6, 7, 8, 9}
                mlblName(i).Font = New Font(Font.FontFamily, 10.0F)
            Next
            mcntHP_Init()
        End Sub

        ''' <summary>Empties every slot.</summary>
        Public Sub mcntHP_Init()
            For i = 0 To 10
                mcntHP_NAME(i) = ""
            Next
        End Sub

        ''' <summary>Shows the slots.</summary>
        Public Sub mcntHP_Disp()
            For i = 0 To 10
                mlblName(i).Text = mcntHP_NAME(i)
            Next
            PerformLayout()
        End Sub

        ''' <summary>Title and mode on the top left, program id and version on the top right,
        ''' store, terminal and staff along the bottom.</summary>
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If mlblName(10) Is Nothing Then Return
            PlaceRow(8, 6, {0, 10})
            PlaceRow(8, ClientSize.Height - mlblName(3).Height - 6, {3, 4, 5, 6, 7, 8, 9})
            mlblName(2).Location = New Point(ClientSize.Width - mlblName(2).Width - 8, 6)
            mlblName(1).Location = New Point(mlblName(2).Left - mlblName(1).Width - 8, 6)
        End Sub

        ''' <summary>Puts the labels of the slots side by side; a wider gap after a value or the title.</summary>
        Private Sub PlaceRow(x As Integer, y As Integer, slots As Integer())
            For Each i In slots
                mlblName(i).Location = New Point(x, y + If(i = 10, 5, 0))
                x += mlblName(i).Width + If(i = 0 OrElse i = 4 OrElse i = 6, 30, 2)
            Next
        End Sub

    End Class

End Namespace
