' Stand-in for the company's customer search dialog Frm顧客検索.mFrm顧客検索: lists the customers
' (KMF) of the company in the settings, filtered by name, and returns the chosen code.
Imports System.Data

Namespace Frm顧客検索

    Public Class mFrm顧客検索
        Inherits Dialogs.ListDialog

        Public blnOutFlag As Boolean
        Public lngKYAKU As Long

        Public Sub New()
            MyBase.New("顧客検索")
            FilterColumns = {"顧客名"}
        End Sub

        Protected Overrides Sub ClearOutputs()
            blnOutFlag = False
            lngKYAKU = 0
            SetCaption("顧客名で絞り込み:")
        End Sub

        Protected Overrides Function Query() As DataTable
            Return Dialogs.OwnDB.Fill("SELECT CD AS コード, NM AS 顧客名, TEL AS 電話番号," &
                " CONCAT(ADDR1, ADDR2, ADDR3) AS 住所 FROM KMF WHERE KAISYA = @p0 ORDER BY CD")
        End Function

        Protected Overrides Sub Choose(row As DataRow)
            lngKYAKU = CLng(row("コード"))
            blnOutFlag = True
        End Sub
    End Class

End Namespace
