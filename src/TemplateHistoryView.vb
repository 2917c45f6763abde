' A GrapeCity MultiRow Template subclass whose constructor only calls InitializeComponent.
Imports GrapeCity.Win.MultiRow
Partial Public Class TemplateHistoryView
    Inherits Template

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
