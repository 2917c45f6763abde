<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm予約商品検索
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CntFP = New cntFkeyPanel86.cntFkeyPanel86()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCD = New NnsTextBox.NnsTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSDATE = New NnsTextBox.NnsTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEDATE = New NnsTextBox.NnsTextBox()
        Me.dgvYSYO = New System.Windows.Forms.DataGridView()
        Me.SEL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DENP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COLOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HINBAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZANKOSU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KOSU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SUMIKOSU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UKIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtHinban = New NnsTextBox.NnsTextBox()
        CType(Me.dgvYSYO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CntFP
        '
        Me.CntFP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CntFP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CntFP.Location = New System.Drawing.Point(0, 487)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(916, 92)
        Me.CntFP.TabIndex = 0
        Me.CntFP.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(915, 31)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "予約商品管理番号検索"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 28)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "商品コード :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCD
        '
        Me.TxtCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtCD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtCD.Location = New System.Drawing.Point(104, 40)
        Me.TxtCD.MaxLength = 13
        Me.TxtCD.Name = "TxtCD"
        Me.TxtCD.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.HanAlpha
        Me.TxtCD.NnsDecimal = 0
        Me.TxtCD.NnsDefault = "0"
        Me.TxtCD.NnsErrValue = False
        Me.TxtCD.NnsExitCheck = True
        Me.TxtCD.NnsFormat = ""
        Me.TxtCD.NnsMaxByte = 13
        Me.TxtCD.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.TxtCD.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtCD.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUM
        Me.TxtCD.NnsMsg = ""
        Me.TxtCD.NnsNextFocus = True
        Me.TxtCD.NnsOnlyChar = ""
        Me.TxtCD.NnsSelAll = True
        Me.TxtCD.Nnsﾏｲﾅｽ = False
        Me.TxtCD.Size = New System.Drawing.Size(163, 28)
        Me.TxtCD.TabIndex = 0
        Me.TxtCD.Tag = "2"
        Me.TxtCD.Text = " "
        Me.TxtCD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(527, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 28)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "開始日付 :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSDATE
        '
        Me.TxtSDATE.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSDATE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtSDATE.Location = New System.Drawing.Point(628, 40)
        Me.TxtSDATE.MaxLength = 10
        Me.TxtSDATE.Name = "TxtSDATE"
        Me.TxtSDATE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.HanAlpha
        Me.TxtSDATE.NnsDecimal = 0
        Me.TxtSDATE.NnsDefault = "0"
        Me.TxtSDATE.NnsErrValue = False
        Me.TxtSDATE.NnsExitCheck = True
        Me.TxtSDATE.NnsFormat = ""
        Me.TxtSDATE.NnsMaxByte = 10
        Me.TxtSDATE.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.TxtSDATE.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TxtSDATE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DateNum
        Me.TxtSDATE.NnsMsg = ""
        Me.TxtSDATE.NnsNextFocus = True
        Me.TxtSDATE.NnsOnlyChar = ""
        Me.TxtSDATE.NnsSelAll = True
        Me.TxtSDATE.Nnsﾏｲﾅｽ = False
        Me.TxtSDATE.Size = New System.Drawing.Size(119, 28)
        Me.TxtSDATE.TabIndex = 2
        Me.TxtSDATE.Tag = "3"
        Me.TxtSDATE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label6.Location = New System.Drawing.Point(753, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 28)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEDATE
        '
        Me.txtEDATE.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEDATE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtEDATE.Location = New System.Drawing.Point(797, 40)
        Me.txtEDATE.MaxLength = 10
        Me.txtEDATE.Name = "txtEDATE"
        Me.txtEDATE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.HanAlpha
        Me.txtEDATE.NnsDecimal = 0
        Me.txtEDATE.NnsDefault = "0"
        Me.txtEDATE.NnsErrValue = False
        Me.txtEDATE.NnsExitCheck = True
        Me.txtEDATE.NnsFormat = ""
        Me.txtEDATE.NnsMaxByte = 10
        Me.txtEDATE.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtEDATE.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtEDATE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DateNum
        Me.txtEDATE.NnsMsg = ""
        Me.txtEDATE.NnsNextFocus = True
        Me.txtEDATE.NnsOnlyChar = ""
        Me.txtEDATE.NnsSelAll = True
        Me.txtEDATE.Nnsﾏｲﾅｽ = False
        Me.txtEDATE.Size = New System.Drawing.Size(119, 28)
        Me.txtEDATE.TabIndex = 3
        Me.txtEDATE.Tag = "4"
        Me.txtEDATE.Text = " "
        Me.txtEDATE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvYSYO
        '
        Me.dgvYSYO.AllowUserToAddRows = False
        Me.dgvYSYO.AllowUserToDeleteRows = False
        Me.dgvYSYO.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvYSYO.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvYSYO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvYSYO.BackgroundColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvYSYO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvYSYO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvYSYO.ColumnHeadersHeight = 24
        Me.dgvYSYO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvYSYO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SEL, Me.DENP, Me.CD, Me.NM, Me.COLOR, Me.HINBAN, Me.SDATE, Me.EDATE, Me.ZANKOSU, Me.KOSU, Me.SUMIKOSU, Me.UKIN})
        Me.dgvYSYO.GridColor = System.Drawing.SystemColors.Control
        Me.dgvYSYO.Location = New System.Drawing.Point(2, 74)
        Me.dgvYSYO.Name = "dgvYSYO"
        Me.dgvYSYO.RowHeadersVisible = False
        Me.dgvYSYO.RowTemplate.Height = 21
        Me.dgvYSYO.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvYSYO.Size = New System.Drawing.Size(916, 446)
        Me.dgvYSYO.TabIndex = 88
        '
        'SEL
        '
        Me.SEL.DataPropertyName = "SEL"
        Me.SEL.Frozen = True
        Me.SEL.HeaderText = "選択*"
        Me.SEL.Name = "SEL"
        Me.SEL.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SEL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SEL.Width = 50
        '
        'DENP
        '
        Me.DENP.DataPropertyName = "DENP"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "0"
        Me.DENP.DefaultCellStyle = DataGridViewCellStyle3
        Me.DENP.Frozen = True
        Me.DENP.HeaderText = "管理番号"
        Me.DENP.Name = "DENP"
        Me.DENP.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DENP.Width = 80
        '
        'CD
        '
        Me.CD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CD.DataPropertyName = "CD"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "0"
        Me.CD.DefaultCellStyle = DataGridViewCellStyle4
        Me.CD.HeaderText = "商品"
        Me.CD.MinimumWidth = 85
        Me.CD.Name = "CD"
        Me.CD.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'NM
        '
        Me.NM.DataPropertyName = "NM"
        Me.NM.HeaderText = "名称"
        Me.NM.Name = "NM"
        Me.NM.Width = 120
        '
        'COLOR
        '
        Me.COLOR.DataPropertyName = "COLOR"
        Me.COLOR.HeaderText = "カラー"
        Me.COLOR.Name = "COLOR"
        Me.COLOR.Width = 70
        '
        'HINBAN
        '
        Me.HINBAN.DataPropertyName = "HINBAN"
        Me.HINBAN.HeaderText = "品番"
        Me.HINBAN.Name = "HINBAN"
        Me.HINBAN.Width = 110
        '
        'SDATE
        '
        Me.SDATE.DataPropertyName = "SDATE"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "0000/00/00"
        Me.SDATE.DefaultCellStyle = DataGridViewCellStyle5
        Me.SDATE.HeaderText = "開始日"
        Me.SDATE.Name = "SDATE"
        Me.SDATE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SDATE.Width = 70
        '
        'EDATE
        '
        Me.EDATE.DataPropertyName = "EDATE"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0000/00/00"
        Me.EDATE.DefaultCellStyle = DataGridViewCellStyle6
        Me.EDATE.HeaderText = "終了日"
        Me.EDATE.Name = "EDATE"
        Me.EDATE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.EDATE.Width = 70
        '
        'ZANKOSU
        '
        Me.ZANKOSU.DataPropertyName = "ZANKOSU"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "#,0"
        Me.ZANKOSU.DefaultCellStyle = DataGridViewCellStyle7
        Me.ZANKOSU.HeaderText = "残数"
        Me.ZANKOSU.Name = "ZANKOSU"
        Me.ZANKOSU.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ZANKOSU.Width = 60
        '
        'KOSU
        '
        Me.KOSU.DataPropertyName = "KOSU"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "#,##0"
        Me.KOSU.DefaultCellStyle = DataGridViewCellStyle8
        Me.KOSU.HeaderText = "目標数"
        Me.KOSU.Name = "KOSU"
        Me.KOSU.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.KOSU.Width = 60
        '
        'SUMIKOSU
        '
        Me.SUMIKOSU.DataPropertyName = "SUMIKOSU"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "#,0"
        Me.SUMIKOSU.DefaultCellStyle = DataGridViewCellStyle9
        Me.SUMIKOSU.HeaderText = "予約数"
        Me.SUMIKOSU.Name = "SUMIKOSU"
        Me.SUMIKOSU.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SUMIKOSU.Width = 60
        '
        'UKIN
        '
        Me.UKIN.DataPropertyName = "UKIN"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "#,##0"
        Me.UKIN.DefaultCellStyle = DataGridViewCellStyle10
        Me.UKIN.HeaderText = "単価"
        Me.UKIN.Name = "UKIN"
        Me.UKIN.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UKIN.Width = 60
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(733, 451)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(63, 68)
        Me.Panel1.TabIndex = 89
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(273, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 28)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "品番 :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHinban
        '
        Me.txtHinban.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtHinban.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHinban.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHinban.Location = New System.Drawing.Point(358, 40)
        Me.txtHinban.MaxLength = 15
        Me.txtHinban.Name = "txtHinban"
        Me.txtHinban.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.HanAlpha
        Me.txtHinban.NnsDecimal = 0
        Me.txtHinban.NnsDefault = "0"
        Me.txtHinban.NnsErrValue = False
        Me.txtHinban.NnsExitCheck = True
        Me.txtHinban.NnsFormat = ""
        Me.txtHinban.NnsMaxByte = 15
        Me.txtHinban.NnsMaxValue = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.txtHinban.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHinban.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.AlphaNum
        Me.txtHinban.NnsMsg = ""
        Me.txtHinban.NnsNextFocus = True
        Me.txtHinban.NnsOnlyChar = ""
        Me.txtHinban.NnsSelAll = True
        Me.txtHinban.Nnsﾏｲﾅｽ = False
        Me.txtHinban.Size = New System.Drawing.Size(163, 28)
        Me.txtHinban.TabIndex = 1
        Me.txtHinban.Tag = "2"
        '
        'Frm予約商品検索
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(920, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.dgvYSYO)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TxtSDATE)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtEDATE)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtHinban)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtCD)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "Frm予約商品検索"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "　"
        CType(Me.dgvYSYO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CntFP As cntFkeyPanel86.cntFkeyPanel86
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents TxtCD As NnsTextBox.NnsTextBox
    Public WithEvents TxtSDATE As NnsTextBox.NnsTextBox
    Public WithEvents txtEDATE As NnsTextBox.NnsTextBox
    Friend WithEvents dgvYSYO As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SEL As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DENP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COLOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HINBAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZANKOSU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KOSU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SUMIKOSU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UKIN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtHinban As NnsTextBox.NnsTextBox
End Class
