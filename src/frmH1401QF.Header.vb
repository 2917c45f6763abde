' Holds the header half of an entry form: typed properties over the header text boxes and combo
' boxes, the lookups that fill the name labels beside them, and the setup of the header panel,
' function-key panel and combo lists. Text is turned into numbers through
' fncCheck_CInt/fncCheck_CLng, and the code setters refresh their name labels only when the code
' changes; the customer, delivery and requester setters also rebuild a KyakuModel field. Layout
' comes from an XML file in a set order: subXml_画面定義_Read deserializes it, subXml_to_項目Data splits
' each comma list into gudt項目Data, and sub画面項目セット処理 applies visibility and tab order from that
' data. Each header control is registered both by Tag and in mctrlKey under its KeyCtrl slot, so
' adding a field means touching every one of these lists.
Option Strict On
Option Explicit On
Imports H1401QF.ModH1401WS
Imports H1401QF.modH1401MF_Get
Imports clsKMF.mclsKMF

Partial Public Class frmH1401QF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking the Open1 cell clears that row's Open1 value, makes the Teika cell in the same row
    ''' visible, and moves the current cell onto it. A negative row index is a click outside the
    ''' data rows and is ignored.
    ''' </summary>
    Private Sub DetailInputView_CellClick(sender As Object, e As GrapeCity.Win.MultiRow.CellEventArgs) Handles DetailInputView.CellClick
        If e.RowIndex < 0 Then
            Return
        End If

        ' TryCast gives Nothing when the row has no bound item or holds some other type, and the
        ' handler then stops.
        Dim item As DetailInputViewModel = TryCast(DetailInputView.Rows(e.RowIndex).DataBoundItem, DetailInputViewModel)

        If item Is Nothing Then
            Return
        End If

        Select Case e.CellIndex
            Case Template1.Open1.CellIndex
                item.Open1 = String.Empty
                DetailInputView.Rows(e.RowIndex).Cells(Template1.Teika.CellIndex).Visible = True
                DetailInputView.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(e.RowIndex, Template1.Teika.CellIndex)
        End Select
    End Sub

    ''' <summary>
    ''' 伝票単位の処理区分をClass化
    ''' </summary>
    ''' <returns></returns>
    Public Property Kubn() As Integer
        Get
            ' The combo index is zero-based and the property is one-based: index 0 reads as 1, and
            ' setting 3 selects index 2.
            Return cboKUBUN.SelectedIndex + 1
        End Get
        Set(ByVal value As Integer)
            cboKUBUN.SelectedIndex = value - 1
        End Set
    End Property

    ''' <summary>
    ''' 店舗
    ''' </summary>
    ''' <returns></returns>
    Public Property Tenpo() As Integer
        Get
            Return fncCheck_CInt(txtTenpo.Text)
        End Get
        Set(ByVal value As Integer)
            ' The old code is read from the text box before it is overwritten, so the store-name
            ' lookup runs only on a real change; setting the same code again just rewrites the
            ' text.
            Dim before As Integer = fncCheck_CInt(txtTenpo.Text)

            txtTenpo.Text = value.ToString()

            If (before <> value) Then
                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, value) '店名取得
            End If
        End Set
    End Property

    ''' <summary>
    ''' 顧客
    ''' </summary>
    ''' <returns></returns>
    Public Property Kyaku() As Long
        Get
            Return fncCheck_CLng(txt顧客.Text)
        End Get
        Set(ByVal value As Long)
            ' Same change check as Tenpo; Setlbl顧客NM also replaces _KyakuData, so the model is
            ' rebuilt only when the code differs from the text box.
            Dim before As Long = fncCheck_CLng(txt顧客.Text)

            txt顧客.Text = value.ToString()

            If (before <> value) Then
                Setlbl顧客NM(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Has three outcomes: code 0 clears both labels, a found record fills the name and price-class
    ''' labels and builds _KyakuData, and a missing record shows "未登録". Both the zero and the
    ''' missing case leave _KyakuData as Nothing, unlike the delivery and requester lookups, which
    ''' leave an empty KyakuModel.
    ''' </summary>
    Private Sub Setlbl顧客NM(ByVal value As Long)
        If (value = 0) Then
            lbl顧客NM.Text = String.Empty
            lbl売価区分Nm.Text = String.Empty
            _KyakuData = Nothing
            Return
        End If

        Dim dao As New clsQFLA.KmfDao(gobjCommDB)

        Dim find = dao.FindByCd(value)

        If (find.HasValue) Then
            lbl顧客NM.Text = find.Value.mstrNM
            lbl売価区分Nm.Text = fncGetNM_MyTable(gdtbBkkubn, find.Value.mintBKKUBN)

            _KyakuData = Me.KmfDataToKyakuModel(find.Value)

            ' Only in new mode, the record with key 47 and the customer's KFlg is read; when its
            ' VALUE1 is 1 a warning is shown. The customer stays set and the code carries on
            ' either way.
            If genmMode = 処理Mode.新規 Then
                Dim snameDao As New clsQFLA.SnameDao(gobjCommDB)
                Dim snameFind = snameDao.Find(47, _KyakuData.KFlg)

                If (snameFind.HasValue = True) Then
                    If (snameFind.Value.mdecVALUE1 = 1) Then
                        MessageBox.Show("取引ができない顧客です。中止してください。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            End If
        Else
            lbl顧客NM.Text = "未登録"
            lbl売価区分Nm.Text = String.Empty

            _KyakuData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' 納入先顧客コード
    ''' </summary>
    ''' <returns></returns>
    Public Property NohinKyaku() As Long
        Get
            Return fncCheck_CLng(txt納入先.Text)
        End Get
        Set(ByVal value As Long)
            ' The old code is taken from _NohinKyakuData.Cd, not from the text box, so the
            ' comparison is against the last model stored by Setlbl納入先NM.
            Dim before As Long = _NohinKyakuData.Cd
            txt納入先.Text = value.ToString()
            If before <> value Then
                Setlbl納入先NM(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every branch leaves _NohinKyakuData holding a KyakuModel: an empty one for code 0 or a
    ''' missing record, or one filled from the record when it is found.
    ''' </summary>
    Private Sub Setlbl納入先NM(ByVal value As Long)
        If value = 0 Then
            lbl納入先NM.Text = String.Empty
            _NohinKyakuData = New KyakuModel

            Return
        End If
        Dim dao = New clsQFLA.KmfDao(gobjCommDB)

        Dim find = dao.FindByCcd(value)
        If find.HasValue Then
            lbl納入先NM.Text = find.Value.mstrNM

            _NohinKyakuData = Me.KmfDataToKyakuModel(find.Value)
        Else
            lbl納入先NM.Text = "未登録"
            _NohinKyakuData = New KyakuModel
        End If
    End Sub

    ''' <summary>
    ''' Copies nine fields from the master record into a new KyakuModel; the customer, delivery and
    ''' requester lookups all share it.
    ''' </summary>
    Private Function KmfDataToKyakuModel(ByVal data As clsKMF.mclsKMF.Data) As KyakuModel
        Dim model As New KyakuModel

        model.Cd = data.mlngCCD
        model.Name = data.mstrNM
        model.Tel = data.mstrTEL
        model.ZipCd = data.mstrZIPCD
        model.Addr1 = data.mstrADDR1
        model.Addr2 = data.mstrADDR2
        model.Addr3 = data.mstrADDR3
        model.BaikaKubn = data.mintBKKUBN
        model.KFlg = data.mintKFLG

        Return model
    End Function

    ''' <summary>
    ''' 依頼主顧客コード
    ''' </summary>
    ''' <returns></returns>
    Public Property IraiKyaku() As Long
        Get
            Return fncCheck_CLng(txt依頼主.Text)
        End Get
        Set(ByVal value As Long)

            ' Like NohinKyaku, compares against the Cd of the stored _IraiKyakuData model rather
            ' than the text box.
            Dim before As Long = _IraiKyakuData.Cd

            txt依頼主.Text = value.ToString()

            If before <> value Then
                Setlbl依頼主NM(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mirrors Setlbl納入先NM for the requester: code 0 or a missing record leaves an empty
    ''' KyakuModel, and a found record fills the label and the model.
    ''' </summary>
    Private Sub Setlbl依頼主NM(ByVal value As Long)
        If value = 0 Then
            lbl依頼主NM.Text = String.Empty
            _IraiKyakuData = New KyakuModel

            Return
        End If
        Dim dao = New clsQFLA.KmfDao(gobjCommDB)

        Dim find = dao.FindByCcd(value)

        If find.HasValue Then
            lbl依頼主NM.Text = find.Value.mstrNM

            _IraiKyakuData = Me.KmfDataToKyakuModel(find.Value)
        Else
            lbl依頼主NM.Text = "未登録"
            _IraiKyakuData = New KyakuModel
        End If
    End Sub

    ''' <summary>
    ''' 担当者
    ''' </summary>
    ''' <returns></returns>
    Public Property Tanto() As Long
        Get
            Return fncCheck_CLng(txtTanto.Text)
        End Get
        Set(ByVal value As Long)
            ' Both staff properties resolve names from the same gdtbTANTO table and refresh their
            ' labels only on a change.
            Dim before As Long = fncCheck_CLng(txtTanto.Text)

            txtTanto.Text = value.ToString()
            If before <> value Then
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' 受注担当者
    ''' </summary>
    ''' <returns></returns>
    Public Property ReceiveTanto() As Long
        Get
            Return fncCheck_CLng(txt受注Tanto.Text)
        End Get
        Set(ByVal value As Long)
            Dim before As Long = fncCheck_CLng(txt受注Tanto.Text)

            txt受注Tanto.Text = value.ToString()
            If before <> value Then
                lbl受注TantoNM.Text = fncGetNM_MyTable(gdtbTANTO, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' 客先担当者
    ''' </summary>
    ''' <returns></returns>
    Public Property KyakuTanto() As String
        Get
            Return txt客先担当者.Text
        End Get
        Set(value As String)
            txt客先担当者.Text = value
        End Set
    End Property

    '日付データ
    Public Property SDate() As Integer
        Get
            Return fncCheck_CInt(txtS_Date.Text)
        End Get
        Set(ByVal Value As Integer)
            ' The custom format pads and inserts slashes from the right, so 12345678 becomes
            ' "1234/56/78". The getter reads the text back through fncCheck_CInt.
            txtS_Date.Text = Value.ToString("0000/00/00")
        End Set
    End Property

    ''' <summary>
    ''' 代引区分
    ''' </summary>
    ''' <returns></returns>
    Public Property DaibikiKubn() As Integer
        Get
            ' With nothing selected, SelectedValue is Nothing and CInt(Nothing) gives 0.
            Return CInt(Me.cbo代引区分.SelectedValue)
        End Get
        Set(ByVal value As Integer)
            Me.cbo代引区分.SelectedValue = value
        End Set
    End Property

    ''' <summary>
    ''' 配送区分
    ''' </summary>
    ''' <returns></returns>
    Public Property HaisoKubn() As Integer
        Get
            Return CInt(Me.cbo配送区分.SelectedValue)
        End Get
        Set(ByVal value As Integer)
            Me.cbo配送区分.SelectedValue = value
        End Set
    End Property

    Public Property Denp() As Long
        Get
            Return fncCheck_CLng(txtDenp.Text)
        End Get
        Set(ByVal value As Long)
            txtDenp.Text = value.ToString()
        End Set
    End Property

    Public Property SeqNo() As Integer
        Get
            Return fncCheck_CInt(lbl受注連番CD.Text)
        End Get
        Set(ByVal value As Integer)
            lbl受注連番CD.Text = value.ToString()
        End Set
    End Property

    Public Property TotalMemo() As String
        Get
            Return txt摘要.Text
        End Get
        Set(ByVal value As String)
            ' Clearing the selection first matters: setting SelectedIndex to -1 also clears the
            ' text, so doing it after the assignment would wipe the new memo.
            txt摘要.SelectedIndex = -1
            txt摘要.Text = value
        End Set
    End Property

    ''' <summary>
    ''' 画面初期化(コントロール配列)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subInit_HeadPanel()

        ' Fills header slots 0 to 8 with the title, program id, version and the store, terminal
        ' and staff numbers from global settings.
        With CntHP
            .mcntHP_Init()
            .mcntHP_NAME(0) = "受注伝票 入力"
            .mcntHP_NAME(1) = gstrPGMID
            .mcntHP_NAME(2) = gstrVER
            .mcntHP_NAME(3) = "店舗番号:"
            .mcntHP_NAME(4) = gintIni店舗.ToString()
            .mcntHP_NAME(5) = "端末番号:"
            .mcntHP_NAME(6) = gintIni端末.ToString()
            .mcntHP_NAME(7) = "担当者:"
            .mcntHP_NAME(8) = glngIni担当者.ToString()
        End With

        'フォームタイトル
        With Me
            ' KeyPreview lets the form see key presses before the focused control does.
            .MinimizeBox = False
            .ControlBox = False
            .StartPosition = FormStartPosition.CenterScreen
            .KeyPreview = True
            .Text = " "
        End With
        With Me
            ' The Tags map each control to its KeyCtrl slot, and the mctrlKey block below maps
            ' each slot back to its control. Both lists and the XML fields must cover the same
            ' set.
            .cboKUBUN.Tag = KeyCtrl.区分
            .txtTenpo.Tag = KeyCtrl.店舗
            .txt顧客.Tag = KeyCtrl.顧客
            .txt納入先.Tag = KeyCtrl.納入先
            .txt依頼主.Tag = KeyCtrl.依頼主
            .btnChangeKyakuModel.Tag = KeyCtrl.納入先依頼主変更
            .txtTanto.Tag = KeyCtrl.担当者
            .txt受注Tanto.Tag = KeyCtrl.受注担当者
            .txt客先担当者.Tag = KeyCtrl.客先担当者
            .txtS_Date.Tag = KeyCtrl.受注日付
            '代引区分、配送区分
            .cbo代引区分.Tag = KeyCtrl.代引区分
            .cbo配送区分.Tag = KeyCtrl.配送区分
            .txtDenp.Tag = KeyCtrl.伝票番号
            '受注連番
            .lbl受注連番CD.Tag = KeyCtrl.受注連番
            .txt摘要.Tag = KeyCtrl.摘要
        End With

        '-------------------
        With Me
            mctrlKey(KeyCtrl.区分) = .cboKUBUN
            mctrlKey(KeyCtrl.店舗) = .txtTenpo
            mctrlKey(KeyCtrl.顧客) = .txt顧客
            mctrlKey(KeyCtrl.納入先) = .txt納入先
            mctrlKey(KeyCtrl.依頼主) = .txt依頼主
            mctrlKey(KeyCtrl.納入先依頼主変更) = .btnChangeKyakuModel
            mctrlKey(KeyCtrl.担当者) = .txtTanto
            mctrlKey(KeyCtrl.受注担当者) = .txt受注Tanto
            mctrlKey(KeyCtrl.客先担当者) = .txt客先担当者
            mctrlKey(KeyCtrl.受注日付) = .txtS_Date
            '代引区分、配送区分
            mctrlKey(KeyCtrl.代引区分) = .cbo代引区分
            mctrlKey(KeyCtrl.配送区分) = .cbo配送区分
            mctrlKey(KeyCtrl.伝票番号) = .txtDenp
            mctrlKey(KeyCtrl.受注連番) = .lbl受注連番CD
            mctrlKey(KeyCtrl.摘要) = .txt摘要
        End With

        '-----------------------------------
        ' コンボデータ作成
        '-----------------------------------
        '* 代引区分
        cbo代引区分.DisplayMember = "Name"
        cbo代引区分.ValueMember = "Cd"
        ' DisplayMember and ValueMember are set before DataSource so the binding uses them at
        ' once. "Name" and "Cd" name members of PairCodeAndValue, built here from each enum
        ' value's Cd and Abbr.
        cbo代引区分.DataSource = clsQFLA.Extensions.KubnExtension.EnumValues(Of _
        clsQFLA.DIKubn).Select(Function(x) New PairCodeAndValue(Of Integer, String)(x.Cd, x.Abbr)).ToList
        '*配送区分
        cbo配送区分.DisplayMember = "Name"
        cbo配送区分.ValueMember = "Cd"
        cbo配送区分.DataSource = clsQFLA.Extensions.KubnExtension.EnumValues(Of _
        clsQFLA.HSKubn).Select(Function(y) New PairCodeAndValue(Of Integer, String)(y.Cd, y.Abbr)).ToList

    End Sub

    ''' <summary>
    ''' Defines the function-key captions, colours and enabled flags, then copies flags 1 to 24 into
    ''' the caller's array, which must therefore allow index 24. Slots 13 and up form a second bank
    ''' whose labels carry a trailing space.
    ''' </summary>
    Private Sub subInit_FuncPanel(ByRef blnFkeyUse() As Boolean)
        'F-KEY 名称定義
        With CntFP
            Dim i As Integer
            .mcntFP_Init()
            .mcntFPintF_FUNC(0) = True
            .mcntFPintF_FUNC(1) = True : .mcntFPstrL_NAME(1) = "F1" : .mcntFPstrB_NAME(1) = "終了" : .mcntFPcolBColor(1) = Color.LightCoral : .mcntFPcolFColor(1) = Color.Black
            .mcntFPintF_FUNC(3) = False : .mcntFPstrL_NAME(3) = "F3" : .mcntFPstrB_NAME(3) = "中止" : .mcntFPcolBColor(3) = Color.LightPink : .mcntFPcolFColor(3) = Color.Red
            .mcntFPintF_FUNC(5) = True : .mcntFPstrL_NAME(5) = "F5" : .mcntFPstrB_NAME(5) = "顧客情報" : .mcntFPcolBColor(5) = gcolB会計 : .mcntFPcolFColor(5) = gcolF会計
            .mcntFPintF_FUNC(6) = False : .mcntFPstrL_NAME(6) = "F6" : .mcntFPstrB_NAME(6) = "新規" : .mcntFPcolBColor(6) = gcolB新規 : .mcntFPcolFColor(6) = gcolF新規
            .mcntFPintF_FUNC(7) = False : .mcntFPstrL_NAME(7) = "F7" : .mcntFPstrB_NAME(7) = "変更" : .mcntFPcolBColor(7) = gcolB変更 : .mcntFPcolFColor(7) = gcolF変更
            .mcntFPintF_FUNC(8) = False : .mcntFPstrL_NAME(8) = "F8" : .mcntFPstrB_NAME(8) = "削除" : .mcntFPcolBColor(8) = gcolB削除 : .mcntFPcolFColor(8) = gcolF削除
            .mcntFPintF_FUNC(10) = False : .mcntFPstrL_NAME(10) = "F10" : .mcntFPstrB_NAME(10) = "印刷" : .mcntFPcolBColor(10) = gcolB印字 : .mcntFPcolFColor(10) = gcolF印字
            .mcntFPintF_FUNC(11) = False : .mcntFPstrL_NAME(11) = "F11" : .mcntFPstrB_NAME(11) = "検索" : .mcntFPcolBColor(11) = Color.LightGray : .mcntFPcolFColor(11) = Color.Black
            .mcntFPintF_FUNC(12) = False : .mcntFPstrL_NAME(12) = "F12" : .mcntFPstrB_NAME(12) = "実行" : .mcntFPcolBColor(12) = Color.WhiteSmoke : .mcntFPcolFColor(12) = Color.DarkGreen

            .mcntFPintF_FUNC(13) = True : .mcntFPstrL_NAME(13) = "F1 " : .mcntFPstrB_NAME(13) = "担当者" : .mcntFPcolBColor(13) = Color.LightGray : .mcntFPcolFColor(13) = Color.Black
            .mcntFPintF_FUNC(15) = False : .mcntFPstrL_NAME(15) = "F3 " : .mcntFPstrB_NAME(15) = "" : .mcntFPcolBColor(15) = Color.LightPink : .mcntFPcolFColor(15) = Color.Red
            .mcntFPintF_FUNC(17) = False : .mcntFPstrL_NAME(17) = "F5 " : .mcntFPstrB_NAME(17) = "設定" : .mcntFPcolBColor(17) = Color.LightGray : .mcntFPcolFColor(17) = Color.Black
            .mcntFPintF_FUNC(20) = True : .mcntFPstrL_NAME(20) = "F8" : .mcntFPstrB_NAME(20) = "商品ﾏｽﾀ" : .mcntFPcolBColor(20) = gcolB削除 : .mcntFPcolFColor(20) = gcolF削除

            ' Slots not set above keep whatever mcntFP_Init left in them when copied out.
            For i = 1 To 24
                blnFkeyUse(i) = .mcntFPintF_FUNC(i)
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Xml情報 読み込み　項目属性セット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subXml_画面定義_Read()
        Dim sr As System.IO.StreamReader
        Dim serializer As System.Xml.Serialization.XmlSerializer


        Dim strPath As String = gstrAPL_PATH & C_FILE_MyXML
        ' Xml Desirialize
        serializer = New System.Xml.Serialization.XmlSerializer(GetType(frmH1401QF.XmlData))
        ' Encoding.Default is the system's default code page, so the XML file must be saved in
        ' that encoding.
        sr = New System.IO.StreamReader(strPath, System.Text.Encoding.Default)
        Try
            'XMLファイルから読み込み、逆シリアル化する
            mXml画面定義 = CType(serializer.Deserialize(sr), XmlData)
            'ファイルを閉じる
            sr.Close()

            ' Conversion and applying the layout run inside the Try, so a malformed item list is
            ' caught just like a bad file, and the program ends.
            subXml_to_項目Data()

            sub画面項目セット処理()
        Catch ex As Exception
            'ファイルを閉じる
            sr.Close()

            Dim msg As String = "運用設定情報の取得エラー" & vbCrLf & _
                                 "プログラムを終了します"
            MessageBox.Show(msg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End
        End Try
    End Sub

    Private Sub subXml_to_項目Data()
        Dim strKB() As String

        ' Slot 0 of gudt項目Data holds only the printer name and is not passed through sub各項目定義変換処理.
        gudt項目Data(0).strName = mXml画面定義.XmlMyPrinter

        ' Each XML entry is a comma list whose position decides its meaning; the order of these
        ' calls does not matter, because each writes only its own KeyCtrl slot.
        strKB = Split(mXml画面定義.Xml区分, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.区分)

        strKB = Split(mXml画面定義.Xml店舗, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.店舗)

        strKB = Split(mXml画面定義.Xml顧客, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.顧客)

        strKB = Split(mXml画面定義.Xml納入先, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.納入先)

        strKB = Split(mXml画面定義.Xml依頼主, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.依頼主)

        strKB = Split(mXml画面定義.Xml納入先依頼主変更, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.納入先依頼主変更)

        strKB = Split(mXml画面定義.Xml担当者, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.担当者)

        strKB = Split(mXml画面定義.Xml受注担当者, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.受注担当者)

        strKB = Split(mXml画面定義.Xml客先担当者, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.客先担当者)

        strKB = Split(mXml画面定義.Xml受注日付, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.受注日付)

        strKB = Split(mXml画面定義.Xml代引区分, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.代引区分)

        strKB = Split(mXml画面定義.Xml配送区分, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.配送区分)

        strKB = Split(mXml画面定義.Xml伝票番号, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.伝票番号)

        strKB = Split(mXml画面定義.Xml受注連番, ",")
        Call sub各項目定義変換処理(strKB, KeyCtrl.受注連番)

        strKB = Split(mXml画面定義.Xml摘要, ",")
        sub各項目定義変換処理(strKB, KeyCtrl.摘要)
    End Sub

    ''' <summary>
    ''' Expects at least nine items: name, level, init, tab index, tab stop, focus, new-entry value
    ''' and two memos. "Name,3,0,5,1,0,,," gives level 3, TabIndex 5 and TabStop on. Fewer items or
    ''' a non-numeric number field throws, which the XML reader catches.
    ''' </summary>
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        With gudt項目Data(intI)
            .strName = strData(0)
            .intLevel = CInt(strData(1))
            .intInit = CInt(strData(2))
            .intIndex = CInt(strData(3))
            .intTabStop = CInt(strData(4))
            .intFocus = CInt(strData(5))
            .strNewSet = strData(6).Trim
            .strMemo1 = strData(7).Trim.TrimEnd
            .strMemo2 = strData(8).TrimEnd
        End With
    End Sub

    Private Sub sub画面項目セット処理()
        With Me
            Call subSet画面項目属性(KeyCtrl.区分, .lbl区分, .cboKUBUN)
            Call subSet画面項目属性(KeyCtrl.店舗, .lblTenpoCD, .txtTenpo, .lblTenpoNM)
            Call subSet画面項目属性(KeyCtrl.顧客, .lbl顧客CCD, .txt顧客, .lbl顧客NM)
            Call subSet画面項目属性(KeyCtrl.納入先, .lbl納入先CD, .txt納入先, .lbl納入先NM)
            Call subSet画面項目属性(KeyCtrl.依頼主, .lbl依頼主CD, .txt依頼主, .lbl依頼主NM)
            '納入先依頼主ボタン
            Me.btnChangeKyakuModel.Visible = (gudt項目Data(KeyCtrl.納入先依頼主変更).intLevel > 0)
            Me.btnChangeKyakuModel.Text = gudt項目Data(KeyCtrl.納入先依頼主変更).strName.Trim()
            Call subSet画面項目属性(KeyCtrl.担当者, .lblTantoCD, .txtTanto, .lblTantoNM)
            Call subSet画面項目属性(KeyCtrl.受注担当者, .lbl受注TantoCD, .txt受注Tanto, .lbl受注TantoNM)
            Call subSet画面項目属性(KeyCtrl.客先担当者, .lbl客先担当者, .txt客先担当者)
            Call subSet画面項目属性(KeyCtrl.受注日付, .lblDDate, .txtS_Date)
            '代引区分、配送区分
            Call subSet画面項目属性(KeyCtrl.代引区分, .lbl代引区分, .cbo代引区分)
            Call subSet画面項目属性(KeyCtrl.配送区分, .lbl配送区分, .cbo配送区分)
            Call subSet画面項目属性(KeyCtrl.伝票番号, .lblDenp, .txtDenp)
            '受注連番
            Call subSet画面項目属性(KeyCtrl.受注連番, .lbl受注連番, .lbl受注連番CD)
            Call subSet画面項目属性(KeyCtrl.摘要, .lbl摘要, .txt摘要)
        End With
    End Sub

    ''' <summary>
    ''' Everything is hidden first, so a level of 0 or below leaves the field hidden. Otherwise the
    ''' caption, TabIndex and TabStop come from the XML data. CBool turns 0 into False and any other
    ''' number into True. The comment label is only shown; its text is not changed.
    ''' </summary>
    Private Sub subSet画面項目属性(ByVal intI As Integer, ByVal lbl項目名 As Label, ByVal NnsTxt As Control, Optional ByVal lblコメント As Label = Nothing)
        ' いったんすべてを非表示
        If lbl項目名 IsNot Nothing Then
            lbl項目名.Visible = False
        End If
        NnsTxt.Visible = False
        If lblコメント IsNot Nothing Then
            lblコメント.Visible = False
        End If

        With gudt項目Data(intI)
            If .intLevel > 0 Then ' 表示項目（表示(1)／入力無し(2)／入力有り(3)）
                If lbl項目名 IsNot Nothing Then
                    lbl項目名.Visible = True
                End If
                NnsTxt.Visible = True

                If lbl項目名 IsNot Nothing Then
                    lbl項目名.Text = Trim(.strName)   ' 項目表示

                End If
                NnsTxt.TabIndex = .intIndex                  ' タブインデックス 
                NnsTxt.TabStop = CBool(.intTabStop)         ' タブストップ
                If lblコメント IsNot Nothing Then
                    lblコメント.Visible = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Enter押下時の移動処理　ComboBox用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subNextCtrl_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKUBUN.KeyDown, cbo配送区分.KeyDown, cbo代引区分.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Moves focus forward among tab-stop controls, searching nested containers and
            ' wrapping from the last one back to the first. The Enter key is not marked handled.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

End Class
