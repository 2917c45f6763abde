' Stand-in for the company's report renderer Frm受注書類印刷QF.RptPrint (shipment, order and
' direct-order slips). The program's CreateReports fills the Report data below; Preview shows
' each report as a text page, one tab per report, in a modal window. Nothing is printed.
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms

Namespace Frm受注書類印刷QF

    ''' <summary>One slip to print.</summary>
    Public Class Report
        ''' <summary>出荷伝票, 受注伝票, 直送伝票 ...</summary>
        Public Property Kind As String = ""
        Public Property Denp As Long
        ''' <summary>yyyyMMdd</summary>
        Public Property SDate As Integer
        Public Property KyakuName As String = ""
        Public Property Lines As New List(Of ReportLine)
        Public Property Subtotal As Decimal
        Public Property Tax As Decimal
        Public Property Total As Decimal
    End Class

    Public Class ReportLine
        Public Property Jan As Long
        Public Property Name As String = ""
        Public Property Kosu As Decimal
        Public Property Urkin As Decimal
        Public Property Urkei As Decimal
    End Class

    Public Class RptPrint
        Private ReadOnly _reports As List(Of Report)

        Public Sub New(reports As List(Of Report))
            _reports = reports
        End Sub

        ''' <summary>Shows the reports; resolution is the screen scale in percent (100 = as is).</summary>
        Public Sub Preview(resolution As Integer)
            Dim scale = If(resolution > 0, resolution / 100.0F, 1.0F)
            Using frm As New Form With {.Text = "印刷プレビュー", .StartPosition = FormStartPosition.CenterScreen,
                                        .ShowInTaskbar = False, .KeyPreview = True,
                                        .Size = New Size(CInt(760 * scale), CInt(560 * scale))}
                Dim tabs As New TabControl With {.Dock = DockStyle.Fill, .Font = New Font("IPAGothic", 10.0F * scale)}
                For Each rpt In _reports
                    Dim page As New TabPage(rpt.Kind)
                    page.Controls.Add(New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True,
                                                        .ScrollBars = ScrollBars.Both, .WordWrap = False,
                                                        .Text = ToText(rpt)})
                    tabs.TabPages.Add(page)
                Next
                Dim btnClose As New Button With {.Text = "閉じる", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
                frm.CancelButton = btnClose
                frm.Controls.AddRange({tabs, btnClose})
                frm.ShowDialog()
            End Using
        End Sub

        Private Shared Function ToText(rpt As Report) As String
            Dim sb As New StringBuilder
            sb.AppendLine(rpt.Kind)
            sb.AppendLine("伝票番号: " & rpt.Denp)
            sb.AppendLine("日付    : " & Format(rpt.SDate, "0000/00/00"))
            sb.AppendLine("お客様  : " & rpt.KyakuName & " 様")
            sb.AppendLine()
            sb.AppendLine(LeftAlign("JAN", 14) & LeftAlign("商品名", 30) & RightAlign("数量", 8) & RightAlign("単価", 12) & RightAlign("金額", 12))
            sb.AppendLine(New String("-"c, 76))
            For Each line In rpt.Lines
                sb.AppendLine(LeftAlign(line.Jan.ToString, 14) & LeftAlign(line.Name, 30) & RightAlign(line.Kosu.ToString("#,0.##"), 8) &
                              RightAlign(line.Urkin.ToString("#,0.##"), 12) & RightAlign(line.Urkei.ToString("#,0"), 12))
            Next
            sb.AppendLine(New String("-"c, 76))
            sb.AppendLine(RightAlign("小計", 64) & RightAlign(rpt.Subtotal.ToString("#,0"), 12))
            sb.AppendLine(RightAlign("消費税", 64) & RightAlign(rpt.Tax.ToString("#,0"), 12))
            sb.AppendLine(RightAlign("合計", 64) & RightAlign(rpt.Total.ToString("#,0"), 12))
            Return sb.ToString
        End Function

        ''' <summary>Columns the text takes on a fixed-pitch page: full-width characters take two.</summary>
        Private Shared Function Cols(text As String) As Integer
            Return text.Sum(Function(c) If(AscW(c) > &HFF AndAlso Not (AscW(c) >= &HFF61 AndAlso AscW(c) <= &HFF9F), 2, 1))
        End Function

        ''' <summary>Text left-aligned in width columns (cut when longer).</summary>
        Private Shared Function LeftAlign(text As String, width As Integer) As String
            Do While Cols(text) > width - 1
                text = text.Substring(0, text.Length - 1)
            Loop
            Return text & New String(" "c, width - Cols(text))
        End Function

        ''' <summary>Text right-aligned in width columns.</summary>
        Private Shared Function RightAlign(text As String, width As Integer) As String
            Return New String(" "c, Math.Max(0, width - Cols(text))) & text
        End Function
    End Class

End Namespace
