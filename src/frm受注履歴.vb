' Shows one customer's order history for a date range. The constructor stores the customer code,
' fills a read-only customer control and opens the shared DB helper; it throws if that helper
' cannot start. OnLoad sets up the header and the function-key panel, with F1 to exit and F11 to
' show history, and defaults the range to one year back through today. Function keys reach the
' panel through OnKeyDown, and the panel's cntFkey_Down event runs Search. Search queries
' HistoryDao, maps each row to a view model and binds the list to the grid.
Imports clsCommDB
Public Class frm受注履歴
    ''' <summary>
    ''' These values are panel button indexes and match the numbers OnKeyDown passes on, so F1 is 1
    ''' and F11 is 11.
    ''' </summary>
    Private Const F終了 = 1
    Private Const F検索 = 11

    Private _commDB As clsCommDB.mclsCommDB

    Private _kyakuCd As Long

    Public Sub New(kyakuData As KyakuModel)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        With Me
            .MaximizeBox = False
            .MinimizeBox = False
            .ControlBox = False '制御ボックス無効
            .StartPosition = FormStartPosition.CenterScreen
            .KeyPreview = True
            .Text = " "
        End With

        ' Only the code is kept; Search filters on it.
        _kyakuCd = kyakuData.Cd

        KyakuCtrl.ReadOnly = True
        KyakuCtrl.Title = gudt項目Data(KeyCtrl.顧客).strName.Trim().Replace("*", String.Empty)
        KyakuCtrl.SetKyakuModel(kyakuData)

        'インスタンス作成
        _commDB = New clsCommDB.mclsCommDB
        _commDB.mstrPATH = System.Windows.Forms.Application.StartupPath
        ' The DB helper must start before any query or message lookup, so a failure ends
        ' construction and the form is never shown.
        If _commDB.pfc共通開始(True) = False Then
            Throw New Exception("プログラム開始できませんでした。強制終了いたします。")
        End If


    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        With CntHP
            .mcntHP_Init()
            .mcntHP_NAME(0) = "顧客情報"
            .mcntHP_Disp()
        End With

        With cntFP
            .mcntFP_Init()

            .mcntFPintF_FUNC(0) = True
            .mcntFPintF_FUNC(1) = True
            .mcntFPstrL_NAME(1) = "F1"
            .mcntFPstrB_NAME(1) = "終了"
            .mcntFPcolBColor(1) = Color.LightCoral
            .mcntFPcolFColor(1) = Color.Black

            .mcntFPintF_FUNC(F検索) = True
            .mcntFPstrL_NAME(F検索) = "F11"
            .mcntFPstrB_NAME(F検索) = "履歴表示"
            .mcntFPcolBColor(F検索) = Color.LightGray
            .mcntFPcolFColor(F検索) = Color.Black

            cntFP.cntsubFP_Disp(1)
        End With

        ' Both boxes are filled in yyyy/MM/dd form, the same format the calendar writes back.
        txtSDate_F.Text = Today.AddYears(-1).ToString("yyyy/MM/dd")
        txtSDate_T.Text = Today.ToString("yyyy/MM/dd")

        MyBase.OnLoad(e)
    End Sub

    Private Async Function Search() As Task
        ' Both bounds go through fncCheck_CInt, the same conversion txtSDateToIsValid uses, so the
        ' query and the range check compare the same values.
        Dim histories = New HistoryDao(_commDB).Find(_kyakuCd, modMyTool.fncCheck_CInt(txtSDate_F.Text), modMyTool.fncCheck_CInt(txtSDate_T.Text))

        Dim viewModels = histories.Select(Function(m) MapFrom(m)).ToList
        TemplateHistoryView1.DataSource = viewModels
        ' The grid takes the list already set on the template, so both point to one list.
        GcMultiRow1.DataSource = TemplateHistoryView1.DataSource

    End Function

    Private Function MapFrom(dto As HistoryDto) As HistoryViewModel
        Dim vm = New HistoryViewModel

        With vm
            .SDate = dto.S_DATE
            .Jan = dto.JAN
            .SyohnNm = dto.SNM
            ' The amount depends on the tax kind: untaxed and KOUTAXUTI rows use URKIN, and UTAX
            ' rows use URKINS. Any other kind leaves Urkin at its default.
            Select Case dto.TAXKUBN
                Case clsQFLA.Const_NOTAX, clsQFLA.Const_KOUTAXUTI
                    .Urkin = dto.URKIN
                Case clsQFLA.Const_UTAX
                    .Urkin = dto.URKINS
            End Select
            .Kosu = dto.KOSU
        End With

        Return vm
    End Function

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        If e.KeyCode >= Keys.F1 AndAlso e.KeyCode <= Keys.F24 Then
            ' Keys.F1 is 112, so subtracting 111 gives 1 for F1 and 11 for F11.
            cntFP.cntFkey_Down_Chk(e.KeyCode - 111)        'F1=1
        Else
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Up, Keys.Down
                    e.Handled = True        'こうしないと２度おちする

                    ' Enter and Down move forward with Tab, and Up moves back with Shift+Tab.
                    If e.KeyCode <> Keys.Up Then
                        '下キー
                        SendKeys.Send("{TAB}")
                    Else
                        '上キー
                        SendKeys.Send("+{TAB}")
                    End If

            End Select
        End If
        ' The base call still raises KeyDown for the handlers below.
        MyBase.OnKeyDown(e)
    End Sub

    '//ファンクションキー押下処理
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles cntFP.cntFkey_Down
        Dim searchTask As Task
        Select Case e
            Case F終了
                ' The caller receives Cancel when the form is closed with F1.
                DialogResult = Windows.Forms.DialogResult.Cancel
                Close()
            Case F検索
                searchTask = Search()
        End Select
    End Sub

    Private Sub txtSDate_T_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtSDate_T.Validating
        ' This skips the check while the exit button has focus, so the form can still close with a
        ' bad range.
        If cntFP.btn01.Focused = True Then
            Exit Sub
        End If

        If txtSDateToIsValid() <> True Then
            ' Cancel keeps focus in the end-date box until the range is valid.
            e.Cancel = True
        End If
    End Sub

    Private Function txtSDateToIsValid() As Boolean

        Dim dateFrom As Integer = modMyTool.fncCheck_CInt(txtSDate_F.Text)
        Dim dateTo As Integer = modMyTool.fncCheck_CInt(txtSDate_T.Text)

        If dateFrom > dateTo Then
            ' The message text comes from FncGET_MSG(0, 16), is prefixed with the label text and
            ' is shown in panel display mode 5.
            _commDB.FncGET_MSG(0, 16)
            cntFP.mcntFPstrMsg = lblSDate.Text & "の" & _commDB.mstrMsg_2
            cntFP.cntsubFP_Disp(5)
            Return False
        End If
        Return True
    End Function


    '//受注日付入力処理
    Private Sub txtSDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSDate_F.KeyDown, txtSDate_T.KeyDown
        Dim objCtl As Control
        Dim frmCal As FrmMCalendar.mFrmMCalendar
        Dim pos As Point
        Select Case e.KeyCode
            Case Keys.Home
                objCtl = CType(sender, Control)
                frmCal = New FrmMCalendar.mFrmMCalendar
                ' The calendar opens directly under the text box, in screen coordinates.
                pos = objCtl.PointToScreen(New Point(0, objCtl.Height))
                frmCal.Location = pos
                ' The calendar preselects the date only when the box holds text that parses as a
                ' date.
                If IsDate(objCtl.Text) Then
                    frmCal.mclMCalender1.SelectionEnd = CDate(objCtl.Text)
                End If
                frmCal.ShowDialog(objCtl.FindForm())
                ' The box is changed, and focus moves on, only when the calendar reports that a
                ' date was picked.
                If frmCal.mblnOutFlag Then
                    objCtl.Text = Format(frmCal.mdtmOutDate, "yyyy/MM/dd")
                    Me.SelectNextControl(objCtl, True, True, True, True)
                End If
                frmCal.Dispose()
                e.Handled = True
        End Select
    End Sub

    '//全選択 Click
    Private Sub txtSDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSDate_F.Click, txtSDate_T.Click
        Dim objTEXT As TextBox
        objTEXT = CType(sender, TextBox)
        ' Selecting all lets typed input replace the whole date.
        objTEXT.SelectAll()
    End Sub

End Class
