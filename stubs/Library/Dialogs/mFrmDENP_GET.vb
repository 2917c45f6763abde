' Stand-in for the company's slip lookup screen FrmDENP_GET.mFrmDENP_GET: lists the stored order
' slips (JYTZM, not deleted) that match the conditions it is given and returns the key of the
' chosen one. Created once by the program and shown many times.
Imports System.Data
Imports MySqlConnector

Namespace FrmDENP_GET

    Public Class mFrmDENP_GET
        Inherits Dialogs.ListDialog

        Public mcnnMate As MySqlConnection
        Public gintInMode As Integer
        Public gintInDenpNo As Integer
        Public gintInIKaisya As Integer
        ' The conditions below: 0 (or 99999999 for dates and the slip number) means any.
        Public gintIn区分 As Integer
        Public gintIn処理日付 As Integer
        Public gintIn伝票日付 As Integer
        Public gintIn店舗 As Integer
        Public gintInInitSearch As Integer
        Public glngIn担当者 As Long
        Public glngIn顧客 As Long
        Public gintIn伝票番号 As Long
        ''' <summary>Store names (CD, NM) for the list.</summary>
        Public gdtbTENPO As DataTable
        Public gdtbTANTO As DataTable
        Public gdtbBUMON As DataTable
        Public gdtbSIIRE As DataTable

        Public gblnOutFlag As Boolean
        Public gintOut区分 As Integer
        Public gintOut店舗 As Integer
        Public gintOut処理日付 As Integer
        Public gintOut連番 As Integer

        Public Sub New()
            MyBase.New("伝票検索")
            Width = 800
        End Sub

        Protected Overrides Sub ClearOutputs()
            gblnOutFlag = False
            gintOut区分 = 0
            gintOut店舗 = 0
            gintOut処理日付 = 0
            gintOut連番 = 0
        End Sub

        Private Shared Function AnyIf99999999(value As Long) As Long
            Return If(value = 99999999, 0, value)
        End Function

        Protected Overrides Function Query() As DataTable
            Const sql = "SELECT Z.S_DATE AS 処理日付, Z.TENPO AS 店舗, Z.SEQ AS 連番," &
                " Z.DENP AS 伝票番号, Z.KUBN AS 区分, Z.DDATE AS 伝票日付, Z.KYAKU AS 顧客," &
                " IFNULL(K.NM, '') AS 顧客名, COUNT(*) AS 行数, SUM(Z.URKEN) AS 合計" &
                " FROM JYTZM Z LEFT JOIN KMF K ON K.KAISYA = Z.KAISYA AND K.CD = Z.KYAKU" &
                " WHERE Z.KAISYA = @kaisya AND Z.DELDATE = 0" &
                " AND (@kubn = 0 OR Z.KUBN = @kubn) AND (@tenpo = 0 OR Z.TENPO = @tenpo)" &
                " AND (@sdate = 0 OR Z.S_DATE = @sdate) AND (@ddate = 0 OR Z.DDATE = @ddate)" &
                " AND (@denp = 0 OR Z.DENP = @denp) AND (@tanto = 0 OR Z.TANTO = @tanto)" &
                " AND (@kyaku = 0 OR Z.KYAKU = @kyaku)" &
                " GROUP BY Z.S_DATE, Z.TENPO, Z.SEQ, Z.DENP, Z.KUBN, Z.DDATE, Z.KYAKU, K.NM" &
                " ORDER BY Z.S_DATE DESC, Z.TENPO, Z.SEQ"
            Dim table As New DataTable
            Using cmd As New MySqlCommand(sql, mcnnMate)
                With cmd.Parameters
                    .AddWithValue("@kaisya", gintInIKaisya)
                    .AddWithValue("@kubn", gintIn区分)
                    .AddWithValue("@tenpo", gintIn店舗)
                    .AddWithValue("@sdate", AnyIf99999999(gintIn処理日付))
                    .AddWithValue("@ddate", AnyIf99999999(gintIn伝票日付))
                    .AddWithValue("@denp", AnyIf99999999(gintIn伝票番号))
                    .AddWithValue("@tanto", glngIn担当者)
                    .AddWithValue("@kyaku", glngIn顧客)
                End With
                Using adapter As New MySqlDataAdapter(cmd)
                    adapter.Fill(table)
                End Using
            End Using
            table.Columns.Add("店舗名", GetType(String)).SetOrdinal(2)
            For Each row As DataRow In table.Rows
                row("店舗名") = StoreName(CInt(row("店舗")))
            Next
            Return table
        End Function

        Private Function StoreName(cd As Integer) As String
            If gdtbTENPO Is Nothing Then Return ""
            Dim found = gdtbTENPO.Select("CD = " & cd.ToString)
            Return If(found.Length = 0, "", found(0)("NM").ToString)
        End Function

        Protected Overrides Sub Choose(row As DataRow)
            gintOut区分 = CInt(row("区分"))
            gintOut店舗 = CInt(row("店舗"))
            gintOut処理日付 = CInt(row("処理日付"))
            gintOut連番 = CInt(row("連番"))
            gblnOutFlag = True
        End Sub
    End Class

End Namespace
