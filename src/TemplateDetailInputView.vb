' Partial class part whose constructor only runs the designer-generated InitializeComponent setup.
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Win

Partial Public Class TemplateDetailInputView

    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
    End Sub

End Class
