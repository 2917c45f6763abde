' 会社ライブラリ clsQFLA（受注系業務ライブラリ）の代替: 受注伝票の登録・変更・削除・読み出し。
Imports System.Reflection

Namespace clsQFLA

    ''' <summary>
    ''' 受注伝票を JYTZM（明細 1 行 = 1 レコード、GYO = 1..n）と JUTZT（商品名）に保存する。
    ''' JYTZM の列は JucyuDetail の各フィールド（strSNM を除く）から作る。
    ''' </summary>
    Public Class JucyuService
        Private ReadOnly _commDB As clsCommDB.mclsCommDB
        Private ReadOnly _kaisya As Integer

        ''' <summary>JYTZM の列になる JucyuDetail のフィールド（strSNM は JUTZT）。</summary>
        Private Shared ReadOnly LineFields As FieldInfo() =
            GetType(JucyuDetail).GetFields().Where(Function(f) f.Name <> NameOf(JucyuDetail.strSNM)).ToArray()

        Public Sub New(commDB As clsCommDB.mclsCommDB)
            _commDB = commDB
            _kaisya = Kaisya(commDB)
        End Sub

        ''' <summary>新しい伝票の明細を登録する。</summary>
        Public Sub SaveNewData(denp As JucyuDenp)
            _commDB.RunInTransaction(Sub() InsertLines(denp))
        End Sub

        ''' <summary>伝票 (SDate, Tenpo, SeqNo) の明細を denp の明細で置き換える。</summary>
        Public Sub UpdateData(denp As JucyuDenp)
            _commDB.RunInTransaction(
                Sub()
                    For Each table In {"JYTZM", "JUTZT"}
                        _commDB.ExecuteNonQuery($"DELETE FROM {table} WHERE KAISYA = @p0 AND S_DATE = @p1 AND TENPO = @p2 AND SEQ = @p3",
                                                _kaisya, denp.SDate, denp.Tenpo, denp.SeqNo)
                    Next
                    InsertLines(denp)
                End Sub)
        End Sub

        ''' <summary>伝票 (SDate, Tenpo, Denp) の明細に削除日（今日）を付ける。</summary>
        Public Sub DeleteData(denp As JucyuDenp)
            _commDB.RunInTransaction(
                Sub() _commDB.ExecuteNonQuery("UPDATE JYTZM SET DELDATE = @p0 WHERE KAISYA = @p1 AND S_DATE = @p2 AND TENPO = @p3 AND DENP = @p4 AND DELDATE = 0",
                                              CInt(Today.ToString("yyyyMMdd")), _kaisya, denp.SDate, denp.Tenpo, denp.Denp))
        End Sub

        ''' <summary>伝票 (sdate, tenpo, seqNo) の削除されていない明細を行順に（商品名は JUTZT から）。</summary>
        Public Function GetData(sdate As Integer, tenpo As Integer, seqNo As Integer) As JucyuDenp
            Dim sql = "SELECT M.*, NVL(T.SNM, '') AS SNM FROM JYTZM M LEFT JOIN JUTZT T ON T.KAISYA = M.KAISYA" &
                      " AND T.S_DATE = M.S_DATE AND T.TENPO = M.TENPO AND T.SEQ = M.SEQ AND T.GYO = M.GYO" &
                      " WHERE M.KAISYA = @p0 AND M.S_DATE = @p1 AND M.TENPO = @p2 AND M.SEQ = @p3 AND M.DELDATE = 0 ORDER BY M.GYO"
            Return New JucyuDenp(sdate, tenpo, seqNo, New JucyuDetailList(Query(Of JucyuDetail)(_commDB, sql, _kaisya, sdate, tenpo, seqNo)))
        End Function

        ''' <summary>
        ''' 伝票番号 denp の伝票（受注日・店舗・連番と伝票番号だけ）。明細が全て削除された伝票も含む:
        ''' その伝票は GetData が明細なしで返し、呼び出し側が「明細行はありません」で断る。
        ''' </summary>
        Public Function GetDenpList(denp As Long) As IEnumerable(Of JucyuDenp)
            Dim keys = Query(Of JucyuDetail)(_commDB,
                "SELECT DISTINCT S_DATE, TENPO, SEQ FROM JYTZM" &
                " WHERE KAISYA = @p0 AND DENP = @p1 ORDER BY S_DATE, TENPO, SEQ", _kaisya, denp)
            Return keys.Select(Function(k) New JucyuDenp With {.SDate = k.intS_DATE, .Tenpo = k.intTENPO, .SeqNo = k.intSEQ, .Denp = denp}).ToList()
        End Function

        ''' <summary>明細を GYO 1..n で挿入する。キーは伝票のもの、会社は初期設定のもの。</summary>
        Private Sub InsertLines(denp As JucyuDenp)
            Dim columns = String.Join(", ", LineFields.Select(Function(f) ColumnOf(f.Name)))
            Dim params = String.Join(", ", LineFields.Select(Function(f, i) "@p" & i))
            Dim gyo = 0
            For Each line In denp.Details
                gyo += 1
                line.intKAISYA = _kaisya
                line.intS_DATE = denp.SDate
                line.intTENPO = denp.Tenpo
                line.intSEQ = denp.SeqNo
                line.intGYO = gyo
                line.intDELDATE = 0
                Dim values = LineFields.Select(Function(f) ToDb(f.GetValue(line))).ToArray()
                _commDB.ExecuteNonQuery($"INSERT INTO JYTZM ({columns}) VALUES ({params})", values)
                _commDB.ExecuteNonQuery("INSERT INTO JUTZT (KAISYA, S_DATE, TENPO, SEQ, GYO, SNM) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                                        _kaisya, denp.SDate, denp.Tenpo, denp.SeqNo, gyo, If(line.strSNM, ""))
            Next
        End Sub

        ''' <summary>列挙は整数、Nothing の文字列は空文字にして渡す。</summary>
        Private Shared Function ToDb(value As Object) As Object
            If TypeOf value Is [Enum] Then Return Convert.ToInt32(value)
            Return If(value, "")
        End Function
    End Class

End Namespace
