' Stand-in for the company's header panel library cntHaedPanel (cntHaedPanel.cntHeadPanel), used
' by the main form. Its members are those of cntHaedPanel86.cntHeadPanel86.
Namespace cntHaedPanel

    Public Class cntHeadPanel
        Inherits Global.cntHaedPanel86.cntHeadPanel86
    End Class

End Namespace
