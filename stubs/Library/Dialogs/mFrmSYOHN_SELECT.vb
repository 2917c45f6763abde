' Stand-in for the company's product search dialog frmSYOHN_SELECT.mFrmSYOHN_SELECT: lists the
' products (SYOHN) of the store, or of all stores when the store lock is 0, filtered by name or
' part number, and returns the chosen JAN codes.
Imports System.Data
Imports System.Windows.Forms

Namespace frmSYOHN_SELECT

    Public Class mFrmSYOHN_SELECT
        Inherits Dialogs.ListDialog

        ''' <summary>One chosen product.</summary>
        Public Structure udtSYOHN
            Public lngCD As Long    ' JAN
        End Structure

        Public CommDB As clsCommDB.mclsCommDB
        Public mintInKaisya As Integer
        Public mintInTENPO As Integer
        ''' <summary>0: the products of every store; otherwise only those of mintInTENPO.</summary>
        Public mintSyohnTenpoLock As Integer
        Public mblnMultiSelect As Boolean
        ''' <summary>True: list the products before anything is typed into the filter.</summary>
        Public mbln初期表示 As Boolean

        Public mblnOutFlag As Boolean
        Public mudtOutSYOHN As udtSYOHN() = {}

        Public Sub New()
            MyBase.New("商品検索")
            FilterColumns = {"商品名", "品番"}
        End Sub

        Protected Overrides Sub ClearOutputs()
            mblnOutFlag = False
            mudtOutSYOHN = {}
            ShowAllWhenEmpty = mbln初期表示
            grid.MultiSelect = mblnMultiSelect
            SetCaption("商品名・品番で絞り込み:")
        End Sub

        Protected Overrides Function Query() As DataTable
            Dim sql = "SELECT CD AS JAN, NM AS 商品名, HINBAN AS 品番, COLOR AS カラー, SSIZE AS サイズ," &
                      " UKIN AS 売価, TENPO AS 店舗 FROM SYOHN WHERE KAISYA = @p0 AND DELDATE = 0"
            If mintSyohnTenpoLock <> 0 Then sql &= " AND TENPO = @p1"
            sql &= " ORDER BY CD, TENPO"
            Dim table As New DataTable
            CommDB.FillTable(table, sql, mintInKaisya, mintInTENPO)
            Return table
        End Function

        Protected Overrides Sub Choose(row As DataRow)
            Dim rows As New List(Of DataRow) From {row}
            If mblnMultiSelect Then
                rows.Clear()
                For Each r As DataGridViewRow In grid.SelectedRows
                    rows.Insert(0, DirectCast(r.DataBoundItem, DataRowView).Row)
                Next
            End If
            mudtOutSYOHN = rows.Select(Function(r) New udtSYOHN With {.lngCD = CLng(r("JAN"))}).ToArray
            mblnOutFlag = mudtOutSYOHN.Length > 0
        End Sub
    End Class

End Namespace
