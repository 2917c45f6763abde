Imports Frm受注書類印刷QF

Partial Public Class frmH1401QF

    ''' <summary>
    ''' 受注書類作成: one report per copy of each kind (出荷伝票, 受注伝票, 直送伝票) from the stored
    ''' slip.
    ''' </summary>
    Private Function CreateReports(denp As clsQFLA.JucyuDenp, shipment As Integer, order As Integer, directOrder As Integer) As IEnumerable(Of Report)
        Dim reports As New List(Of Report)
        If denp Is Nothing OrElse denp.Count = 0 Then Return reports

        Dim kyaku = New clsQFLA.KmfDao(gobjCommDB).FindByCd(denp.Kyaku)
        ' Each line carries the whole slip's subtotal and tax, as ToJyucyuServiceData copies them
        ' onto every detail, so the first line's values serve for the header.
        Dim first = denp.Details.First()
        ' A count of zero or less adds no report of that kind. Example: shipment 2, order 1,
        ' directOrder 0 gives two 出荷伝票 and one 受注伝票.
        For Each kind In {("出荷伝票", shipment), ("受注伝票", order), ("直送伝票", directOrder)}
            For copy = 1 To kind.Item2
                Dim rpt As New Report With {.Kind = kind.Item1, .Denp = denp.Denp, .SDate = denp.SDate,
                    .KyakuName = If(kyaku.HasValue, kyaku.Value.mstrNM, ""),
                    .Subtotal = first.decKEI, .Tax = first.decZEI, .Total = first.decKEI + first.decZEI}
                For Each line In denp.Details
                    ' Memo lines print their memo text as the name, and other lines print the
                    ' product name.
                    rpt.Lines.Add(New ReportLine With {.Jan = line.lngJAN, .Kosu = line.decKOSU, .Urkin = line.decURKIN,
                        .Urkei = line.decURKEN, .Name = If(line.MeisaiKubn = clsQFLA.MeisaiKubn.メモ, line.strMEMO1, line.strSNM)})
                Next
                reports.Add(rpt)
            Next
        Next
        Return reports
    End Function

End Class
