''' <summary>
''' Shows a modal dialog for searching YsyoDto records by code, date range and HINBAN, or for
''' showing a list the caller has preloaded, and returns the row the user picks. The constructor
''' opens the shared database helper and fills in default criteria. OnLoad sets up the function-key
''' panel CntFP, and OnKeyDown turns F1 to F12 into slot numbers that come back through
''' cntFkey_Down. A search wraps each DTO in a VModel row and swaps the enabled keys so the user can
''' only select, abort or go back, and F3 reverses that swap. Every way of picking a row goes
''' through SelectRow, which fills the Selected* properties and sets DialogResult to OK before the
''' form closes.
''' </summary>
Public Class Frm予約商品検索

    ''' <summary>
    ''' These values match the function-key ordinals, so the number from OnKeyDown indexes the CntFP
    ''' arrays directly.
    ''' </summary>
    Private Const F終了 As Integer = 1
    Private Const F中止 As Integer = 3
    Private Const F検索 As Integer = 11
    Private Const F実行 As Integer = 12

    Private _commDB As clsCommDB.mclsCommDB
    Dim _kaisya As Integer
    Private _YSYO As clsYSYO.mclsYSYO

    Private _selectedDenp As Integer
    ''' <summary>
    ''' The Selected* values are set only by SelectRow, so the caller should read them only after
    ''' the dialog returns OK.
    ''' </summary>
    Public ReadOnly Property SelectedDenp As Integer
        Get
            Return _selectedDenp
        End Get
    End Property
    Private _selectedZanKosu As Decimal
    Public ReadOnly Property SelectedZanKosu As Decimal
        Get
            Return _selectedZanKosu
        End Get
    End Property

    Private _selectedJan As Long
    Public ReadOnly Property SelectedJan As Long
        Get
            Return _selectedJan
        End Get
    End Property

    Private _selectedHinban As String
    Public ReadOnly Property SelectedHinban As String
        Get
            Return _selectedHinban
        End Get
    End Property

    Private _selectedColor As String
    Public ReadOnly Property SelectedColor As String
        Get
            Return _selectedColor
        End Get
    End Property

    Private _DataSouse As List(Of clsQFLA.YsyoDto)
    ''' <summary>
    ''' When the caller sets this before showing the form, OnShown displays these rows and the user
    ''' cannot search.
    ''' </summary>
    Public Property DataSouse As List(Of clsQFLA.YsyoDto)
        Get
            Return _DataSouse
        End Get
        Set(value As List(Of clsQFLA.YsyoDto))
            _DataSouse = value
        End Set
    End Property
    Private _EndDate As Integer
    ''' <summary>
    ''' This is passed to SearchForZan as its fourth argument and has no input box on this form.
    ''' </summary>
    Public Property EndDate As Integer
        Get
            Return _EndDate
        End Get
        Set(value As Integer)
            _EndDate = value
        End Set
    End Property

    ''' <summary>
    ''' Each instance is one grid row; the designer columns bind to these property names because
    ''' automatic column generation is turned off.
    ''' </summary>
    Public Class VModel
        Public Sub New()

        End Sub

        Public Sub New(dto As clsQFLA.YsyoDto)
            ' This text is the caption of column 0, which the click handler treats as the select
            ' button.
            SEL = "選択"
            DENP = dto.DENP
            CD = dto.CD
            NM = dto.NM
            HINBAN = dto.HINBAN
            COLOR = dto.COLOR
            SDATE = dto.SDATE
            EDATE = dto.EDATE
            UKIN = dto.UKIN
            ' The value is derived as KOSU minus SUMIKOSU, so KOSU 10 and SUMIKOSU 3 give ZANKOSU
            ' 7.
            ZANKOSU = dto.KOSU - dto.SUMIKOSU
            KOSU = dto.KOSU
            SUMIKOSU = dto.SUMIKOSU
        End Sub

        Public Property SEL As String
        Public Property DENP As Integer
        Public Property CD As Long
        Public Property NM As String
        Public Property HINBAN As String
        Public Property COLOR As String
        Public Property SDATE As Integer
        Public Property EDATE As Integer
        Public Property UKIN As Decimal
        Public Property ZANKOSU As Decimal
        Public Property KOSU As Decimal
        Public Property SUMIKOSU As Decimal
    End Class

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        Call InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        With Me
            .MaximizeBox = False
            .MinimizeBox = False
            .ControlBox = False
            .StartPosition = FormStartPosition.CenterScreen
            .KeyPreview = True

            .Text = " "
        End With

        Me.dgvYSYO.AutoGenerateColumns = False

        _commDB = New clsCommDB.mclsCommDB
        _commDB.mstrPATH = Application.StartupPath

        ' If startup fails, the exception is thrown from the constructor, so the caller creating
        ' the form has to handle it.
        If _commDB.pfc共通開始(True) = False Then
            'データベースが開けない時は終了
            Throw New Exception("プログラム開始できませんでした。強制終了いたします。")
        End If

        _kaisya = _commDB.Xml初期設定.Xml会社

        _YSYO = New clsYSYO.mclsYSYO
        ' The helper shares the same connection and common object instead of opening its own.
        _YSYO.mcnnMate = _commDB.mcnnMate
        _YSYO.mobjcommDB = _commDB

        ' These defaults become a code of 0 and a start date of 0, so only the end date, today,
        ' limits the first search.
        Me.TxtCD.Text = "0"
        Me.TxtSDATE.Text = "0000/00/00"
        Me.txtEDATE.Text = Format(Now, "yyyy/MM/dd")
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        CntFP.mcntFP_Init()

        ' F12 starts disabled because there are no rows to pick until a search succeeds or OnShown
        ' loads the preloaded list.
        CntFP.mcntFPintF_FUNC(0) = True
        CntFP.mcntFPintF_FUNC(F終了) = True
        CntFP.mcntFPintF_FUNC(F中止) = True
        CntFP.mcntFPintF_FUNC(F検索) = True
        CntFP.mcntFPintF_FUNC(F実行) = False

        CntFP.mcntFPstrL_NAME(F終了) = "F1"
        CntFP.mcntFPstrB_NAME(F終了) = "戻る"
        CntFP.mcntFPcolBColor(F終了) = System.Drawing.Color.LightCoral
        CntFP.mcntFPcolFColor(F終了) = System.Drawing.Color.Black

        CntFP.mcntFPstrL_NAME(F中止) = "F3"
        CntFP.mcntFPstrB_NAME(F中止) = "中止"
        CntFP.mcntFPcolBColor(F中止) = System.Drawing.Color.LightPink
        CntFP.mcntFPcolFColor(F中止) = System.Drawing.Color.Red

        CntFP.mcntFPstrL_NAME(F検索) = "F11"
        CntFP.mcntFPstrB_NAME(F検索) = "検索"
        CntFP.mcntFPcolBColor(F検索) = System.Drawing.Color.LightBlue
        CntFP.mcntFPcolFColor(F検索) = System.Drawing.Color.Black

        CntFP.mcntFPstrL_NAME(F実行) = "F12"
        CntFP.mcntFPstrB_NAME(F実行) = "選択"
        CntFP.mcntFPcolBColor(F実行) = System.Drawing.Color.DarkBlue
        CntFP.mcntFPcolFColor(F実行) = System.Drawing.Color.White

        ' The panel is redrawn only after all slot settings are written, so the new states become
        ' visible at that point.
        CntFP.cntsubFP_Disp(1)

        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        '予約商品検索検次前の商品表示
        If (DataSouse IsNot Nothing) Then
            ' The rows are converted before the keys are changed, so the enabled keys match the
            ' grid that gets shown.
            Dim list As List(Of VModel) = DataSouse.Select(Function(dto)
                                                               Return New VModel(dto)
                                                           End Function).ToList
            ' With search and abort off, the preloaded list can't be replaced or cleared, leaving
            ' only F1 or a selection.
            CntFP.mcntFPintF_FUNC(F検索) = False
            CntFP.mcntFPintF_FUNC(F中止) = False
            CntFP.mcntFPintF_FUNC(F実行) = True
            CntFP.cntsubFP_Disp(1)

            Me.dgvYSYO.DataSource = list
            Me.dgvYSYO.Focus()
        Else
            '通常の処理
            txtHinban.Focus()
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        If (e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F12) Then

            ' Keys.F1 has the value 112, so subtracting 111 maps F1 to 1, F3 to 3, F11 to 11 and
            ' F12 to 12.
            CntFP.cntFkey_Down_Chk(e.KeyCode - 111)

        End If
        MyBase.OnKeyDown(e)
    End Sub

    Private Sub CntFP_cntFkey_Down(e As Integer) Handles CntFP.cntFkey_Down

        Select Case e

            Case F終了
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            ' This returns the form to entry mode by turning search back on, turning select off
            ' and emptying the grid.
            Case F中止
                CntFP.mcntFPintF_FUNC(F検索) = True
                CntFP.mcntFPintF_FUNC(F実行) = False
                CntFP.cntsubFP_Disp(1)

                Me.dgvYSYO.DataSource = Nothing

                txtHinban.Focus()
                txtHinban.SelectAll()

            Case F検索            '検索処理
                Call sub検索処理()

            Case F実行
                ' SelectRow sets OK only when the current row holds a VModel; otherwise the form
                ' still closes without setting any result.
                SelectRow()
                Me.Close()

        End Select

    End Sub

    '***************************************************************
    '*機能      :検索処理サブルーチン
    '*形式      :Private Sub sub検索処理()
    '***************************************************************
    Private Sub sub検索処理()

        Dim lngCode As Long
        Dim intSDATE As Integer
        Dim intEDATE As Integer

        ' Val reads the leading digits once slashes are removed; a cleared box or text that is not
        ' numeric gives 0, which sets no condition. The default "0000/00/00" becomes 0.
        lngCode = Val(Me.TxtCD.Text)
        intSDATE = Val(Replace(Me.TxtSDATE.Text, "/", ""))
        intEDATE = Val(Replace(Me.txtEDATE.Text, "/", ""))

        ' The grid is emptied before the connection check, so a failed connection leaves no
        ' earlier results on screen.
        Me.dgvYSYO.DataSource = Nothing

        '接続確認をする
        If _commDB.pfcDBOpen = False Then
            CntFP.mcntFPstrMsg = "データベースに接続できませんでした"
            CntFP.cntsubFP_Disp(5)
            Exit Sub
        End If

        ' The search runs on gobjCommDB, while the connection check and the later Close use
        ' _commDB.
        Dim list As List(Of VModel) = New clsQFLA.YsyoDao(gobjCommDB).SearchForZan(lngCode, intSDATE, intEDATE, Me.EndDate, Me.txtHinban.Text.Trim).Select(Function(dto)
                                                                                                                                                        Return New VModel(dto)
                                                                                                                                                    End Function).ToList
        ' After a search with no rows, F12 stays disabled and focus goes back to HINBAN so the
        ' criteria can be corrected.
        If list.Count <> 0 Then
            CntFP.mcntFPintF_FUNC(F検索) = False
            CntFP.mcntFPintF_FUNC(F実行) = True
            CntFP.cntsubFP_Disp(1)

            Me.dgvYSYO.DataSource = list
            Me.dgvYSYO.Focus()
        Else
            MsgBox("予約商品管理検索はありませんでした。")
            Me.txtHinban.Focus()
            Me.txtHinban.SelectAll()
        End If

        ' The connection opened by pfcDBOpen is closed after both the empty and non-empty
        ' outcomes; the earlier Exit Sub returns before this line.
        _commDB.mcnnMate.Close()

    End Sub

    Private Sub dgvYSYO_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvYSYO.CellContentClick
        '選択ボタン
        If e.ColumnIndex = 0 Then
            SelectRow()
            Close()
        End If
    End Sub

    Private Sub dgvYSYO_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvYSYO.CellDoubleClick
        ' A negative row index means the header was double-clicked, which has no bound row to
        ' select.
        If e.RowIndex < 0 Then Exit Sub
        SelectRow()
        Close()
    End Sub

    Private Sub dgvYSYO_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvYSYO.KeyDown
        ' The null check keeps Enter on an empty grid from closing the dialog.
        If e.KeyCode = Keys.Enter AndAlso dgvYSYO.CurrentRow IsNot Nothing Then
            SelectRow()
            Close()
        End If
    End Sub

    Private Sub SelectRow()
        If dgvYSYO.CurrentRow Is Nothing Then Exit Sub
        ' TryCast yields Nothing for a row that is not bound to a VModel, which leaves the result
        ' and the Selected* values unchanged.
        Dim mdl As VModel = TryCast(dgvYSYO.CurrentRow.DataBoundItem, VModel)
        If mdl IsNot Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me._selectedDenp = mdl.DENP
            Me._selectedZanKosu = mdl.ZANKOSU
            Me._selectedJan = mdl.CD
            Me._selectedHinban = mdl.HINBAN
            Me._selectedColor = mdl.COLOR
        End If
    End Sub

End Class
