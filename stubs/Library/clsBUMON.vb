' 会社ライブラリ clsBUMON（部門マスタ BUMON のテーブルクラス）の代替。
Namespace clsBUMON

    Public Class mclsBUMON
        Public mcnnMate As MySqlConnector.MySqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKaisya As Integer

        ''' <summary>部門 1 件（clsQFLA.BumonDao が返す）。</summary>
        Public Structure Data
            Public mintCD As Integer
            Public mstrNM As String
            ''' <summary>売上消費税区分 0:外税 1:内税 2:非課税</summary>
            Public mintURITAX As Integer
        End Structure

        ''' <summary>会社 mintKaisya の部門の CD/NM を dtb に入れ直す（CD 順）。</summary>
        Public Sub fncSQL_DataTable_Index_Get(dtb As DataTable)
            dtb.Clear()
            mobjcommDB.FillTable(dtb, "SELECT CD, NM FROM BUMON WHERE KAISYA = @p0 ORDER BY CD", mintKaisya)
        End Sub
    End Class

End Namespace
