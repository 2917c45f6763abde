Partial Class frmH1401QF
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CntHP = New cntHaedPanel.cntHeadPanel()
        Me.pnlKey = New System.Windows.Forms.Panel()
        Me.KubnHint = New System.Windows.Forms.Label()
        Me.cbo受注Tanto = New System.Windows.Forms.ComboBox()
        Me.txt受注Tanto = New NnsTextBox.NnsTextBox()
        Me.lbl受注TantoNM = New System.Windows.Forms.Label()
        Me.lbl受注TantoCD = New System.Windows.Forms.Label()
        Me.cbo配送区分 = New System.Windows.Forms.ComboBox()
        Me.cbo代引区分 = New System.Windows.Forms.ComboBox()
        Me.btnChangeKyakuModel = New System.Windows.Forms.Button()
        Me.txt依頼主 = New NnsTextBox.NnsTextBox()
        Me.txt納入先 = New NnsTextBox.NnsTextBox()
        Me.lbl依頼主CD = New System.Windows.Forms.Label()
        Me.lbl納入先CD = New System.Windows.Forms.Label()
        Me.lbl受注連番CD = New System.Windows.Forms.Label()
        Me.lbl受注連番 = New System.Windows.Forms.Label()
        Me.cboTanto = New System.Windows.Forms.ComboBox()
        Me.cboTenpo = New System.Windows.Forms.ComboBox()
        Me.cboKUBUN = New System.Windows.Forms.ComboBox()
        Me.txt客先担当者 = New NnsTextBox.NnsTextBox()
        Me.txtTanto = New NnsTextBox.NnsTextBox()
        Me.txt顧客 = New NnsTextBox.NnsTextBox()
        Me.txtTenpo = New NnsTextBox.NnsTextBox()
        Me.lbl区分 = New System.Windows.Forms.Label()
        Me.txtDenp = New NnsTextBox.NnsTextBox()
        Me.txtS_Date = New NnsTextBox.NnsTextBox()
        Me.lblDenp = New System.Windows.Forms.Label()
        Me.lbl配送区分 = New System.Windows.Forms.Label()
        Me.lbl代引区分 = New System.Windows.Forms.Label()
        Me.lblDDate = New System.Windows.Forms.Label()
        Me.lblTantoNM = New System.Windows.Forms.Label()
        Me.lblTenpoNM = New System.Windows.Forms.Label()
        Me.lbl客先担当者 = New System.Windows.Forms.Label()
        Me.lblTantoCD = New System.Windows.Forms.Label()
        Me.lbl顧客CCD = New System.Windows.Forms.Label()
        Me.lblTenpoCD = New System.Windows.Forms.Label()
        Me.lbl売価区分Nm = New System.Windows.Forms.Label()
        Me.lbl顧客NM = New System.Windows.Forms.Label()
        Me.lbl納入先NM = New System.Windows.Forms.Label()
        Me.lbl依頼主NM = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlTAIL = New System.Windows.Forms.Panel()
        Me.txt摘要 = New ComboBoxEx()
        Me.lbl商品メモ = New System.Windows.Forms.Label()
        Me.lbl摘要 = New System.Windows.Forms.Label()
        Me.lblTtax = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblMemo = New System.Windows.Forms.Label()
        Me.lblTURkei = New System.Windows.Forms.Label()
        Me.lblTarari = New System.Windows.Forms.Label()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.DetailInputView = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.Template1 = New TemplateDetailInputView()
        Me.pnlKey.SuspendLayout()
        Me.pnlTAIL.SuspendLayout()
        CType(Me.DetailInputView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CntHP
        '
        Me.CntHP.Dock = System.Windows.Forms.DockStyle.Top
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1163, 100)
        Me.CntHP.TabIndex = 0
        Me.CntHP.TabStop = False
        '
        'pnlKey
        '
        Me.pnlKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlKey.BackColor = System.Drawing.SystemColors.Control
        Me.pnlKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlKey.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKey.Controls.Add(Me.KubnHint)
        Me.pnlKey.Controls.Add(Me.cbo受注Tanto)
        Me.pnlKey.Controls.Add(Me.txt受注Tanto)
        Me.pnlKey.Controls.Add(Me.lbl受注TantoNM)
        Me.pnlKey.Controls.Add(Me.lbl受注TantoCD)
        Me.pnlKey.Controls.Add(Me.cbo配送区分)
        Me.pnlKey.Controls.Add(Me.cbo代引区分)
        Me.pnlKey.Controls.Add(Me.btnChangeKyakuModel)
        Me.pnlKey.Controls.Add(Me.txt依頼主)
        Me.pnlKey.Controls.Add(Me.txt納入先)
        Me.pnlKey.Controls.Add(Me.lbl依頼主CD)
        Me.pnlKey.Controls.Add(Me.lbl納入先CD)
        Me.pnlKey.Controls.Add(Me.lbl受注連番CD)
        Me.pnlKey.Controls.Add(Me.lbl受注連番)
        Me.pnlKey.Controls.Add(Me.cboTanto)
        Me.pnlKey.Controls.Add(Me.cboTenpo)
        Me.pnlKey.Controls.Add(Me.cboKUBUN)
        Me.pnlKey.Controls.Add(Me.txt客先担当者)
        Me.pnlKey.Controls.Add(Me.txtTanto)
        Me.pnlKey.Controls.Add(Me.txt顧客)
        Me.pnlKey.Controls.Add(Me.txtTenpo)
        Me.pnlKey.Controls.Add(Me.lbl区分)
        Me.pnlKey.Controls.Add(Me.txtDenp)
        Me.pnlKey.Controls.Add(Me.txtS_Date)
        Me.pnlKey.Controls.Add(Me.lblDenp)
        Me.pnlKey.Controls.Add(Me.lbl配送区分)
        Me.pnlKey.Controls.Add(Me.lbl代引区分)
        Me.pnlKey.Controls.Add(Me.lblDDate)
        Me.pnlKey.Controls.Add(Me.lblTantoNM)
        Me.pnlKey.Controls.Add(Me.lblTenpoNM)
        Me.pnlKey.Controls.Add(Me.lbl客先担当者)
        Me.pnlKey.Controls.Add(Me.lblTantoCD)
        Me.pnlKey.Controls.Add(Me.lbl顧客CCD)
        Me.pnlKey.Controls.Add(Me.lblTenpoCD)
        Me.pnlKey.Controls.Add(Me.lbl売価区分Nm)
        Me.pnlKey.Controls.Add(Me.lbl顧客NM)
        Me.pnlKey.Controls.Add(Me.lbl納入先NM)
        Me.pnlKey.Controls.Add(Me.lbl依頼主NM)
        Me.pnlKey.Enabled = False
        Me.pnlKey.Location = New System.Drawing.Point(0, 103)
        Me.pnlKey.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlKey.Name = "pnlKey"
        Me.pnlKey.Size = New System.Drawing.Size(1163, 183)
        Me.pnlKey.TabIndex = 2
        Me.pnlKey.TabStop = True
        '
        'KubnHint
        '
        Me.KubnHint.AutoSize = True
        Me.KubnHint.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KubnHint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.KubnHint.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.KubnHint.Location = New System.Drawing.Point(36, 160)
        Me.KubnHint.Name = "KubnHint"
        Me.KubnHint.Size = New System.Drawing.Size(238, 13)
        Me.KubnHint.TabIndex = 59
        Me.KubnHint.Text = "区分  1:商品 4:値引 5:運賃 9:摘要"
        '
        'cbo受注Tanto
        '
        Me.cbo受注Tanto.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cbo受注Tanto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo受注Tanto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbo受注Tanto.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo受注Tanto.FormattingEnabled = True
        Me.cbo受注Tanto.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cbo受注Tanto.Items.AddRange(New Object() {" 01 仕入", " 02 返品", " 03 値引", " 04 現金仕入", " 05 現金返品"})
        Me.cbo受注Tanto.Location = New System.Drawing.Point(352, 52)
        Me.cbo受注Tanto.MaxDropDownItems = 10
        Me.cbo受注Tanto.Name = "cbo受注Tanto"
        Me.cbo受注Tanto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbo受注Tanto.Size = New System.Drawing.Size(20, 23)
        Me.cbo受注Tanto.TabIndex = 31
        Me.cbo受注Tanto.TabStop = False
        Me.cbo受注Tanto.Tag = "1"
        '
        'txt受注Tanto
        '
        Me.txt受注Tanto.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt受注Tanto.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt受注Tanto.Location = New System.Drawing.Point(280, 52)
        Me.txt受注Tanto.MaxLength = 5
        Me.txt受注Tanto.Name = "txt受注Tanto"
        Me.txt受注Tanto.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NumericChar
        Me.txt受注Tanto.NnsDecimal = 0
        Me.txt受注Tanto.NnsDefault = "0"
        Me.txt受注Tanto.NnsErrValue = False
        Me.txt受注Tanto.NnsExitCheck = True
        Me.txt受注Tanto.NnsFormat = ""
        Me.txt受注Tanto.NnsMaxByte = 32767
        Me.txt受注Tanto.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txt受注Tanto.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt受注Tanto.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ExistCheck
        Me.txt受注Tanto.NnsMsg = "入力の値が正しくありません"
        Me.txt受注Tanto.NnsNextFocus = True
        Me.txt受注Tanto.NnsOnlyChar = ""
        Me.txt受注Tanto.NnsSelAll = True
        Me.txt受注Tanto.Nnsﾏｲﾅｽ = False
        Me.txt受注Tanto.Size = New System.Drawing.Size(72, 22)
        Me.txt受注Tanto.TabIndex = 30
        Me.txt受注Tanto.Tag = "6"
        Me.txt受注Tanto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl受注TantoNM
        '
        Me.lbl受注TantoNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl受注TantoNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl受注TantoNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl受注TantoNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl受注TantoNM.Location = New System.Drawing.Point(372, 52)
        Me.lbl受注TantoNM.Name = "lbl受注TantoNM"
        Me.lbl受注TantoNM.Size = New System.Drawing.Size(184, 23)
        Me.lbl受注TantoNM.TabIndex = 33
        Me.lbl受注TantoNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl受注TantoCD
        '
        Me.lbl受注TantoCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl受注TantoCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl受注TantoCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl受注TantoCD.Location = New System.Drawing.Point(168, 52)
        Me.lbl受注TantoCD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lbl受注TantoCD.Name = "lbl受注TantoCD"
        Me.lbl受注TantoCD.Size = New System.Drawing.Size(112, 23)
        Me.lbl受注TantoCD.TabIndex = 32
        Me.lbl受注TantoCD.Text = "担当者ｺｰﾄﾞ*:"
        Me.lbl受注TantoCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo配送区分
        '
        Me.cbo配送区分.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbo配送区分.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo配送区分.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbo配送区分.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.cbo配送区分.FormattingEnabled = True
        Me.cbo配送区分.Location = New System.Drawing.Point(873, 78)
        Me.cbo配送区分.Name = "cbo配送区分"
        Me.cbo配送区分.Size = New System.Drawing.Size(121, 23)
        Me.cbo配送区分.TabIndex = 29
        '
        'cbo代引区分
        '
        Me.cbo代引区分.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbo代引区分.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo代引区分.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbo代引区分.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.cbo代引区分.FormattingEnabled = True
        Me.cbo代引区分.Location = New System.Drawing.Point(873, 53)
        Me.cbo代引区分.Name = "cbo代引区分"
        Me.cbo代引区分.Size = New System.Drawing.Size(121, 23)
        Me.cbo代引区分.TabIndex = 29
        '
        'btnChangeKyakuModel
        '
        Me.btnChangeKyakuModel.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.btnChangeKyakuModel.Location = New System.Drawing.Point(280, 152)
        Me.btnChangeKyakuModel.Name = "btnChangeKyakuModel"
        Me.btnChangeKyakuModel.Size = New System.Drawing.Size(376, 26)
        Me.btnChangeKyakuModel.TabIndex = 28
        Me.btnChangeKyakuModel.Text = "納入先依頼主変更"
        Me.btnChangeKyakuModel.UseVisualStyleBackColor = True
        '
        'txt依頼主
        '
        Me.txt依頼主.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt依頼主.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt依頼主.Location = New System.Drawing.Point(280, 127)
        Me.txt依頼主.MaxLength = 13
        Me.txt依頼主.Name = "txt依頼主"
        Me.txt依頼主.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NumericChar
        Me.txt依頼主.NnsDecimal = 0
        Me.txt依頼主.NnsDefault = "0"
        Me.txt依頼主.NnsErrValue = False
        Me.txt依頼主.NnsExitCheck = True
        Me.txt依頼主.NnsFormat = ""
        Me.txt依頼主.NnsMaxByte = 32767
        Me.txt依頼主.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txt依頼主.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt依頼主.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ExistCheck
        Me.txt依頼主.NnsMsg = "入力の値が正しくありません"
        Me.txt依頼主.NnsNextFocus = True
        Me.txt依頼主.NnsOnlyChar = ""
        Me.txt依頼主.NnsSelAll = True
        Me.txt依頼主.Nnsﾏｲﾅｽ = False
        Me.txt依頼主.Size = New System.Drawing.Size(124, 22)
        Me.txt依頼主.TabIndex = 25
        Me.txt依頼主.Tag = "4"
        Me.txt依頼主.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt納入先
        '
        Me.txt納入先.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt納入先.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt納入先.Location = New System.Drawing.Point(280, 102)
        Me.txt納入先.MaxLength = 13
        Me.txt納入先.Name = "txt納入先"
        Me.txt納入先.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NumericChar
        Me.txt納入先.NnsDecimal = 0
        Me.txt納入先.NnsDefault = "0"
        Me.txt納入先.NnsErrValue = False
        Me.txt納入先.NnsExitCheck = True
        Me.txt納入先.NnsFormat = ""
        Me.txt納入先.NnsMaxByte = 32767
        Me.txt納入先.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txt納入先.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt納入先.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ExistCheck
        Me.txt納入先.NnsMsg = "入力の値が正しくありません"
        Me.txt納入先.NnsNextFocus = True
        Me.txt納入先.NnsOnlyChar = ""
        Me.txt納入先.NnsSelAll = True
        Me.txt納入先.Nnsﾏｲﾅｽ = False
        Me.txt納入先.Size = New System.Drawing.Size(124, 22)
        Me.txt納入先.TabIndex = 25
        Me.txt納入先.Tag = "4"
        Me.txt納入先.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl依頼主CD
        '
        Me.lbl依頼主CD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl依頼主CD.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl依頼主CD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl依頼主CD.Location = New System.Drawing.Point(168, 126)
        Me.lbl依頼主CD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lbl依頼主CD.Name = "lbl依頼主CD"
        Me.lbl依頼主CD.Size = New System.Drawing.Size(112, 23)
        Me.lbl依頼主CD.TabIndex = 26
        Me.lbl依頼主CD.Text = "依頼主ｺｰﾄﾞ*:"
        Me.lbl依頼主CD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl納入先CD
        '
        Me.lbl納入先CD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl納入先CD.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl納入先CD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl納入先CD.Location = New System.Drawing.Point(168, 101)
        Me.lbl納入先CD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lbl納入先CD.Name = "lbl納入先CD"
        Me.lbl納入先CD.Size = New System.Drawing.Size(112, 23)
        Me.lbl納入先CD.TabIndex = 26
        Me.lbl納入先CD.Text = "納入先ｺｰﾄﾞ*:"
        Me.lbl納入先CD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl受注連番CD
        '
        Me.lbl受注連番CD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl受注連番CD.BackColor = System.Drawing.Color.Azure
        Me.lbl受注連番CD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl受注連番CD.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl受注連番CD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl受注連番CD.Location = New System.Drawing.Point(873, 128)
        Me.lbl受注連番CD.Name = "lbl受注連番CD"
        Me.lbl受注連番CD.Size = New System.Drawing.Size(108, 23)
        Me.lbl受注連番CD.TabIndex = 24
        Me.lbl受注連番CD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl受注連番
        '
        Me.lbl受注連番.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl受注連番.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl受注連番.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl受注連番.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl受注連番.Location = New System.Drawing.Point(761, 128)
        Me.lbl受注連番.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lbl受注連番.Name = "lbl受注連番"
        Me.lbl受注連番.Size = New System.Drawing.Size(112, 23)
        Me.lbl受注連番.TabIndex = 23
        Me.lbl受注連番.Text = "受注連番:"
        Me.lbl受注連番.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboTanto
        '
        Me.cboTanto.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cboTanto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTanto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboTanto.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboTanto.FormattingEnabled = True
        Me.cboTanto.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cboTanto.Items.AddRange(New Object() {" 01 仕入", " 02 返品", " 03 値引", " 04 現金仕入", " 05 現金返品"})
        Me.cboTanto.Location = New System.Drawing.Point(352, 27)
        Me.cboTanto.MaxDropDownItems = 10
        Me.cboTanto.Name = "cboTanto"
        Me.cboTanto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTanto.Size = New System.Drawing.Size(20, 23)
        Me.cboTanto.TabIndex = 13
        Me.cboTanto.TabStop = False
        Me.cboTanto.Tag = "1"
        '
        'cboTenpo
        '
        Me.cboTenpo.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cboTenpo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTenpo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboTenpo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboTenpo.FormattingEnabled = True
        Me.cboTenpo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cboTenpo.Items.AddRange(New Object() {" 01 仕入", " 02 返品", " 03 値引", " 04 現金仕入", " 05 現金返品"})
        Me.cboTenpo.Location = New System.Drawing.Point(352, 2)
        Me.cboTenpo.MaxDropDownItems = 10
        Me.cboTenpo.Name = "cboTenpo"
        Me.cboTenpo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTenpo.Size = New System.Drawing.Size(20, 23)
        Me.cboTenpo.TabIndex = 10
        Me.cboTenpo.TabStop = False
        Me.cboTenpo.Tag = "1"
        '
        'cboKUBUN
        '
        Me.cboKUBUN.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cboKUBUN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKUBUN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboKUBUN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboKUBUN.FormattingEnabled = True
        Me.cboKUBUN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cboKUBUN.Items.AddRange(New Object() {" 01 受注", " 02 予約"})
        Me.cboKUBUN.Location = New System.Drawing.Point(58, 2)
        Me.cboKUBUN.Name = "cboKUBUN"
        Me.cboKUBUN.Size = New System.Drawing.Size(104, 23)
        Me.cboKUBUN.TabIndex = 0
        Me.cboKUBUN.Tag = "1"
        '
        'txt客先担当者
        '
        Me.txt客先担当者.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt客先担当者.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt客先担当者.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt客先担当者.Location = New System.Drawing.Point(873, 4)
        Me.txt客先担当者.MaxLength = 20
        Me.txt客先担当者.Name = "txt客先担当者"
        Me.txt客先担当者.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NumericChar
        Me.txt客先担当者.NnsDecimal = 0
        Me.txt客先担当者.NnsDefault = "0"
        Me.txt客先担当者.NnsErrValue = False
        Me.txt客先担当者.NnsExitCheck = True
        Me.txt客先担当者.NnsFormat = ""
        Me.txt客先担当者.NnsMaxByte = 20
        Me.txt客先担当者.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txt客先担当者.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt客先担当者.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NoCheck
        Me.txt客先担当者.NnsMsg = "入力の値が正しくありません"
        Me.txt客先担当者.NnsNextFocus = True
        Me.txt客先担当者.NnsOnlyChar = ""
        Me.txt客先担当者.NnsSelAll = True
        Me.txt客先担当者.Nnsﾏｲﾅｽ = False
        Me.txt客先担当者.Size = New System.Drawing.Size(276, 22)
        Me.txt客先担当者.TabIndex = 5
        Me.txt客先担当者.Tag = "6"
        '
        'txtTanto
        '
        Me.txtTanto.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTanto.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTanto.Location = New System.Drawing.Point(280, 28)
        Me.txtTanto.MaxLength = 5
        Me.txtTanto.Name = "txtTanto"
        Me.txtTanto.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NumericChar
        Me.txtTanto.NnsDecimal = 0
        Me.txtTanto.NnsDefault = "0"
        Me.txtTanto.NnsErrValue = False
        Me.txtTanto.NnsExitCheck = True
        Me.txtTanto.NnsFormat = ""
        Me.txtTanto.NnsMaxByte = 32767
        Me.txtTanto.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtTanto.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTanto.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ExistCheck
        Me.txtTanto.NnsMsg = "入力の値が正しくありません"
        Me.txtTanto.NnsNextFocus = True
        Me.txtTanto.NnsOnlyChar = ""
        Me.txtTanto.NnsSelAll = True
        Me.txtTanto.Nnsﾏｲﾅｽ = False
        Me.txtTanto.Size = New System.Drawing.Size(72, 22)
        Me.txtTanto.TabIndex = 5
        Me.txtTanto.Tag = "6"
        Me.txtTanto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt顧客
        '
        Me.txt顧客.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt顧客.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt顧客.Location = New System.Drawing.Point(280, 77)
        Me.txt顧客.MaxLength = 13
        Me.txt顧客.Name = "txt顧客"
        Me.txt顧客.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NumericChar
        Me.txt顧客.NnsDecimal = 0
        Me.txt顧客.NnsDefault = "0"
        Me.txt顧客.NnsErrValue = False
        Me.txt顧客.NnsExitCheck = True
        Me.txt顧客.NnsFormat = ""
        Me.txt顧客.NnsMaxByte = 32767
        Me.txt顧客.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txt顧客.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt顧客.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ExistCheck
        Me.txt顧客.NnsMsg = "入力の値が正しくありません"
        Me.txt顧客.NnsNextFocus = True
        Me.txt顧客.NnsOnlyChar = ""
        Me.txt顧客.NnsSelAll = True
        Me.txt顧客.Nnsﾏｲﾅｽ = False
        Me.txt顧客.Size = New System.Drawing.Size(124, 22)
        Me.txt顧客.TabIndex = 3
        Me.txt顧客.Tag = "4"
        Me.txt顧客.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTenpo
        '
        Me.txtTenpo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTenpo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTenpo.Location = New System.Drawing.Point(280, 3)
        Me.txtTenpo.MaxLength = 5
        Me.txtTenpo.Name = "txtTenpo"
        Me.txtTenpo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NumericChar
        Me.txtTenpo.NnsDecimal = 0
        Me.txtTenpo.NnsDefault = "0"
        Me.txtTenpo.NnsErrValue = False
        Me.txtTenpo.NnsExitCheck = True
        Me.txtTenpo.NnsFormat = ""
        Me.txtTenpo.NnsMaxByte = 32767
        Me.txtTenpo.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtTenpo.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTenpo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ExistCheck
        Me.txtTenpo.NnsMsg = "入力の値が正しくありません"
        Me.txtTenpo.NnsNextFocus = True
        Me.txtTenpo.NnsOnlyChar = ""
        Me.txtTenpo.NnsSelAll = True
        Me.txtTenpo.Nnsﾏｲﾅｽ = False
        Me.txtTenpo.Size = New System.Drawing.Size(72, 22)
        Me.txtTenpo.TabIndex = 2
        Me.txtTenpo.Tag = "3"
        Me.txtTenpo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl区分
        '
        Me.lbl区分.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl区分.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl区分.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl区分.Location = New System.Drawing.Point(8, 3)
        Me.lbl区分.Name = "lbl区分"
        Me.lbl区分.Size = New System.Drawing.Size(49, 22)
        Me.lbl区分.TabIndex = 14
        Me.lbl区分.Text = "区分:"
        Me.lbl区分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDenp
        '
        Me.txtDenp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDenp.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDenp.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDenp.Location = New System.Drawing.Point(873, 104)
        Me.txtDenp.MaxLength = 12
        Me.txtDenp.Name = "txtDenp"
        Me.txtDenp.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NumericChar
        Me.txtDenp.NnsDecimal = 0
        Me.txtDenp.NnsDefault = ""
        Me.txtDenp.NnsErrValue = False
        Me.txtDenp.NnsExitCheck = True
        Me.txtDenp.NnsFormat = ""
        Me.txtDenp.NnsMaxByte = 32767
        Me.txtDenp.NnsMaxValue = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.txtDenp.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtDenp.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ExistCheck
        Me.txtDenp.NnsMsg = "伝票番号は 1～最大１２桁です"
        Me.txtDenp.NnsNextFocus = False
        Me.txtDenp.NnsOnlyChar = ""
        Me.txtDenp.NnsSelAll = True
        Me.txtDenp.Nnsﾏｲﾅｽ = False
        Me.txtDenp.Size = New System.Drawing.Size(108, 22)
        Me.txtDenp.TabIndex = 9
        Me.txtDenp.Tag = "10"
        Me.txtDenp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtS_Date
        '
        Me.txtS_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS_Date.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtS_Date.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtS_Date.Location = New System.Drawing.Point(873, 29)
        Me.txtS_Date.MaxLength = 10
        Me.txtS_Date.Name = "txtS_Date"
        Me.txtS_Date.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NumericChar
        Me.txtS_Date.NnsDecimal = 0
        Me.txtS_Date.NnsDefault = ""
        Me.txtS_Date.NnsErrValue = False
        Me.txtS_Date.NnsExitCheck = True
        Me.txtS_Date.NnsFormat = "0000/00/00"
        Me.txtS_Date.NnsMaxByte = 32767
        Me.txtS_Date.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtS_Date.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtS_Date.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DayCheck
        Me.txtS_Date.NnsMsg = "入力の日付が正しくありません"
        Me.txtS_Date.NnsNextFocus = True
        Me.txtS_Date.NnsOnlyChar = ""
        Me.txtS_Date.NnsSelAll = True
        Me.txtS_Date.Nnsﾏｲﾅｽ = False
        Me.txtS_Date.Size = New System.Drawing.Size(108, 22)
        Me.txtS_Date.TabIndex = 8
        Me.txtS_Date.Tag = "9"
        Me.txtS_Date.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDenp
        '
        Me.lblDenp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDenp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDenp.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDenp.Location = New System.Drawing.Point(761, 103)
        Me.lblDenp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lblDenp.Name = "lblDenp"
        Me.lblDenp.Size = New System.Drawing.Size(112, 23)
        Me.lblDenp.TabIndex = 22
        Me.lblDenp.Text = "伝票番号:"
        Me.lblDenp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl配送区分
        '
        Me.lbl配送区分.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl配送区分.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配送区分.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl配送区分.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl配送区分.Location = New System.Drawing.Point(761, 78)
        Me.lbl配送区分.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lbl配送区分.Name = "lbl配送区分"
        Me.lbl配送区分.Size = New System.Drawing.Size(112, 23)
        Me.lbl配送区分.TabIndex = 21
        Me.lbl配送区分.Text = "配送区分:"
        Me.lbl配送区分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl代引区分
        '
        Me.lbl代引区分.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl代引区分.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl代引区分.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl代引区分.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl代引区分.Location = New System.Drawing.Point(761, 53)
        Me.lbl代引区分.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lbl代引区分.Name = "lbl代引区分"
        Me.lbl代引区分.Size = New System.Drawing.Size(112, 23)
        Me.lbl代引区分.TabIndex = 21
        Me.lbl代引区分.Text = "代引区分:"
        Me.lbl代引区分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDDate
        '
        Me.lblDDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDDate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDDate.Location = New System.Drawing.Point(761, 28)
        Me.lblDDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lblDDate.Name = "lblDDate"
        Me.lblDDate.Size = New System.Drawing.Size(112, 23)
        Me.lblDDate.TabIndex = 21
        Me.lblDDate.Text = "受注日付:"
        Me.lblDDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTantoNM
        '
        Me.lblTantoNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTantoNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTantoNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTantoNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTantoNM.Location = New System.Drawing.Point(372, 27)
        Me.lblTantoNM.Name = "lblTantoNM"
        Me.lblTantoNM.Size = New System.Drawing.Size(184, 23)
        Me.lblTantoNM.TabIndex = 18
        Me.lblTantoNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTenpoNM
        '
        Me.lblTenpoNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTenpoNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenpoNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpoNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTenpoNM.Location = New System.Drawing.Point(372, 2)
        Me.lblTenpoNM.Name = "lblTenpoNM"
        Me.lblTenpoNM.Size = New System.Drawing.Size(184, 23)
        Me.lblTenpoNM.TabIndex = 15
        Me.lblTenpoNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl客先担当者
        '
        Me.lbl客先担当者.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl客先担当者.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl客先担当者.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl客先担当者.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl客先担当者.Location = New System.Drawing.Point(761, 3)
        Me.lbl客先担当者.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lbl客先担当者.Name = "lbl客先担当者"
        Me.lbl客先担当者.Size = New System.Drawing.Size(112, 23)
        Me.lbl客先担当者.TabIndex = 15
        Me.lbl客先担当者.Text = "客先担当者:"
        Me.lbl客先担当者.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTantoCD
        '
        Me.lblTantoCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTantoCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTantoCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTantoCD.Location = New System.Drawing.Point(168, 27)
        Me.lblTantoCD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lblTantoCD.Name = "lblTantoCD"
        Me.lblTantoCD.Size = New System.Drawing.Size(112, 23)
        Me.lblTantoCD.TabIndex = 15
        Me.lblTantoCD.Text = "担当者ｺｰﾄﾞ*:"
        Me.lblTantoCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl顧客CCD
        '
        Me.lbl顧客CCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl顧客CCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl顧客CCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl顧客CCD.Location = New System.Drawing.Point(168, 76)
        Me.lbl顧客CCD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lbl顧客CCD.Name = "lbl顧客CCD"
        Me.lbl顧客CCD.Size = New System.Drawing.Size(112, 23)
        Me.lbl顧客CCD.TabIndex = 14
        Me.lbl顧客CCD.Text = "得意先ｺｰﾄﾞ*:"
        Me.lbl顧客CCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTenpoCD
        '
        Me.lblTenpoCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenpoCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpoCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTenpoCD.Location = New System.Drawing.Point(168, 2)
        Me.lblTenpoCD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lblTenpoCD.Name = "lblTenpoCD"
        Me.lblTenpoCD.Size = New System.Drawing.Size(112, 23)
        Me.lblTenpoCD.TabIndex = 13
        Me.lblTenpoCD.Text = "店舗ｺｰﾄﾞ*:"
        Me.lblTenpoCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl売価区分Nm
        '
        Me.lbl売価区分Nm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl売価区分Nm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl売価区分Nm.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl売価区分Nm.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl売価区分Nm.Location = New System.Drawing.Point(662, 76)
        Me.lbl売価区分Nm.Name = "lbl売価区分Nm"
        Me.lbl売価区分Nm.Size = New System.Drawing.Size(93, 23)
        Me.lbl売価区分Nm.TabIndex = 16
        Me.lbl売価区分Nm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl顧客NM
        '
        Me.lbl顧客NM.AutoEllipsis = True
        Me.lbl顧客NM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl顧客NM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl顧客NM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl顧客NM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl顧客NM.Location = New System.Drawing.Point(404, 76)
        Me.lbl顧客NM.Name = "lbl顧客NM"
        Me.lbl顧客NM.Size = New System.Drawing.Size(252, 23)
        Me.lbl顧客NM.TabIndex = 16
        Me.lbl顧客NM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl納入先NM
        '
        Me.lbl納入先NM.AutoEllipsis = True
        Me.lbl納入先NM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl納入先NM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl納入先NM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl納入先NM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl納入先NM.Location = New System.Drawing.Point(404, 101)
        Me.lbl納入先NM.Name = "lbl納入先NM"
        Me.lbl納入先NM.Size = New System.Drawing.Size(252, 23)
        Me.lbl納入先NM.TabIndex = 27
        Me.lbl納入先NM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl依頼主NM
        '
        Me.lbl依頼主NM.AutoEllipsis = True
        Me.lbl依頼主NM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl依頼主NM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl依頼主NM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl依頼主NM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl依頼主NM.Location = New System.Drawing.Point(404, 126)
        Me.lbl依頼主NM.Name = "lbl依頼主NM"
        Me.lbl依頼主NM.Size = New System.Drawing.Size(252, 23)
        Me.lbl依頼主NM.TabIndex = 27
        Me.lbl依頼主NM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(975, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 22)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "粗利額"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(761, 3)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 22)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "受注金額"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlTAIL
        '
        Me.pnlTAIL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTAIL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTAIL.Controls.Add(Me.txt摘要)
        Me.pnlTAIL.Controls.Add(Me.lbl商品メモ)
        Me.pnlTAIL.Controls.Add(Me.lbl摘要)
        Me.pnlTAIL.Controls.Add(Me.lblTtax)
        Me.pnlTAIL.Controls.Add(Me.lblTotal)
        Me.pnlTAIL.Controls.Add(Me.Label5)
        Me.pnlTAIL.Controls.Add(Me.Label6)
        Me.pnlTAIL.Controls.Add(Me.lblMemo)
        Me.pnlTAIL.Controls.Add(Me.lblTURkei)
        Me.pnlTAIL.Controls.Add(Me.lblTarari)
        Me.pnlTAIL.Controls.Add(Me.Label1)
        Me.pnlTAIL.Controls.Add(Me.Label4)
        Me.pnlTAIL.Location = New System.Drawing.Point(0, 630)
        Me.pnlTAIL.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTAIL.Name = "pnlTAIL"
        Me.pnlTAIL.Size = New System.Drawing.Size(1163, 118)
        Me.pnlTAIL.TabIndex = 3
        '
        'txt摘要
        '
        Me.txt摘要.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txt摘要.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt摘要.IntegralHeight = False
        Me.txt摘要.Location = New System.Drawing.Point(115, 3)
        Me.txt摘要.MaxLength = 60
        Me.txt摘要.Name = "txt摘要"
        Me.txt摘要.Size = New System.Drawing.Size(506, 23)
        Me.txt摘要.TabIndex = 26
        '
        'lbl商品メモ
        '
        Me.lbl商品メモ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl商品メモ.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl商品メモ.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl商品メモ.Location = New System.Drawing.Point(3, 27)
        Me.lbl商品メモ.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lbl商品メモ.Name = "lbl商品メモ"
        Me.lbl商品メモ.Size = New System.Drawing.Size(112, 23)
        Me.lbl商品メモ.TabIndex = 25
        Me.lbl商品メモ.Text = "商品メモ:"
        Me.lbl商品メモ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl摘要
        '
        Me.lbl摘要.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl摘要.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl摘要.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl摘要.Location = New System.Drawing.Point(3, 2)
        Me.lbl摘要.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.lbl摘要.Name = "lbl摘要"
        Me.lbl摘要.Size = New System.Drawing.Size(112, 23)
        Me.lbl摘要.TabIndex = 25
        Me.lbl摘要.Text = "摘要:"
        Me.lbl摘要.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTtax
        '
        Me.lblTtax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTtax.BackColor = System.Drawing.Color.White
        Me.lblTtax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtax.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtax.Location = New System.Drawing.Point(861, 27)
        Me.lblTtax.Name = "lblTtax"
        Me.lblTtax.Size = New System.Drawing.Size(108, 22)
        Me.lblTtax.TabIndex = 23
        Me.lblTtax.Text = "123,456,789"
        Me.lblTtax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotal.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(861, 51)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(108, 22)
        Me.lblTotal.TabIndex = 22
        Me.lblTotal.Text = "123,456,789"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(761, 27)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 22)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "消費税"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(761, 51)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 22)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "受注合計"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMemo
        '
        Me.lblMemo.BackColor = System.Drawing.Color.White
        Me.lblMemo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemo.Location = New System.Drawing.Point(115, 27)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(506, 79)
        Me.lblMemo.TabIndex = 6
        '
        'lblTURkei
        '
        Me.lblTURkei.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTURkei.BackColor = System.Drawing.Color.White
        Me.lblTURkei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTURkei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTURkei.Location = New System.Drawing.Point(861, 3)
        Me.lblTURkei.Name = "lblTURkei"
        Me.lblTURkei.Size = New System.Drawing.Size(108, 22)
        Me.lblTURkei.TabIndex = 6
        Me.lblTURkei.Text = "123,456,789"
        Me.lblTURkei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTarari
        '
        Me.lblTarari.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTarari.BackColor = System.Drawing.Color.White
        Me.lblTarari.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTarari.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTarari.Location = New System.Drawing.Point(1047, 51)
        Me.lblTarari.Name = "lblTarari"
        Me.lblTarari.Size = New System.Drawing.Size(108, 22)
        Me.lblTarari.TabIndex = 4
        Me.lblTarari.Text = "123,456,789"
        Me.lblTarari.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CntFP
        '
        Me.CntFP.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CntFP.Location = New System.Drawing.Point(0, 751)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1163, 100)
        Me.CntFP.TabIndex = 4
        Me.CntFP.TabStop = False
        '
        'DetailInputView
        '
        Me.DetailInputView.AllowUserToAddRows = False
        Me.DetailInputView.AllowUserToDeleteRows = False
        Me.DetailInputView.AllowUserToResize = False
        Me.DetailInputView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailInputView.Location = New System.Drawing.Point(0, 289)
        Me.DetailInputView.MouseWheelScroll = CType(2, GrapeCity.Win.MultiRow.MouseWheelScroll)
        Me.DetailInputView.Name = "DetailInputView"
        Me.DetailInputView.Size = New System.Drawing.Size(1163, 340)
        Me.DetailInputView.TabIndex = 5
        Me.DetailInputView.Template = Me.Template1
        Me.DetailInputView.Text = "GcMultiRow1"
        '
        'frmH1401QF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1163, 851)
        Me.ControlBox = False
        Me.Controls.Add(Me.DetailInputView)
        Me.Controls.Add(Me.pnlKey)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.pnlTAIL)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1024, 747)
        Me.Name = "frmH1401QF"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "MT0501売上伝票入力"
        Me.pnlKey.ResumeLayout(False)
        Me.pnlKey.PerformLayout()
        Me.pnlTAIL.ResumeLayout(False)
        CType(Me.DetailInputView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
