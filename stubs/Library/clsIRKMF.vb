' 会社ライブラリ clsIRKMF（依頼主マスタ IRKMF のテーブルクラス）の代替。
Namespace clsIRKMF

    Public Class mclsIRKMF

        ''' <summary>依頼主 1 件（clsQFLA.IrkmfDao が返す）。</summary>
        Public Structure DataM
            Public mstrNM As String
            Public mstrTEL As String
            Public mstrZIPCD As String
            Public mstrADDR1 As String
            Public mstrADDR2 As String
            Public mstrADDR3 As String
        End Structure
    End Class

End Namespace
