' Fills module-level code/name lookup tables from the database and optionally binds each one to a
' combo box, with helpers that read a name or test for a key afterwards. Most loaders build the
' table once with an integer CD primary key and an NM column, then refill that same table on later
' calls through a query object set up with the connection and company code. Some loaders can
' re-sort the table by NM, which replaces the table object, so the reference handed to
' mobjDENP_Get is set only after sorting. The lookup helpers rely on the primary key these loaders
' define.
Option Strict Off
Option Explicit On

Module modH1401MF_Get

    Public gdtbTENPO As DataTable
    Public Sub subMF_Index_Get_Tenpo(Optional ByRef ctrl As ComboBox = Nothing)
        Dim clsTENPO As clsTENPO.mclsTENPO
        Dim cols As DataColumn()
        Dim intInex As Integer = 0

        ' A one-element column array, because the primary key is the single CD column.
        cols = New DataColumn(intInex) {}

        '初回読込
        If gdtbTENPO Is Nothing = True Then
            ' Built only on the first call; later calls reuse this table and its key, so the query
            ' fills the same object each time.
            gdtbTENPO = New DataTable
            cols(intInex) = gdtbTENPO.Columns.Add("CD", GetType(Integer)) : intInex += 1
            '主キー
            gdtbTENPO.PrimaryKey = cols
            gdtbTENPO.Columns.Add("NM", GetType(String))   '名称
        End If

        'SELECT
        '２）クラス生成
        clsTENPO = New clsTENPO.mclsTENPO
        '３）DB情報設定
        clsTENPO.mcnnMate = modH1401WS.gobjCommDB.mcnnMate
        clsTENPO.mobjcommDB = gobjCommDB
        '４）パラメタ設定
        '************************************************************
        With clsTENPO
            .mintKAISYA = gintIni会社
            '************************************************************
            '5)SELECT実行
            '************************************************************
            .fncSQL_DataTable_Index_Get(gdtbTENPO)
        End With

        'Inputfieldのviewセット
        If gintDispSort_03 = 1 Then
            ' SubCboBox_Sort takes the field ByRef, so gdtbTENPO afterwards points at a new sorted
            ' table and the earlier object is left empty.
            Call SubCboBox_Sort(gdtbTENPO)
        End If
        ' Assigned after sorting so mobjDENP_Get gets the sorted table, not the emptied original.
        mobjDENP_Get.gdtbTENPO = gdtbTENPO

        If ctrl Is Nothing = False Then
            'コンボボックスにView設定

            With ctrl
                .DataSource = gdtbTENPO
                .DisplayMember = "NM"
                .ValueMember = "CD"

            End With

        End If
    End Sub


    Public gdtbSIIRE As DataTable
    Public Sub subMF_Index_Get_Siire(Optional ByRef ctrl As ComboBox = Nothing)
        Dim clsSIIRE As clsSIIRE.mclsSIIRE
        Dim cols As DataColumn()
        Dim intInex As Integer = 0
        Dim dtb As DataTable
        Dim cols_d As DataColumn()
        Dim drv As DataView
        Dim drvRows As DataRowView

        cols = New DataColumn(intInex) {}
        cols_d = New DataColumn(intInex) {}

        '初回読込
        If gdtbSIIRE Is Nothing = True Then
            gdtbSIIRE = New DataTable
            cols(intInex) = gdtbSIIRE.Columns.Add("CD", GetType(Integer)) : intInex += 1
            '主キー
            gdtbSIIRE.PrimaryKey = cols
            gdtbSIIRE.Columns.Add("NM", GetType(String))   '名称
        End If

        'SELECT
        '２）クラス生成
        clsSIIRE = New clsSIIRE.mclsSIIRE
        '３）DB情報設定
        clsSIIRE.mcnnMate = modH1401WS.gobjCommDB.mcnnMate
        clsSIIRE.mobjcommDB = gobjCommDB
        '４）パラメタ設定
        '************************************************************
        With clsSIIRE
            .mintKAISYA = gintIni会社
            '************************************************************
            '5)SELECT実行
            '************************************************************
            .fncSQL_DataTable_Index_Get(gdtbSIIRE)
        End With

        '2014/03/26 ADD START
        mobjDENP_Get.gdtbSIIRE = gdtbSIIRE.Clone
        dtb = gdtbSIIRE

        drv = dtb.DefaultView            '結果格納用
        For Each drvRows In drv

            ' ImportRow keeps each row's values and state, and the primary key rejects a repeated
            ' CD.
            mobjDENP_Get.gdtbSIIRE.ImportRow(drvRows.Row)

        Next
        '2014/03/26 ADD END

        If ctrl Is Nothing = False Then
            'コンボボックスにView設定

            With ctrl
                .DataSource = gdtbSIIRE
                .DisplayMember = "NM"
                .ValueMember = "CD"

            End With

        End If
    End Sub


    Public gdtbTANTO As DataTable

    ''' <summary>
    ''' 担当コンボボックスにデータセット
    ''' </summary>
    ''' <param name="ctrl">コントロールオブジェクト</param>
    Public Sub subMF_Index_Get_Tanto(Optional ByRef ctrl As ComboBox = Nothing)
        Dim cols As DataColumn()
        Dim intInex As Integer = 0

        cols = New DataColumn(intInex) {}

        '初回読込
        If gdtbTANTO Is Nothing = True Then
            gdtbTANTO = New DataTable
            ' CD here is Int64, so keys passed to fncGetNM_MyTable or Exists for this table must
            ' convert to Long.
            cols(intInex) = gdtbTANTO.Columns.Add("CD", GetType(Int64)) : intInex += 1
            '主キー
            gdtbTANTO.PrimaryKey = cols
            gdtbTANTO.Columns.Add("NM", GetType(String))   '名称
        End If

        ' Uses the shared gobjTanto instead of a new query object, so its company setting stays in
        ' place after the call.
        With gobjTanto
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbTANTO)
        End With

        'Inputfieldのviewセット
        If gintDispSort_14 = 1 Then
            Call SubCboBox_Sort(gdtbTANTO)
        End If
        mobjDENP_Get.gdtbTANTO = gdtbTANTO

        If ctrl Is Nothing = False Then
            With ctrl
                .DataSource = gdtbTANTO
                .DisplayMember = "NM"
                .ValueMember = "CD"
            End With
        End If
    End Sub


    Public gdtbBUMON As DataTable
    Public Sub subMF_Index_Get_Bumon(Optional ByRef ctrl As ComboBox = Nothing)
        Dim clsBUMON As clsBUMON.mclsBUMON
        Dim cols As DataColumn()
        Dim intInex As Integer = 0

        cols = New DataColumn(intInex) {}

        '初回読込
        If gdtbBUMON Is Nothing = True Then
            gdtbBUMON = New DataTable
            cols(intInex) = gdtbBUMON.Columns.Add("CD", GetType(Integer)) : intInex += 1
            '主キー
            gdtbBUMON.PrimaryKey = cols
            gdtbBUMON.Columns.Add("NM", GetType(String))   '名称
        End If

        'SELECT
        '２）クラス生成
        clsBUMON = New clsBUMON.mclsBUMON
        '３）DB情報設定
        clsBUMON.mcnnMate = modH1401WS.gobjCommDB.mcnnMate
        clsBUMON.mobjcommDB = gobjCommDB
        '４）パラメタ設定
        '************************************************************
        With clsBUMON
            .mintKaisya = gintIni会社
            '************************************************************
            '5)SELECT実行
            '************************************************************

            .fncSQL_DataTable_Index_Get(gdtbBUMON)
        End With
        'Inputfieldのviewセット
        If gintDispSort_05 = 1 Then
            Call SubCboBox_Sort(gdtbBUMON)
        End If
        mobjDENP_Get.gdtbBUMON = gdtbBUMON

        If ctrl Is Nothing = False Then
            'コンボボックスにView設定

            With ctrl
                .DataSource = gdtbBUMON
                .DisplayMember = "NM"
                .ValueMember = "CD"
            End With

        End If
    End Sub


    Public gdtbKMF As DataTable
    Public Sub subMF_Index_Get_Kmf(Optional ByRef ctrl As ComboBox = Nothing)
        Dim cols As DataColumn()
        Dim intInex As Integer = 0
        Dim strSQL As String


        strSQL = ""
        ' NVL replaces null values with 0 or a single space, so CCD and CD always hold numbers
        ' when the table is filled.
        strSQL = strSQL & " SELECT NVL(CCD, 0) AS CCD, NVL(NM, ' '), NVL(CD, 0) AS CD "
        ' The company code is joined straight into the SQL text. It is an Integer, so the text can
        ' only contain digits and a sign.
        strSQL = strSQL & " FROM KMF WHERE KAISYA = " & gintIni会社.ToString
        strSQL = strSQL & " ORDER BY CCD "

        cols = New DataColumn(intInex) {}

        ' gdtbKMF refers to the same object as gobjKmf.mDBTable, so the columns added below shape
        ' the table that the query fills.
        gdtbKMF = gobjKmf.mDBTable

        ' The key is CCD, the query's sort column, while the combo box uses CD as its value.
        cols(intInex) = gdtbKMF.Columns.Add("CCD", GetType(Int64))
        gdtbKMF.PrimaryKey = cols
        gdtbKMF.Columns.Add("NM", GetType(String))   '名称
        gdtbKMF.Columns.Add("CD", GetType(Int64))    'コーナーコード

        gobjKmf.fncSQL_DataTable_EXEC(strSQL)

        If ctrl Is Nothing = False Then
            'コンボボックスにView設定
            With ctrl
                .DataSource = gobjKmf.mDBTable
                .DisplayMember = "NM"
                .ValueMember = "CD"
            End With
        End If
    End Sub


    ''' <summary>
    ''' テーブル可変用取得プロシージャー
    ''' </summary>
    ''' <param name="intMainKey">メインID</param>
    Public Sub subMF_Index_Get_その他名(ByRef dtb As DataTable, ByVal intMainKey As Integer, Optional ByRef ctrl As ComboBox = Nothing)

        Dim intKeyCD1 As Long
        Dim intKeyCD2 As Long

        Dim cols As DataColumn()
        Dim intInex As Integer = 0

        ' The same single-column key array as in the other loaders, used only when dtb is Nothing.
        cols = New DataColumn(intInex) {}

        ' The default code range sent to the query is 1 to 99. For main key 8 the upper value
        ' becomes 0.
        intKeyCD1 = 1
        intKeyCD2 = 99
        If intMainKey = 8 Then
            intKeyCD2 = 0
        End If

        '初回読込
        If dtb Is Nothing = True Then
            ' dtb is ByRef, so the caller's variable receives the table built here and reuses it
            ' on later calls.
            dtb = New DataTable
            cols(intInex) = dtb.Columns.Add("CD", GetType(Integer)) : intInex += 1
            '主キー
            dtb.PrimaryKey = cols
            dtb.Columns.Add("NM", GetType(String))   '名称
        End If

        With gobjSName
            .mintKaisya = gintIni会社
            ' Fills dtb with the rows chosen by main key, company and the two code values.
            .fncMainDBTable(dtb, intMainKey, intKeyCD1, intKeyCD2)
        End With

        If ctrl Is Nothing = False Then
            'コンボボックスにView設定
            With ctrl
                .DataSource = dtb
                .DisplayMember = "NM"
                .ValueMember = "CD"
            End With
        End If
    End Sub

    Public gdtbCOLOR As DataTable
    Public gdtbSIZE As DataTable
    Public gdtbTani As DataTable
    Public gdtbBkkubn As DataTable


    ''' <summary>
    ''' テーブル可変用取得プロシージャー
    ''' </summary>
    ''' <param name="dtb">テーブル</param>
    ''' <param name="objCD">CD</param>
    ''' <returns>テーブルのNM</returns>
    Public Function fncGetNM_MyTable(ByVal dtb As DataTable, ByVal objCD As Object) As String

        ' Rows.Find needs a key array matching the primary key columns. This table's key is the
        ' single CD column.
        Dim objKey(0) As Object
        Dim drTARGET As DataRow
        Dim strNM As String

        strNM = String.Empty

        ' A table that has not been loaded yet gives an empty name instead of an error.
        If dtb Is Nothing Then
            Return strNM
        End If

        objKey(0) = objCD

        ' Find works only when a primary key is set, as the loaders here do. For example, with a
        ' row CD=5 and NM="A", objCD 5 returns "A", while 6 returns String.Empty.
        drTARGET = dtb.Rows.Find(objKey)

        If drTARGET Is Nothing = False Then
            strNM = drTARGET.Item("NM").ToString
        End If

        Return strNM
    End Function

    Public Function Exists(ByVal dtb As DataTable, ByVal objCD As Object) As Boolean
        Dim dr As DataRow

        If dtb Is Nothing Then
            Return False
        End If

        ' This overload takes a single key value, which fits the one-column primary keys built
        ' above.
        dr = dtb.Rows.Find(objCD)
        Exists = Not dr Is Nothing

    End Function

    ''' <summary>ソート処理</summary>
    ''' <param name="dtbtable">ソートしたいDataTable</param>
    Private Sub SubCboBox_Sort(ByRef dtbtable As DataTable)
        Dim strsort As String
        Dim drv As DataView
        Dim dtbTemp As DataTable
        Dim drvRows As DataRowView

        ' Ascending sort on NM.
        strsort = " NM "

        drv = dtbtable.DefaultView
        ' Clone copies the columns and primary key but no rows.
        dtbTemp = dtbtable.Clone

        drv.Sort = strsort

        ' The view returns rows in NM order, so dtbTemp is filled already sorted.
        For Each drvRows In drv
            dtbTemp.ImportRow(drvRows.Row)
        Next

        ' The old table is emptied before the caller's reference is switched. Any other holder of
        ' the old table, such as a combo box bound earlier, is left with no rows.
        dtbtable.Clear()
        dtbtable = dtbTemp

    End Sub

End Module
