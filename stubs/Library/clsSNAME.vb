' 会社ライブラリ clsSNAME（その他名マスタ SNAME のテーブルクラス）の代替。
Namespace clsSNAME

    Public Class mclsSNAME
        Public mcnnMate As MySqlConnector.MySqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKaisya As Integer

        ''' <summary>その他名 1 件（clsQFLA.SnameDao が返す）。</summary>
        Public Structure Data
            Public mstrNM As String
            Public mdecVALUE1 As Decimal
        End Structure

        ''' <summary>
        ''' メインキー intMainKey の名称のうち CD が lngFrom 以上 lngTo 以下のものの CD/NM を dtb に入れ直す
        ''' （CD 順）。lngTo が 0 以下なら上限なし。
        ''' </summary>
        Public Sub fncMainDBTable(dtb As DataTable, intMainKey As Integer, lngFrom As Long, lngTo As Long)
            dtb.Clear()
            mobjcommDB.FillTable(dtb, "SELECT CD, NM FROM SNAME WHERE KAISYA = @p0 AND MAINKEY = @p1 AND CD >= @p2" &
                                 " AND (@p3 <= 0 OR CD <= @p3) ORDER BY CD", mintKaisya, intMainKey, lngFrom, lngTo)
        End Sub
    End Class

End Namespace
