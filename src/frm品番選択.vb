' Shows a caller-supplied list of HinbanDto rows in a grid and lets the user pick one, returning
' its JAN code. The constructor stores the list and sets up the form and grid, OnLoad prepares the
' header and function-key bar, and OnShown binds the list to the grid. F12, or Enter on the grid,
' takes the current row, sets DialogResult to OK, stores the row's lngJAN in SelectedJan and
' closes. F1 closes with Cancel, so callers should read SelectedJan only after an OK result.
Imports GrapeCity.Win.MultiRow
Imports clsQFLA

Public Class frm品番選択

    'Ｆキー
    Private Const F終了 As Integer = 1
    Private Const F決定 As Integer = 12


    ''' <summary>
    ''' Stays at the default 0 unless a row is chosen, so after Cancel SelectedJan returns 0.
    ''' </summary>
    Private _selectedJan As Long

    ''' <summary>
    ''' 選択された品番のJANコードを取得するプロパティ
    ''' </summary>
    Public ReadOnly Property SelectedJan As Long
        Get
            Return Me._selectedJan
        End Get
    End Property

    Private hinbanList As List(Of HinbanDto)

    Public Sub New(hinbanList As List(Of HinbanDto))

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        'フォームレベルのキープレビュー
        With Me
            .MaximizeBox = False
            .MinimizeBox = False
            .ControlBox = False
            .StartPosition = FormStartPosition.CenterScreen
            .KeyPreview = True
            .Text = " "

        End With

        '明細の設定
        With Me.dgvBody
            .AllowUserToResizeRows = False
            .RowHeadersWidth = 30
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            ' With column generation off, the grid shows only columns already defined on it, not
            ' every property of HinbanDto.
            .AutoGenerateColumns = False
        End With

        Me.hinbanList = hinbanList

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        'ヘッダーの初期化
        With Me.CntHP
            .mcntHP_Init()
            .mcntHP_NAME(0) = "品番選択"
            Me.CntHP.mcntHP_Disp()
        End With

        '機能キー初期化
        With Me.cntFP
            .mcntFP_Init()

            .mcntFPintF_FUNC(0) = True
            .mcntFPintF_FUNC(F終了) = True

            '<< F1 >>
            .mcntFPstrL_NAME(F終了) = "F1"
            .mcntFPstrB_NAME(F終了) = "戻る"
            .mcntFPcolBColor(F終了) = Color.LightCoral
            .mcntFPcolFColor(F終了) = Color.Black

            '<< F12 >>
            .mcntFPintF_FUNC(F決定) = True
            .mcntFPstrL_NAME(F決定) = "F12"
            .mcntFPstrB_NAME(F決定) = "選択"
            .mcntFPcolBColor(F決定) = Color.WhiteSmoke
            .mcntFPcolFColor(F決定) = Color.DarkGreen

            Me.cntFP.cntsubFP_Disp(1)
        End With

        MyBase.OnLoad(e)

    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)

        MyBase.OnShown(e)
        Threading.Thread.Sleep(0)

        ' Binding waits until the form is on screen, and the list passed to the constructor is
        ' bound as it is.
        Me.dgvBody.DataSource = hinbanList

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)

        '機能キーの処理
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1 To System.Windows.Forms.Keys.F24
                ' Keys.F1 is 112, so subtracting 111 maps F1 to 1 and F12 (123) to 12, which match
                ' the F終了 and F決定 constants checked in CntFP_cntFkey_Down.
                Me.cntFP.cntFkey_Down_Chk(e.KeyCode - 111)
            Case Else
        End Select

        MyBase.OnKeyDown(e)

    End Sub

    Private Sub CntFP_cntFkey_Down(e As Integer) Handles cntFP.cntFkey_Down
        Dim hinban As HinbanDto

        Select Case e
            Case F終了
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
            Case F決定
                ' If the grid has no current row, or its bound item is not a HinbanDto, the key
                ' press is ignored and the dialog stays open.
                hinban = TryCast(Me.dgvBody.CurrentRow?.DataBoundItem, HinbanDto)
                If hinban Is Nothing Then
                    Return
                End If
                Me.DialogResult = DialogResult.OK
                Me._selectedJan = hinban.lngJAN
                Me.Close()

        End Select

    End Sub

    Private Sub dgvBody_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvBody.KeyDown
        Dim hinban As HinbanDto

        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                ' Enter on the grid makes the same selection as F12, including the same early
                ' return when there is no usable row.
                hinban = TryCast(Me.dgvBody.CurrentRow?.DataBoundItem, HinbanDto)
                If hinban Is Nothing Then
                    Return
                End If
                Me.DialogResult = DialogResult.OK
                Me._selectedJan = hinban.lngJAN
                Me.Close()
        End Select

    End Sub

End Class
