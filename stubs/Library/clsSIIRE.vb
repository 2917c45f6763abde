' 会社ライブラリ clsSIIRE（仕入先マスタ SIIRE のテーブルクラス）の代替。
Namespace clsSIIRE

    Public Class mclsSIIRE
        Public mcnnMate As MySqlConnector.MySqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKAISYA As Integer

        ''' <summary>会社 mintKAISYA の仕入先の CD/NM を dtb に入れ直す（CD 順）。</summary>
        Public Sub fncSQL_DataTable_Index_Get(dtb As DataTable)
            dtb.Clear()
            mobjcommDB.FillTable(dtb, "SELECT CD, NM FROM SIIRE WHERE KAISYA = @p0 ORDER BY CD", mintKAISYA)
        End Sub
    End Class

End Namespace
