' Reads JYTZM rows for one kyaku value and an inclusive S_DATE range, with a name from JUTZT, and
' returns them as HistoryDto objects. The company filter is fixed when the Dao is built, and Find
' builds the SQL text that the shared mclsCommDB runs and maps.
Imports clsCommDB
Imports clsQFLA.Extensions

''' <summary>
''' 価格履歴取得Dao
''' </summary>
Public Class HistoryDao
    Private _commDB As mclsCommDB

    ''' <summary>
    ''' Read once in the constructor from the XML settings, so every Find on this instance filters
    ''' on the same company.
    ''' </summary>
    Private _kaisya As Integer

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(commDB As mclsCommDB)
        _commDB = commDB
        _kaisya = _commDB.Xml初期設定.Xml会社
    End Sub


    Public Function Find(kyaku As Long, dateFrom As Integer, dateTo As Integer) As IEnumerable(Of HistoryDto)
        Dim sql As String
        sql = " SELECT"
        sql = sql + "   JYTZM.S_DATE"
        sql = sql + "   , JYTZM.TENPO"
        sql = sql + "   , JYTZM.SEQ"
        sql = sql + "   , JYTZM.GYO"
        ' NVL turns nulls into 0, or a single space for SNM. The aliases keep each column name
        ' equal to a HistoryDto property.
        sql = sql + "   , NVL(JYTZM.JAN, 0) AS JAN"
        sql = sql + "   , NVL(JYTZM.TAXKUBN, 0) AS TAXKUBN"
        sql = sql + "   , NVL(JYTZM.KOSU, 0) AS KOSU"
        sql = sql + "   , NVL(JUTZT.SNM, ' ') AS SNM"
        sql = sql + "   , NVL(JYTZM.URKIN, 0) AS URKIN"
        sql = sql + "   , NVL(JYTZM.URKINS, 0) AS URKINS"
        sql = sql + " FROM"
        sql = sql + "   JYTZM"
        ' LEFT JOIN keeps JYTZM rows that have no matching JUTZT row; their SNM then comes back as
        ' ' '.
        sql = sql + "   LEFT JOIN JUTZT"
        sql = sql + "     ON ("
        sql = sql + "       JUTZT.KAISYA = JYTZM.KAISYA"
        sql = sql + "       AND JUTZT.S_DATE = JYTZM.S_DATE"
        sql = sql + "       AND JUTZT.TENPO = JYTZM.TENPO"
        sql = sql + "       AND JUTZT.SEQ = JYTZM.SEQ"
        sql = sql + "       AND JUTZT.GYO = JYTZM.GYO"
        sql = sql + "     )"
        sql = sql + " WHERE"
        sql = sql + "   JYTZM.KAISYA = " + CStr(_kaisya)
        sql = sql + "   AND JYTZM.KYAKU = " + CStr(kyaku)
        ' BETWEEN includes both ends, so dateFrom = dateTo returns that single day's rows.
        sql = sql + "   AND JYTZM.S_DATE BETWEEN " + CStr(dateFrom) + " AND " + CStr(dateTo)
        sql = sql + "   AND JYTZM.JAN > 0"
        sql = sql + "   AND JYTZM.BGYO = 0"
        sql = sql + "   AND JYTZM.DELDATE = 0"
        ' Newest date first, then higher SEQ first, with GYO ascending within each SEQ.
        sql = sql + " ORDER BY S_DATE DESC, SEQ DESC, GYO"

        Return _commDB.ExecuteQuery(Of HistoryDto)(sql)
    End Function
End Class
