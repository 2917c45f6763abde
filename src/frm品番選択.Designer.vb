<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm品番選択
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
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cntFP = New cntFkeyPanel86.cntFkeyPanel86()
        Me.CntHP = New cntHaedPanel86.cntHeadPanel86()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvBody = New System.Windows.Forms.DataGridView()
        Me.lngJAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strSNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strHINBAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strCOLOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intSIIRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strSIIRENM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.decTEIKA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvBody, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cntFP
        '
        Me.cntFP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cntFP.Location = New System.Drawing.Point(0, 472)
        Me.cntFP.Name = "cntFP"
        Me.cntFP.Size = New System.Drawing.Size(1006, 100)
        Me.cntFP.TabIndex = 3
        Me.cntFP.TabStop = False
        '
        'CntHP
        '
        Me.CntHP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1014, 80)
        Me.CntHP.TabIndex = 40
        Me.CntHP.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.dgvBody)
        Me.Panel1.Location = New System.Drawing.Point(0, 83)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1006, 386)
        Me.Panel1.TabIndex = 1
        '
        'dgvBody
        '
        Me.dgvBody.AllowUserToAddRows = False
        Me.dgvBody.AllowUserToDeleteRows = False
        Me.dgvBody.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle21.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBody.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvBody.ColumnHeadersHeight = 24
        Me.dgvBody.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvBody.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.lngJAN, Me.strSNM, Me.strHINBAN, Me.strCOLOR, Me.intSIIRE, Me.strSIIRENM, Me.decTEIKA})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBody.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvBody.Location = New System.Drawing.Point(0, 3)
        Me.dgvBody.Name = "dgvBody"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle25.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBody.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvBody.RowHeadersVisible = False
        Me.dgvBody.RowHeadersWidth = 4
        Me.dgvBody.RowTemplate.Height = 21
        Me.dgvBody.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvBody.Size = New System.Drawing.Size(1002, 376)
        Me.dgvBody.TabIndex = 8
        '
        'lngJAN
        '
        Me.lngJAN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.lngJAN.DataPropertyName = "lngJAN"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.lngJAN.DefaultCellStyle = DataGridViewCellStyle3
        Me.lngJAN.HeaderText = "商品ｺｰﾄﾞ"
        Me.lngJAN.MinimumWidth = 110
        Me.lngJAN.Name = "lngJAN"
        Me.lngJAN.ReadOnly = True
        Me.lngJAN.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'strSNM
        '
        Me.strSNM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.strSNM.DataPropertyName = "strSNM"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.strSNM.DefaultCellStyle = DataGridViewCellStyle4
        Me.strSNM.HeaderText = "商品名称"
        Me.strSNM.Name = "strSNM"
        Me.strSNM.ReadOnly = True
        Me.strSNM.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.strSNM.Width = 330
        '
        'strHINBAN
        '
        Me.strHINBAN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.strHINBAN.DataPropertyName = "strHINBAN"
        Me.strHINBAN.HeaderText = "品番"
        Me.strHINBAN.Name = "strHINBAN"
        Me.strHINBAN.ReadOnly = True
        Me.strHINBAN.Width = 140
        '
        'strCOLOR
        '
        Me.strCOLOR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.strCOLOR.DataPropertyName = "strCOLOR"
        Me.strCOLOR.HeaderText = "カラー"
        Me.strCOLOR.Name = "strCOLOR"
        Me.strCOLOR.ReadOnly = True
        Me.strCOLOR.Width = 90
        '
        'intSIIRE
        '
        Me.intSIIRE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.intSIIRE.DataPropertyName = "intSIIRE"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "#0"
        Me.intSIIRE.DefaultCellStyle = DataGridViewCellStyle5
        Me.intSIIRE.HeaderText = "仕入先"
        Me.intSIIRE.Name = "intSIIRE"
        Me.intSIIRE.ReadOnly = True
        Me.intSIIRE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.intSIIRE.Width = 70
        '
        'strSIIRENM
        '
        Me.strSIIRENM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.strSIIRENM.DataPropertyName = "strSIIRENM"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.strSIIRENM.DefaultCellStyle = DataGridViewCellStyle6
        Me.strSIIRENM.HeaderText = "仕入先名称"
        Me.strSIIRENM.Name = "strSIIRENM"
        Me.strSIIRENM.ReadOnly = True
        Me.strSIIRENM.Width = 150
        '
        'decTEIKA
        '
        Me.decTEIKA.DataPropertyName = "decTEIKA"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "C0"
        Me.decTEIKA.DefaultCellStyle = DataGridViewCellStyle7
        Me.decTEIKA.HeaderText = "定価"
        Me.decTEIKA.Name = "decTEIKA"
        Me.decTEIKA.ReadOnly = True
        Me.decTEIKA.Width = 90
        '
        'frm品番選択
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.cntFP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frm品番選択"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F0501MT売上会計入力"
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvBody, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cntFP As cntFkeyPanel86.cntFkeyPanel86
    Friend WithEvents CntHP As cntHaedPanel86.cntHeadPanel86
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvBody As System.Windows.Forms.DataGridView
    Friend WithEvents lngJAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strSNM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strHINBAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strCOLOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents intSIIRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strSIIRENM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents decTEIKA As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
