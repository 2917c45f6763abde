' 会社ライブラリ clsSYOHN（商品マスタ SYOHN のテーブルクラス）の代替。
Namespace clsSYOHN

    Public Class mclsSYOHN

        ''' <summary>商品 1 件（clsQFLA.SyohnDao が返す）。各フィールドは SYOHN の同名列（型の接頭辞を除く）。</summary>
        Public Structure Data
            Public mstrNM As String
            Public mstrHINBAN As String
            Public mstrCOLOR As String
            Public mintCOLONO As Integer
            Public mstrSSIZE As String
            Public mintSIZENO As Integer
            Public mintBUMON As Integer
            ''' <summary>売上消費税区分 0:外税 1:内税 2:非課税 9:部門に従う</summary>
            Public mintURITAX As Integer
            Public mdecUKIN As Decimal
            Public mdecUKINS As Decimal
            Public mdecDKIN As Decimal
            Public mdecDKINS As Decimal
            Public mdecTEIKA As Decimal
            Public mstrOPEN1 As String
            Public mdecZKOSU As Decimal
            Public mdecIRISUU As Decimal
            Public mintTANI As Integer
            Public mstrMEMO As String
            Public mintSETKUB As Integer
            Public mintSIIRE As Integer
            Public mintMAKER As Integer
            Public mintITAK As Integer
            Public mintKISETU As Integer
            ''' <summary>削除日（0 = 有効）</summary>
            Public mintDELDATE As Integer
        End Structure
    End Class

End Namespace
