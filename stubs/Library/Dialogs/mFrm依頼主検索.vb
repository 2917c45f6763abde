' Stand-in for the company's requester search dialog Frm依頼主検索.mFrm依頼主検索: lists the
' requesters (IRKMF) of the company in the settings, filtered by name, and returns the chosen code.
Imports System.Data

Namespace Frm依頼主検索

    Public Class mFrm依頼主検索
        Inherits Dialogs.ListDialog

        Public blnOutFlag As Boolean
        Public lngCd As Long

        Public Sub New()
            MyBase.New("依頼主検索")
            FilterColumns = {"依頼主名"}
        End Sub

        Protected Overrides Sub ClearOutputs()
            blnOutFlag = False
            lngCd = 0
            SetCaption("依頼主名で絞り込み:")
        End Sub

        Protected Overrides Function Query() As DataTable
            Return Dialogs.OwnDB.Fill("SELECT CD AS コード, NM AS 依頼主名, TEL AS 電話番号," &
                " CONCAT(ADDR1, ADDR2, ADDR3) AS 住所 FROM IRKMF WHERE KAISYA = @p0 ORDER BY CD")
        End Function

        Protected Overrides Sub Choose(row As DataRow)
            lngCd = CLng(row("コード"))
            blnOutFlag = True
        End Sub
    End Class

End Namespace
