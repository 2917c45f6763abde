' Stand-in for the company's generic master lookup FrmMs_Get.mFrmMs_Get: lists code and name of
' the master that mintInMaster names, within the code ranges of the conditions that are on, and
' returns the chosen row. Created once by the program and shown many times.
Imports System.Data

Namespace FrmMs_Get

    Public Class mFrmMs_Get
        Inherits Dialogs.ListDialog

        ''' <summary>The program's DB object, set when the program creates the dialog.</summary>
        Public mobjcommDB As clsCommDB.mclsCommDB

        ' Conditions: when a flag is on, only codes from .._From to .._To are listed; the name is
        ' shown as the caption of the range. The program only ever turns on condition 1.
        Public mblnInCond1_Flag As Boolean
        Public mstrInCond1_Name As String = ""
        Public mlngInCond1_From As Long
        Public mlngInCond1_To As Long
        Public mblnInCond2_Flag As Boolean
        Public mstrInCond2_Name As String = ""
        Public mlngInCond2_From As Long
        Public mlngInCond2_To As Long
        ''' <summary>3 store, 5 department, 8 supplier, 13 customer class, 14 staff, 22/222 customer.</summary>
        Public mintInMaster As Integer
        Public mintInMasterSub As Integer
        Public mintInKaisya As Integer

        Public mblnOutFlag As Boolean
        Public mlngOutCD As Long
        Public mstrOutNM As String = ""

        Public Sub New()
            MyBase.New("マスター検索")
            Size = New Drawing.Size(480, 500)
        End Sub

        Protected Overrides Sub ClearOutputs()
            mblnOutFlag = False
            mlngOutCD = 0
            mstrOutNM = ""
            Dim captions As New List(Of String)
            If mblnInCond1_Flag Then captions.Add(mstrInCond1_Name & " " & mlngInCond1_From & " ～ " & mlngInCond1_To)
            If mblnInCond2_Flag Then captions.Add(mstrInCond2_Name & " " & mlngInCond2_From & " ～ " & mlngInCond2_To)
            SetCaption(captions.ToArray)
        End Sub

        Protected Overrides Function Query() As DataTable
            Dim from As String
            Select Case mintInMaster
                Case 3 : from = "TENPO WHERE KAISYA = @p0" : Text = "店舗検索"
                Case 5 : from = "BUMON WHERE KAISYA = @p0" : Text = "部門検索"
                Case 8 : from = "SIIRE WHERE KAISYA = @p0" : Text = "仕入先検索"
                Case 13 : from = "SNAME WHERE KAISYA = @p0 AND MAINKEY = 40" : Text = "客層検索"
                Case 14 : from = "TANTO WHERE KAISYA = @p0" : Text = "担当者検索"
                Case 22, 222 : from = "KMF WHERE KAISYA = @p0" : Text = "顧客検索"
                Case Else : Throw New ArgumentException("マスター番号 " & mintInMaster & " はありません。")
            End Select
            Dim sql = "SELECT CD AS コード, NM AS 名称 FROM " & from
            If mblnInCond1_Flag Then sql &= " AND CD BETWEEN @p1 AND @p2"
            If mblnInCond2_Flag Then sql &= " AND CD BETWEEN @p3 AND @p4"
            sql &= " ORDER BY CD"
            Dim table As New DataTable
            mobjcommDB.FillTable(table, sql, mintInKaisya,
                                 mlngInCond1_From, mlngInCond1_To, mlngInCond2_From, mlngInCond2_To)
            Return table
        End Function

        Protected Overrides Sub Choose(row As DataRow)
            mlngOutCD = CLng(row("コード"))
            mstrOutNM = row("名称").ToString
            mblnOutFlag = True
        End Sub
    End Class

End Namespace
