' 会社ライブラリ clsQFLA（受注系業務ライブラリ）の代替: マスタ・予約・受注明細の読み出し（DAO）。
Imports System.Reflection
Imports System.Text.RegularExpressions

Namespace clsQFLA

    ''' <summary>DAO の共通処理。</summary>
    Friend Module DaoHelper

        ''' <summary>会社コード（初期設定の Xml会社）</summary>
        Friend Function Kaisya(commDB As clsCommDB.mclsCommDB) As Integer
            Return CInt(commDB.Xml初期設定.Xml会社)
        End Function

        ''' <summary>フィールド名から型の接頭辞（m + int/lng/dec/str）を除いた列名。例: mstrNM → NM</summary>
        Friend Function ColumnOf(fieldName As String) As String
            Return Regex.Replace(fieldName, "^m?(int|lng|dec|str)", "")
        End Function

        ''' <summary>各行を T に写す（列は同名か、型の接頭辞を除くと同名になるフィールドへ）。</summary>
        Friend Function Query(Of T)(commDB As clsCommDB.mclsCommDB, sql As String, ParamArray args() As Object) As List(Of T)
            Return commDB.ExecuteQuery(Of T)(sql, args).ToList()
        End Function

        ''' <summary>先頭の 1 件、無ければ Nothing。</summary>
        Friend Function FindOne(Of T As Structure)(commDB As clsCommDB.mclsCommDB, sql As String, ParamArray args() As Object) As T?
            For Each item In Query(Of T)(commDB, sql & " LIMIT 1", args)
                Return item
            Next
            Return Nothing
        End Function

        ''' <summary>LIKE の前方一致パターン（% _ \ はそのままの文字として扱う）。</summary>
        Friend Function StartsWithPattern(text As String) As String
            Return text.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_") & "%"
        End Function
    End Module

    ''' <summary>部門マスタ</summary>
    Public Class BumonDao
        Private ReadOnly _commDB As clsCommDB.mclsCommDB

        Public Sub New(commDB As clsCommDB.mclsCommDB)
            _commDB = commDB
        End Sub

        Public Function Find(cd As Integer) As clsBUMON.mclsBUMON.Data?
            Return FindOne(Of clsBUMON.mclsBUMON.Data)(_commDB,
                "SELECT * FROM BUMON WHERE KAISYA = @p0 AND CD = @p1", Kaisya(_commDB), cd)
        End Function
    End Class

    ''' <summary>顧客マスタ</summary>
    Public Class KmfDao
        Private ReadOnly _commDB As clsCommDB.mclsCommDB

        Public Sub New(commDB As clsCommDB.mclsCommDB)
            _commDB = commDB
        End Sub

        ''' <summary>顧客コード（CD）で探す。</summary>
        Public Function FindByCd(cd As Long) As clsKMF.mclsKMF.Data?
            Return Find("CD", cd)
        End Function

        ''' <summary>コーナーコード（CCD）で探す。同じ CCD が複数あれば CD の小さいもの。</summary>
        Public Function FindByCcd(ccd As Long) As clsKMF.mclsKMF.Data?
            Return Find("CCD", ccd)
        End Function

        Private Function Find(keyColumn As String, key As Long) As clsKMF.mclsKMF.Data?
            Return FindOne(Of clsKMF.mclsKMF.Data)(_commDB,
                $"SELECT * FROM KMF WHERE KAISYA = @p0 AND {keyColumn} = @p1 ORDER BY CD", Kaisya(_commDB), key)
        End Function
    End Class

    ''' <summary>その他名マスタ</summary>
    Public Class SnameDao
        Private ReadOnly _commDB As clsCommDB.mclsCommDB

        Public Sub New(commDB As clsCommDB.mclsCommDB)
            _commDB = commDB
        End Sub

        Public Function Find(mainKey As Integer, cd As Integer) As clsSNAME.mclsSNAME.Data?
            Return FindOne(Of clsSNAME.mclsSNAME.Data)(_commDB,
                "SELECT * FROM SNAME WHERE KAISYA = @p0 AND MAINKEY = @p1 AND CD = @p2",
                Kaisya(_commDB), mainKey, cd)
        End Function
    End Class

    ''' <summary>依頼主マスタ</summary>
    Public Class IrkmfDao
        Private ReadOnly _commDB As clsCommDB.mclsCommDB

        Public Sub New(commDB As clsCommDB.mclsCommDB)
            _commDB = commDB
        End Sub

        Public Function Find(cd As Long) As clsIRKMF.mclsIRKMF.DataM?
            Return FindOne(Of clsIRKMF.mclsIRKMF.DataM)(_commDB,
                "SELECT * FROM IRKMF WHERE KAISYA = @p0 AND CD = @p1", Kaisya(_commDB), cd)
        End Function
    End Class

    ''' <summary>商品マスタ。syohnTenpoLock が 0 以外なら指定の店舗の商品だけ、0 ならどの店舗の商品でもよい。</summary>
    Public Class SyohnDao
        Private ReadOnly _commDB As clsCommDB.mclsCommDB
        Private ReadOnly _tenpoLock As Integer

        Public Sub New(commDB As clsCommDB.mclsCommDB, syohnTenpoLock As Integer)
            _commDB = commDB
            _tenpoLock = syohnTenpoLock
        End Sub

        ''' <summary>
        ''' JAN の商品。店舗を限らないときは削除されていないものを先に、店舗の小さい順で 1 件。
        ''' 削除済（mintDELDATE &lt;&gt; 0）の商品もそのまま返す（呼び出し側が断る）。
        ''' </summary>
        Public Function Find(tenpo As Integer, jan As Long) As clsSYOHN.mclsSYOHN.Data?
            Return FindOne(Of clsSYOHN.mclsSYOHN.Data)(_commDB,
                "SELECT * FROM SYOHN WHERE KAISYA = @p0 AND CD = @p1" &
                " AND (@p2 = 0 OR TENPO = @p3) ORDER BY DELDATE <> 0, TENPO", Kaisya(_commDB), jan, _tenpoLock, tenpo)
        End Function
    End Class

    ''' <summary>品番検索。店舗の限り方は SyohnDao と同じ。</summary>
    Public Class HinbanDao
        Private ReadOnly _commDB As clsCommDB.mclsCommDB
        Private ReadOnly _tenpoLock As Integer

        Public Sub New(commDB As clsCommDB.mclsCommDB, syohnTenpoLock As Integer)
            _commDB = commDB
            _tenpoLock = syohnTenpoLock
        End Sub

        ''' <summary>品番が hinban で始まる削除されていない商品（JAN ごとに 1 件、仕入先名つき）を品番・JAN 順に。</summary>
        Public Function SearchFor(tenpo As Integer, hinban As String) As IEnumerable(Of HinbanDto)
            Dim sql = "SELECT S.CD AS lngJAN, S.NM AS strSNM, S.HINBAN AS strHINBAN, S.COLOR AS strCOLOR," &
                      " S.SIIRE AS intSIIRE, NVL(M.NM, '') AS strSIIRENM, S.TEIKA AS decTEIKA" &
                      " FROM SYOHN S LEFT JOIN SIIRE M ON M.KAISYA = S.KAISYA AND M.CD = S.SIIRE" &
                      " WHERE S.KAISYA = @p0 AND S.HINBAN LIKE @p1 AND S.DELDATE = 0" &
                      " AND S.TENPO = (SELECT MIN(X.TENPO) FROM SYOHN X WHERE X.KAISYA = S.KAISYA AND X.CD = S.CD" &
                      " AND X.DELDATE = 0 AND (@p2 = 0 OR X.TENPO = @p3))" &
                      " ORDER BY S.HINBAN, S.CD"
            Return _commDB.ExecuteQuery(Of HinbanDto)(sql, Kaisya(_commDB), StartsWithPattern(hinban), _tenpoLock, tenpo)
        End Function
    End Class

    ''' <summary>顧客売価区分ごとの商品単価・掛率（SYRITU）。</summary>
    Public Class SyrituDao
        Private ReadOnly _commDB As clsCommDB.mclsCommDB

        ''' <summary>単価表 1 件: 固定単価（税抜・税込）か掛率（%）。</summary>
        Public Structure Data
            Public mdecUKIN As Decimal
            Public mdecUKINS As Decimal
            Public mdecRITU As Decimal
        End Structure

        Public Sub New(commDB As clsCommDB.mclsCommDB)
            _commDB = commDB
        End Sub

        Public Function Find(jan As Long, baikaKubn As Integer) As Data?
            Return FindOne(Of Data)(_commDB,
                "SELECT * FROM SYRITU WHERE KAISYA = @p0 AND JAN = @p1 AND BAIKAKUBN = @p2", Kaisya(_commDB), jan, baikaKubn)
        End Function
    End Class

    ''' <summary>予約商品（YSYO）。</summary>
    Public Class YsyoDao
        Private ReadOnly _commDB As clsCommDB.mclsCommDB

        Public Sub New(commDB As clsCommDB.mclsCommDB)
            _commDB = commDB
        End Sub

        ''' <summary>予約管理番号 denp の予約。</summary>
        Public Function Find(denp As Integer) As clsYSYO.mclsYSYO.DataM?
            Return FindOne(Of clsYSYO.mclsYSYO.DataM)(_commDB,
                "SELECT * FROM YSYO WHERE KAISYA = @p0 AND DENP = @p1", Kaisya(_commDB), denp)
        End Function

        ''' <summary>受注日 sdate に受けられる商品 jan の残のある予約（予約期間が sdate を含むもの）。</summary>
        Public Function SearchForZan(jan As Long, sdate As Integer) As IEnumerable(Of YsyoDto)
            Return SearchForZan(jan, 0, sdate, sdate, "")
        End Function

        ''' <summary>
        ''' 残（予約数 − 受注済数）のある予約。code: 商品 JAN、sdateFrom〜sdateTo: 予約開始日の範囲、
        ''' endDate: この日まで予約期間が続くもの、hinban: 品番の前方一致。0 や空欄はその条件なし。
        ''' </summary>
        Public Function SearchForZan(code As Long, sdateFrom As Integer, sdateTo As Integer, endDate As Integer, hinban As String) As IEnumerable(Of YsyoDto)
            Dim sql = "SELECT Y.DENP, Y.CD, NVL(S.NM, '') AS NM, NVL(S.HINBAN, '') AS HINBAN, NVL(S.COLOR, '') AS COLOR," &
                      " Y.SDATE, Y.EDATE, Y.UKIN, Y.KOSU, NVL(J.KOSU, 0) AS SUMIKOSU" &
                      " FROM YSYO Y" &
                      " LEFT JOIN SYOHN S ON S.KAISYA = Y.KAISYA AND S.CD = Y.CD" &
                      "   AND S.TENPO = (SELECT MIN(X.TENPO) FROM SYOHN X WHERE X.KAISYA = Y.KAISYA AND X.CD = Y.CD)" &
                      " LEFT JOIN (SELECT YSYODENP, SUM(KOSU) AS KOSU FROM JYTZM WHERE KAISYA = @p0 AND DELDATE = 0" &
                      "   GROUP BY YSYODENP) J ON J.YSYODENP = Y.DENP" &
                      " WHERE Y.KAISYA = @p0 AND (@p1 = 0 OR Y.CD = @p1)" &
                      " AND Y.SDATE >= @p2 AND (@p3 = 0 OR Y.SDATE <= @p3) AND (@p4 = 0 OR Y.EDATE >= @p4)" &
                      " AND (@p5 = '' OR S.HINBAN LIKE @p6)" &
                      " AND Y.KOSU - NVL(J.KOSU, 0) > 0" &
                      " ORDER BY Y.SDATE, Y.DENP"
            hinban = If(hinban, "").Trim()
            Return _commDB.ExecuteQuery(Of YsyoDto)(sql, Kaisya(_commDB), code, sdateFrom, sdateTo, endDate, hinban, StartsWithPattern(hinban))
        End Function
    End Class

    ''' <summary>受注明細（JYTZM）の集計。</summary>
    Public Class JytzmDao
        Private ReadOnly _commDB As clsCommDB.mclsCommDB

        Public Sub New(commDB As clsCommDB.mclsCommDB)
            _commDB = commDB
        End Sub

        ''' <summary>予約 ysyoDenp を引き当てた有効な受注明細の数量の合計。</summary>
        Public Function GetYoyakuKosu(ysyoDenp As Integer) As Decimal
            Return CDec(_commDB.ExecuteScalar("SELECT NVL(SUM(KOSU), 0) FROM JYTZM WHERE KAISYA = @p0 AND YSYODENP = @p1 AND DELDATE = 0",
                                              Kaisya(_commDB), ysyoDenp))
        End Function
    End Class

End Namespace
