' 会社ライブラリ clsQFLA（受注系業務ライブラリ）の代替: 端数処理・日付補完・消費税と合計の計算。
Namespace clsQFLA

    ''' <summary>合計計算に使う明細行の値。</summary>
    Public Interface ITotalCalculable
        ''' <summary>数量</summary>
        Property Kosu As Decimal
        ''' <summary>消費税区分 0:外税 1:内税 2:非課税</summary>
        Property TaxKubn As Integer
        ''' <summary>原価単価（消費税区分に合わせた税抜/税込）</summary>
        Property Dkin As Decimal
        ''' <summary>売上金額（消費税区分に合わせた税抜/税込）</summary>
        Property Urkei As Decimal
    End Interface

    ''' <summary>端数処理。mode 0:四捨五入 1:切り捨て 2:切り上げ（いずれも 0 から見て）。</summary>
    Public Class Rounding
        Public Function Round(value As Decimal, digits As Integer, mode As Integer) As Decimal
            Dim scale = CDec(Math.Pow(10, digits))
            Select Case mode
                Case 1
                    Return Math.Truncate(value * scale) / scale
                Case 2
                    Return Math.Sign(value) * Math.Ceiling(Math.Abs(value) * scale) / scale
                Case Else
                    Return Math.Round(value, digits, MidpointRounding.AwayFromZero)
            End Select
        End Function
    End Class

    ''' <summary>
    ''' 入力途中の日付を yyyymmdd に補う。d / dd = 今月の日、mmdd = 今年、yymmdd、yyyymmdd
    ''' （"/" 区切りの y/m/d・m/d も可）。空欄は 0、読めない入力は日付でない数 99999999。
    ''' </summary>
    Public Class DateComplement
        Private Const NotADate As Integer = 99999999
        Private ReadOnly _text As String

        Public Sub New(value As Object)
            _text = If(value Is Nothing, "", value.ToString().Trim())
        End Sub

        Public Function Complement() As Integer
            If _text = "" Then Return 0
            Dim parts = _text.Split("/"c)
            If parts.Length > 3 OrElse parts.Any(Function(p) p = "" OrElse p.Any(Function(c) c < "0"c OrElse c > "9"c)) Then Return NotADate
            If parts.Length = 1 Then
                ' 区切りなし: 桁数で日・月日・年月日に分ける
                Dim s = parts(0)
                Select Case s.Length
                    Case 1, 2 : parts = {s}
                    Case 3, 4 : parts = {s.Substring(0, s.Length - 2), s.Substring(s.Length - 2)}
                    Case 6 : parts = {s.Substring(0, 2), s.Substring(2, 2), s.Substring(4)}
                    Case 8 : parts = {s.Substring(0, 4), s.Substring(4, 2), s.Substring(6)}
                    Case Else : Return NotADate
                End Select
            End If
            ' 右から 日・月・年。省いた月・年は今日のもの、2 桁の年は 2000 年代
            Dim n = parts.Length
            Dim d = CInt(parts(n - 1))
            Dim m = If(n >= 2, CInt(parts(n - 2)), Date.Today.Month)
            Dim y = If(n = 3, CInt(parts(0)), Date.Today.Year)
            If n = 3 AndAlso parts(0).Length <= 2 Then y += 2000
            If d > 99 OrElse m > 99 OrElse y > 9999 Then Return NotADate
            Return y * 10000 + m * 100 + d
        End Function
    End Class

    ''' <summary>伝票日付 sdate に有効な消費税率（ZEIRITU）での税計算。円未満は hasuu の端数処理。</summary>
    Public Class TaxCalculator
        Private ReadOnly _hasuu As Integer
        Private ReadOnly _bumonDao As BumonDao
        Private ReadOnly _rounding As New Rounding

        ''' <summary>税率（%）。sdate 以前で最新の S_DATE の RITU、無ければ 0。</summary>
        Public ReadOnly Property Rate As Decimal

        Public Sub New(commDB As clsCommDB.mclsCommDB, hasuu As Integer, sdate As Integer)
            _hasuu = hasuu
            _bumonDao = New BumonDao(commDB)
            Dim ritu = commDB.ExecuteScalar("SELECT RITU FROM ZEIRITU WHERE S_DATE <= @p0 ORDER BY S_DATE DESC LIMIT 1", sdate)
            Rate = If(ritu Is Nothing, 0D, CDec(ritu))
        End Sub

        ''' <summary>税抜額 amount にかかる消費税（円単位）。</summary>
        Public Function TaxOn(amount As Decimal) As Decimal
            Return _rounding.Round(amount * Rate / 100, 0, _hasuu)
        End Function

        ''' <summary>税込額 amount に含まれる消費税（円単位）。</summary>
        Public Function TaxIn(amount As Decimal) As Decimal
            Return _rounding.Round(amount * Rate / (100 + Rate), 0, _hasuu)
        End Function

        ''' <summary>税抜単価 → 税込単価（円単位）。非課税の部門はそのまま。</summary>
        Public Function GetPriceWithTax(price As Decimal, bumon As Integer) As Decimal
            If IsTaxFree(bumon) Then Return price
            Return _rounding.Round(price * (100 + Rate) / 100, 0, _hasuu)
        End Function

        ''' <summary>税込単価 → 税抜単価（円単位）。非課税の部門はそのまま。</summary>
        Public Function GetPriceWithoutTax(price As Decimal, bumon As Integer) As Decimal
            If IsTaxFree(bumon) Then Return price
            Return _rounding.Round(price * 100 / (100 + Rate), 0, _hasuu)
        End Function

        Private Function IsTaxFree(bumon As Integer) As Boolean
            Dim data = _bumonDao.Find(bumon)
            Return data.HasValue AndAlso data.Value.mintURITAX = Const_KOUTAXUTI
        End Function
    End Class

    ''' <summary>伝票の合計（フッターの 小計・消費税・合計・粗利、明細への税の按分に使う）。</summary>
    Public Class TotalCalculator
        ''' <summary>外税明細（TaxKubn 0）の Urkei の合計（税抜）。</summary>
        Public ReadOnly Property ExcludedAmount As Decimal
        ''' <summary>内税明細（TaxKubn 1）の Urkei の合計（税込）。</summary>
        Public ReadOnly Property IncludedAmount As Decimal
        ''' <summary>ExcludedAmount にかかる消費税（外税分、伝票で 1 回端数処理）。</summary>
        Public ReadOnly Property ExcludingTax As Decimal
        ''' <summary>IncludedAmount に含まれる消費税（内税分）。</summary>
        Public ReadOnly Property IncludingTax As Decimal
        ''' <summary>小計 = 全明細の Urkei の合計（外税分は税抜、内税分は税込、非課税分）。</summary>
        Public ReadOnly Property SubtotalAmount As Decimal
        ''' <summary>合計 = 小計 + 外税の消費税（内税分は小計に含まれている）。</summary>
        Public ReadOnly Property TotalAmount As Decimal
        ''' <summary>粗利 = 税抜の売上（小計 − 内税の消費税）− 税抜の原価（Dkin × Kosu、内税明細は含まれる税を除く）。</summary>
        Public ReadOnly Property GrossProfit As Decimal

        Public Sub New(lines As IEnumerable(Of ITotalCalculable), tax As TaxCalculator)
            Dim list = lines.ToList()
            ExcludedAmount = list.Where(Function(l) l.TaxKubn = Const_NOTAX).Sum(Function(l) l.Urkei)
            IncludedAmount = list.Where(Function(l) l.TaxKubn = Const_UTAX).Sum(Function(l) l.Urkei)
            ExcludingTax = tax.TaxOn(ExcludedAmount)
            IncludingTax = tax.TaxIn(IncludedAmount)
            SubtotalAmount = list.Sum(Function(l) l.Urkei)
            TotalAmount = SubtotalAmount + ExcludingTax
            Dim cost = list.Where(Function(l) l.TaxKubn <> Const_UTAX).Sum(Function(l) l.Dkin * l.Kosu)
            Dim costIncluded = list.Where(Function(l) l.TaxKubn = Const_UTAX).Sum(Function(l) l.Dkin * l.Kosu)
            GrossProfit = SubtotalAmount - IncludingTax - cost - (costIncluded - tax.TaxIn(costIncluded))
        End Sub
    End Class

End Namespace
