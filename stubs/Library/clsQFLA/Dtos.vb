' 会社ライブラリ clsQFLA（受注系業務ライブラリ）の代替: 受注伝票・予約・品番検索のデータ。
Namespace clsQFLA

    ''' <summary>
    ''' 受注明細 1 行（JYTZM の 1 行。各フィールドは型の接頭辞を除いた名前の列、MeisaiKubn は MEISAIKUBN、
    ''' strSNM だけは JUTZT.SNM）。伝票の見出しの値は各行に写しを持つ。
    ''' </summary>
    Public Class JucyuDetail
        ' キー
        Public intKAISYA As Integer
        Public intS_DATE As Integer
        Public intTENPO As Integer
        Public intSEQ As Integer
        Public intGYO As Integer
        ' 伝票の見出し
        Public intKUBN As Integer
        Public MeisaiKubn As MeisaiKubn
        Public lngKYAKU As Long
        Public lngCCD As Long
        Public intDDATE As Integer
        Public lngDENP As Long
        Public lngTANTO As Long
        Public lngJYTANTO As Long
        Public decKEI As Decimal
        Public decZEI As Decimal
        Public intDIKUBN As Integer
        Public intHSKUBN As Integer
        Public strKTANTO As String = ""
        Public lngNH_KYAKU As Long
        Public strNH_NM As String = ""
        Public strNH_TEL As String = ""
        Public strNH_ZIPCD As String = ""
        Public strNH_ADDR1 As String = ""
        Public strNH_ADDR2 As String = ""
        Public strNH_ADDR3 As String = ""
        Public lngIR_KYAKU As Long
        Public strIR_NM As String = ""
        Public strIR_TEL As String = ""
        Public strIR_ZIPCD As String = ""
        Public strIR_ADDR1 As String = ""
        Public strIR_ADDR2 As String = ""
        Public strIR_ADDR3 As String = ""
        Public strMEMO4 As String = ""
        ' 明細
        Public intBGYO As Integer
        Public lngJAN As Long
        Public decKOSU As Decimal
        Public decRITU As Decimal
        Public intTKUBN As Integer
        Public intHKUBN As Integer
        Public intNODATE As Integer
        Public intTTIME As Integer
        Public intTAXKUBN As Integer
        Public intBUMON As Integer
        Public strHINBAN As String = ""
        Public strCOLONAME As String = ""
        Public strSIZENAME As String = ""
        Public decIRISUU As Decimal
        Public decHAKOSUU As Decimal
        Public intTANI As Integer
        Public strTANINM As String = ""
        Public decTEIKA As Decimal
        Public strOPEN1 As String = ""
        Public strSNM As String = ""
        Public intMKUBN As Integer
        Public intSIIRE As Integer
        Public intMAKER As Integer
        Public intITAK As Integer
        Public intKISETU As Integer
        Public decDKIN As Decimal
        Public decDKINS As Decimal
        Public decUKIN As Decimal
        Public decUKINS As Decimal
        Public decURKIN As Decimal
        Public decURKINS As Decimal
        Public strMEMO1 As String = ""
        Public decDKEI As Decimal
        Public decDKEIS As Decimal
        Public decUKEI As Decimal
        Public decUKEIS As Decimal
        Public decURKEN As Decimal
        Public decURKES As Decimal
        Public intUTIME As Integer
        Public intYSYODENP As Integer
        Public intDELDATE As Integer
        ''' <summary>売上伝票番号（売上済なら 0 以外）</summary>
        Public lngURDENP As Long
        ''' <summary>発注確定済なら 0 以外</summary>
        Public intHACYUKAKU As Integer
    End Class

    ''' <summary>伝票の明細行の並び。</summary>
    Public Class JucyuDetailList
        Inherits List(Of JucyuDetail)

        Public Sub New(details As List(Of JucyuDetail))
            MyBase.New(details)
        End Sub
    End Class

    ''' <summary>受注伝票: キー（受注日・店舗・連番）と明細行。見出しの値は先頭の明細行から取る。</summary>
    Public Class JucyuDenp
        Public Property SDate As Integer
        Public Property Tenpo As Integer
        Public Property SeqNo As Integer
        ''' <summary>伝票番号</summary>
        Public Property Denp As Long
        Public Property GAMEN_ID As String = ""
        Public ReadOnly Property Details As JucyuDetailList

        Public ReadOnly Property Kubn As Integer
        Public ReadOnly Property Kyaku As Long
        Public ReadOnly Property NohinKyaku As Long
        Public ReadOnly Property NohinName As String = ""
        Public ReadOnly Property NohinTel As String = ""
        Public ReadOnly Property NohinZipCd As String = ""
        Public ReadOnly Property NohinAddr1 As String = ""
        Public ReadOnly Property NohinAddr2 As String = ""
        Public ReadOnly Property NohinAddr3 As String = ""
        Public ReadOnly Property IraiKyaku As Long
        Public ReadOnly Property IraiName As String = ""
        Public ReadOnly Property IraiTel As String = ""
        Public ReadOnly Property IraiZipCd As String = ""
        Public ReadOnly Property IraiAddr1 As String = ""
        Public ReadOnly Property IraiAddr2 As String = ""
        Public ReadOnly Property IraiAddr3 As String = ""
        Public ReadOnly Property Tanto As Long
        ''' <summary>受注担当者</summary>
        Public ReadOnly Property ReceiveTanto As Long
        ''' <summary>客先担当者</summary>
        Public ReadOnly Property KTanto As String = ""
        Public ReadOnly Property DIKubn As Integer
        Public ReadOnly Property HSKubn As Integer
        ''' <summary>摘要</summary>
        Public ReadOnly Property Memo As String = ""

        Public Sub New()
            Details = New JucyuDetailList(New List(Of JucyuDetail))
        End Sub

        Public Sub New(sdate As Integer, tenpo As Integer, seqNo As Integer, details As JucyuDetailList)
            Me.SDate = sdate
            Me.Tenpo = tenpo
            Me.SeqNo = seqNo
            Me.Details = details
            If details.Count = 0 Then Return
            With details(0)
                Denp = .lngDENP
                Kubn = .intKUBN
                Kyaku = .lngKYAKU
                NohinKyaku = .lngNH_KYAKU
                NohinName = .strNH_NM
                NohinTel = .strNH_TEL
                NohinZipCd = .strNH_ZIPCD
                NohinAddr1 = .strNH_ADDR1
                NohinAddr2 = .strNH_ADDR2
                NohinAddr3 = .strNH_ADDR3
                IraiKyaku = .lngIR_KYAKU
                IraiName = .strIR_NM
                IraiTel = .strIR_TEL
                IraiZipCd = .strIR_ZIPCD
                IraiAddr1 = .strIR_ADDR1
                IraiAddr2 = .strIR_ADDR2
                IraiAddr3 = .strIR_ADDR3
                Tanto = .lngTANTO
                ReceiveTanto = .lngJYTANTO
                KTanto = .strKTANTO
                DIKubn = .intDIKUBN
                HSKubn = .intHSKUBN
                Memo = .strMEMO4
            End With
        End Sub

        ''' <summary>明細行の数</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return Details.Count
            End Get
        End Property

        ''' <summary>売上伝票番号（売上済の行があればその番号、無ければ 0）</summary>
        Public ReadOnly Property SalesDenpNo As Long
            Get
                Return If(Details.Count = 0, 0, Details.Max(Function(d) d.lngURDENP))
            End Get
        End Property

        ''' <summary>発注確定済の行があれば True</summary>
        Public Function hasFixedOrder() As Boolean
            Return Details.Any(Function(d) d.intHACYUKAKU <> 0)
        End Function
    End Class

    ''' <summary>予約商品（YsyoDao.SearchForZan の 1 件）。</summary>
    Public Class YsyoDto
        ''' <summary>予約管理番号</summary>
        Public Property DENP As Integer
        ''' <summary>商品 JAN</summary>
        Public Property CD As Long
        Public Property NM As String
        Public Property HINBAN As String
        Public Property COLOR As String
        ''' <summary>予約期間（開始・終了 yyyymmdd）</summary>
        Public Property SDATE As Integer
        Public Property EDATE As Integer
        Public Property UKIN As Decimal
        ''' <summary>予約数</summary>
        Public Property KOSU As Decimal
        ''' <summary>受注済数（この予約を引き当てた有効な受注明細の数量の合計）</summary>
        Public Property SUMIKOSU As Decimal
    End Class

    ''' <summary>品番検索（HinbanDao.SearchFor）の 1 件。</summary>
    Public Class HinbanDto
        Public Property lngJAN As Long
        Public Property strSNM As String
        Public Property strHINBAN As String
        Public Property strCOLOR As String
        Public Property intSIIRE As Integer
        Public Property strSIIRENM As String
        Public Property decTEIKA As Decimal
    End Class

End Namespace
