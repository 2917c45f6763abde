' 会社ライブラリ clsTENPO（店舗マスタ TENPO のテーブルクラス）の代替。
Namespace clsTENPO

    Public Class mclsTENPO
        Public mcnnMate As MySqlConnector.MySqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKAISYA As Integer

        ''' <summary>会社 mintKAISYA の店舗の CD/NM を dtb に入れ直す（CD 順）。</summary>
        Public Sub fncSQL_DataTable_Index_Get(dtb As DataTable)
            dtb.Clear()
            mobjcommDB.FillTable(dtb, "SELECT CD, NM FROM TENPO WHERE KAISYA = @p0 ORDER BY CD", mintKAISYA)
        End Sub
    End Class

End Namespace
