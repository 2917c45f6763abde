' 会社ライブラリ clsKMF（顧客マスタ KMF のテーブルクラス）の代替。
Namespace clsKMF

    Public Class mclsKMF
        Public mcnnMate As MySqlConnector.MySqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKaisya As Integer
        Public mlngCd As Long
        ''' <summary>fncSQL_DataTable_EXEC の結果を入れる表（列は呼び出し側が足す）。</summary>
        Public mDBTable As DataTable = New DataTable

        ''' <summary>顧客 1 件（clsQFLA.KmfDao が返す）。</summary>
        Public Structure Data
            Public mlngCD As Long
            Public mlngCCD As Long
            Public mstrNM As String
            Public mstrTEL As String
            Public mstrZIPCD As String
            Public mstrADDR1 As String
            Public mstrADDR2 As String
            Public mstrADDR3 As String
            ''' <summary>売価区分</summary>
            Public mintBKKUBN As Integer
            ''' <summary>取引区分（その他名 47 のコード）</summary>
            Public mintKFLG As Integer
        End Structure

        ''' <summary>顧客コード mlngCd（KMF.CD）が会社 mintKaisya にあれば True。</summary>
        Public Function fncKmf_Check() As Boolean
            Return CInt(mobjcommDB.ExecuteScalar("SELECT COUNT(*) FROM KMF WHERE KAISYA = @p0 AND CD = @p1", mintKaisya, mlngCd)) > 0
        End Function

        ''' <summary>strSQL の結果を mDBTable に足す。</summary>
        Public Sub fncSQL_DataTable_EXEC(strSQL As String)
            mobjcommDB.FillTable(mDBTable, strSQL)
        End Sub
    End Class

End Namespace
