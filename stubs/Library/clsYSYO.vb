' 会社ライブラリ clsYSYO（予約商品 YSYO のテーブルクラス）の代替。
Namespace clsYSYO

    Public Class mclsYSYO
        Public mcnnMate As MySqlConnector.MySqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        ''' <summary>予約 1 件（clsQFLA.YsyoDao.Find が返す）。</summary>
        Public Structure DataM
            ''' <summary>商品 JAN</summary>
            Public mlngCD As Long
            ''' <summary>予約数</summary>
            Public mdecKOSU As Decimal
        End Structure
    End Class

End Namespace
