''' <summary>
''' 受注伝票入力 共通モジュール: the globals, the settings read at start and the shared objects
''' (DB, masters, lookup screens) of the program.
''' </summary>
Public Module ModH1401WS

    ''' <summary>
    ''' genmMode holds one of these. The entry form sets 新規 on load, and F6, F7 and F8 switch it;
    ''' sub処理区分画面設定 colours the screen to match.
    ''' </summary>
    Public Enum 処理Mode
        新規
        変更
        削除
    End Enum

    ''' <summary>Header fields; the value is the slot in gudt項目Data and mctrlKey.</summary>
    Public Enum KeyCtrl
        区分 = 1
        店舗
        顧客
        納入先
        依頼主
        納入先依頼主変更
        担当者
        受注担当者
        客先担当者
        受注日付
        代引区分
        配送区分
        伝票番号
        受注連番
        摘要
    End Enum

    ''' <summary>One field of the screen definition XML.</summary>
    Public Structure 項目
        ''' <summary>
        ''' fncMake1Line writes these fields in this order as one CSV line, with four-digit numbers,
        ''' a five-digit intFocus and an eight-wide strNewSet.
        ''' </summary>
        Dim strName As String
        Dim intLevel As Integer
        Dim intInit As Integer
        Dim intIndex As Integer
        Dim intTabStop As Integer
        Dim intFocus As Integer
        Dim strNewSet As String
        Dim strMemo1 As String
        Dim strMemo2 As String
    End Structure

    ''' <summary>
    ''' Copied into gobjCommDB.mstrPGMID here and in the form's Load, and sent as GAMEN_ID when a
    ''' slip is deleted.
    ''' </summary>
    Public Const gstrPGMID As String = "H1401QF"
    Public gstrVER As String
    ''' <summary>
    ''' fncStartMain hands this folder to the DB object, and the form's Load reads the clsCommDB.dll
    ''' version from it.
    ''' </summary>
    Public gstrAPL_PATH As String = Application.StartupPath
    Public genmMode As 処理Mode
    ''' <summary>Slot 0: printer name; 1..15: the header fields.</summary>
    Public gudt項目Data(15) As 項目

    ' 画面の色と処理名
    Public gcolB新規 As Color = Color.FromArgb(224, 255, 224)
    Public gcolF新規 As Color = Color.DarkGreen
    Public gcolB変更 As Color = Color.FromArgb(255, 255, 208)
    Public gcolF変更 As Color = Color.DarkBlue
    Public gcolB削除 As Color = Color.FromArgb(255, 224, 224)
    Public gcolF削除 As Color = Color.DarkRed
    Public gcolB会計 As Color = Color.LightSkyBlue
    Public gcolF会計 As Color = Color.Black
    Public gcolB印字 As Color = Color.Khaki
    Public gcolF印字 As Color = Color.Black
    ''' <summary>
    ''' sub処理区分画面設定 writes these names into header slot 10 beside the mode's background colour.
    ''' </summary>
    Public gstr新規処理 As String = "新規"
    Public gstr変更処理 As String = "変更"
    Public gstr削除処理 As String = "削除"

    ' 運用設定 (INI\初期設定.xml)
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gintIni端末 As Integer
    ''' <summary>
    ''' subTANTO_OK updates this, and the form writes it back to the settings XML when it closes.
    ''' </summary>
    Public glngIni担当者 As Long
    Public gintIni担当Level As Integer
    Public gstrIniCSV_WRITE_PATHLast As String
    ''' <summary>
    ''' 99999 means no fixed store. Any other value locks the store fields to that store.
    ''' </summary>
    Public gintIni処理店舗 As Integer
    ''' <summary>
    ''' Above 0, F7 and F8 ask for a password before the mode changes. At 0 they switch at once.
    ''' </summary>
    Public gintIni伝票変更Pass As Integer
    ''' <summary>
    ''' When True, F12 asks Yes/No before saving.
    ''' </summary>
    Public gblnIni実行chk As Boolean
    Public gintNebikiBumon As Integer
    Public gintUnchinBumon As Integer
    Public gintSyohnTenpoLock As Integer
    Public gintRound売価 As Integer
    Public gint端数処理 As Integer
    Public gblnColorNameType As Boolean
    Public gblnSizeNameType As Boolean
    Public gintDispSort_03 As Integer
    Public gintDispSort_05 As Integer
    Public gintDispSort_14 As Integer
    Public gblnFlgGuidMsg残す As Boolean

    ' 共通オブジェクト
    Public gobjCommDB As clsCommDB.mclsCommDB
    ''' <summary>
    ''' fncInitDB creates these objects, so they stay Nothing until it has run.
    ''' </summary>
    Public gobjTanto As clsTANTO.mclsTANTO
    Public gobjKmf As clsKMF.mclsKMF
    Public gobjSName As clsSNAME.mclsSNAME
    Public gobjPassWord As FrmPassWard.frmPassW
    Public mobjDENP_Get As FrmDENP_GET.mFrmDENP_GET
    Public gFrmMs_Get As FrmMs_Get.mFrmMs_Get

    ''' <summary>Opens the DB and reads the settings. False ends the program.</summary>
    Public Function fncStartMain() As Boolean
        gobjCommDB.mstrPGMID = gstrPGMID
        gobjCommDB.mstrPATH = gstrAPL_PATH
        ' The form's Load ends the process with End when this function returns False.
        If Not gobjCommDB.pfc共通開始(True) Then
            MessageBox.Show("データベースに接続できません。" & vbCrLf & "プログラムを終了します", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        With gobjCommDB.Xml初期設定
            ' CInt and CLng throw on a setting that is not a number, so a bad value stops start-up
            ' with an exception instead of a False result.
            gintIni会社 = CInt(.Xml会社)
            gintIni店舗 = CInt(.Xml店舗)
            gintIni端末 = CInt(.Xml端末)
            glngIni担当者 = CLng(.Xml担当者)
            gintIni担当Level = CInt(.Xml担当Level)
            gstrIniCSV_WRITE_PATHLast = .XmlCSV_WRITE_PATHLast
            gintIni処理店舗 = CInt(.Xml処理店舗)
            gintIni伝票変更Pass = CInt(.Xml伝票変更Pass)
            ' A flag is on only for the exact text "1". Any other text gives False.
            gblnIni実行chk = (.Xml実行chk = "1")
            gintNebikiBumon = CInt(.XmlNebikiBumon)
            gintUnchinBumon = CInt(.XmlUnchinBumon)
            gintSyohnTenpoLock = CInt(.XmlSyohnTenpoLock)
            gintRound売価 = CInt(.XmlRound売価)
            gint端数処理 = CInt(.Xml端数処理)
            gblnColorNameType = (.XmlColorNameType = "1")
            gblnSizeNameType = (.XmlSizeNameType = "1")
            gintDispSort_03 = CInt(.XmlDispSort_03)
            gintDispSort_05 = CInt(.XmlDispSort_05)
            gintDispSort_14 = CInt(.XmlDispSort_14)
        End With
        Return True
    End Function

    ''' <summary>Creates the master objects and lookup screens; returns an error message or "".</summary>
    Public Function fncInitDB() As String
        Try
            ' The DB must be open before the master objects are built, because each of them takes
            ' mcnnMate from gobjCommDB.
            If Not gobjCommDB.pfcDBOpen() Then Return "データベースに接続できません。"
            gobjTanto = New clsTANTO.mclsTANTO With {.mcnnMate = gobjCommDB.mcnnMate, .mobjcommDB = gobjCommDB}
            gobjKmf = New clsKMF.mclsKMF With {.mcnnMate = gobjCommDB.mcnnMate, .mobjcommDB = gobjCommDB}
            gobjSName = New clsSNAME.mclsSNAME With {.mcnnMate = gobjCommDB.mcnnMate, .mobjcommDB = gobjCommDB}
            gobjPassWord = New FrmPassWard.frmPassW
            mobjDENP_Get = New FrmDENP_GET.mFrmDENP_GET With {.mcnnMate = gobjCommDB.mcnnMate}
            gFrmMs_Get = New FrmMs_Get.mFrmMs_Get With {.mobjcommDB = gobjCommDB}
            Return ""
        Catch ex As Exception
            ' The full exception goes to the log. Only its message reaches the caller, which shows
            ' it and ends the process.
            gobjCommDB.psbログ出力(ex.ToString)
            Return "初期情報の取得に失敗しました。" & vbCrLf & ex.Message
        End Try
    End Function

    ''' <summary>Opens the calendar under ctrl and writes the picked date into it.</summary>
    Public Function subShowCalendar(ctrl As Object) As Boolean
        ' DirectCast throws if ctrl is not a Control.
        Dim box = DirectCast(ctrl, Control)
        Using frm As New FrmMCalendar.mFrmMCalendar
            ' Text that is not a date leaves the calendar on its own default.
            If IsDate(box.Text) Then frm.mclMCalender1.SetDate(CDate(box.Text))
            ' (0, Height) in the box's coordinates is its bottom-left corner, so the calendar
            ' opens just under the box.
            frm.Location = box.PointToScreen(New Point(0, box.Height))
            frm.ShowDialog(box.FindForm)
            ' Closing without picking a date returns False and leaves the text unchanged.
            If Not frm.mblnOutFlag Then Return False
            box.Text = frm.mdtmOutDate.ToString("yyyy/MM/dd")
        End Using
        Return True
    End Function

End Module

Public Module modMyTool

    ''' <summary>The number in the text (slashes and commas ignored), 0 when there is none.</summary>
    Public Function fncCheck_CInt(strValue As String) As Integer
        ' TryParse leaves value at 0 when it fails. For example, "1,234" gives 1234 and "12/3"
        ' gives 123, while "abc", or a number too big for Integer, gives 0.
        Dim value As Integer
        Integer.TryParse(Replace(Replace(strValue & "", "/", ""), ",", ""), value)
        Return value
    End Function

    ''' <summary>
    ''' Works like fncCheck_CInt, but over the Long range.
    ''' </summary>
    Public Function fncCheck_CLng(strValue As String) As Long
        Dim value As Long
        Long.TryParse(Replace(Replace(strValue & "", "/", ""), ",", ""), value)
        Return value
    End Function

End Module
