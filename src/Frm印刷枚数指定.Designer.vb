<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm印刷枚数指定
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.pnlFoot = New System.Windows.Forms.Panel()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtDirectOrderSlip = New NnsTextBox.NnsTextBox()
        Me.txtOrderSlip = New NnsTextBox.NnsTextBox()
        Me.txtShipmentSlip = New NnsTextBox.NnsTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlFoot.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTITLE
        '
        Me.lblTITLE.BackColor = System.Drawing.Color.Blue
        Me.lblTITLE.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTITLE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.FloralWhite
        Me.lblTITLE.Location = New System.Drawing.Point(0, 0)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(417, 36)
        Me.lblTITLE.TabIndex = 79
        Me.lblTITLE.Text = "印刷枚数指定"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFoot
        '
        Me.pnlFoot.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlFoot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFoot.CausesValidation = False
        Me.pnlFoot.Controls.Add(Me.cmdSelect)
        Me.pnlFoot.Controls.Add(Me.lblSelect)
        Me.pnlFoot.Controls.Add(Me.cmdExit)
        Me.pnlFoot.Controls.Add(Me.lbl01)
        Me.pnlFoot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFoot.Location = New System.Drawing.Point(0, 373)
        Me.pnlFoot.Name = "pnlFoot"
        Me.pnlFoot.Size = New System.Drawing.Size(417, 60)
        Me.pnlFoot.TabIndex = 83
        '
        'cmdSelect
        '
        Me.cmdSelect.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdSelect.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSelect.ForeColor = System.Drawing.Color.DarkGreen
        Me.cmdSelect.Location = New System.Drawing.Point(324, 24)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(80, 30)
        Me.cmdSelect.TabIndex = 9
        Me.cmdSelect.TabStop = False
        Me.cmdSelect.Tag = "1"
        Me.cmdSelect.Text = "印刷"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'lblSelect
        '
        Me.lblSelect.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSelect.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSelect.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSelect.Location = New System.Drawing.Point(324, 8)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(78, 16)
        Me.lblSelect.TabIndex = 10
        Me.lblSelect.Text = "F12"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.LightCoral
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.Black
        Me.cmdExit.Location = New System.Drawing.Point(4, 24)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 30)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.TabStop = False
        Me.cmdExit.Tag = "1"
        Me.cmdExit.Text = "中止"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'lbl01
        '
        Me.lbl01.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.Location = New System.Drawing.Point(4, 8)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(78, 16)
        Me.lbl01.TabIndex = 6
        Me.lbl01.Text = "F1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtDirectOrderSlip)
        Me.Panel1.Controls.Add(Me.txtOrderSlip)
        Me.Panel1.Controls.Add(Me.txtShipmentSlip)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(6, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 328)
        Me.Panel1.TabIndex = 0
        '
        'txtDirectOrderSlip
        '
        Me.txtDirectOrderSlip.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDirectOrderSlip.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDirectOrderSlip.Location = New System.Drawing.Point(250, 120)
        Me.txtDirectOrderSlip.Margin = New System.Windows.Forms.Padding(0)
        Me.txtDirectOrderSlip.MaxLength = 2
        Me.txtDirectOrderSlip.Name = "txtDirectOrderSlip"
        Me.txtDirectOrderSlip.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.HALF_NUM_2
        Me.txtDirectOrderSlip.NnsDecimal = 0
        Me.txtDirectOrderSlip.NnsDefault = "0"
        Me.txtDirectOrderSlip.NnsErrValue = False
        Me.txtDirectOrderSlip.NnsExitCheck = False
        Me.txtDirectOrderSlip.NnsFormat = ""
        Me.txtDirectOrderSlip.NnsMaxByte = 2
        Me.txtDirectOrderSlip.NnsMaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDirectOrderSlip.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDirectOrderSlip.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.USE_ALL
        Me.txtDirectOrderSlip.NnsMsg = "入力の値が正しくありません"
        Me.txtDirectOrderSlip.NnsNextFocus = False
        Me.txtDirectOrderSlip.NnsOnlyChar = ""
        Me.txtDirectOrderSlip.NnsSelAll = True
        Me.txtDirectOrderSlip.Nnsﾏｲﾅｽ = False
        Me.txtDirectOrderSlip.Size = New System.Drawing.Size(50, 23)
        Me.txtDirectOrderSlip.TabIndex = 2
        Me.txtDirectOrderSlip.Tag = ""
        Me.txtDirectOrderSlip.Text = "1"
        Me.txtDirectOrderSlip.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOrderSlip
        '
        Me.txtOrderSlip.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOrderSlip.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOrderSlip.Location = New System.Drawing.Point(250, 82)
        Me.txtOrderSlip.Margin = New System.Windows.Forms.Padding(0)
        Me.txtOrderSlip.MaxLength = 2
        Me.txtOrderSlip.Name = "txtOrderSlip"
        Me.txtOrderSlip.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.HALF_NUM_2
        Me.txtOrderSlip.NnsDecimal = 0
        Me.txtOrderSlip.NnsDefault = "0"
        Me.txtOrderSlip.NnsErrValue = False
        Me.txtOrderSlip.NnsExitCheck = False
        Me.txtOrderSlip.NnsFormat = ""
        Me.txtOrderSlip.NnsMaxByte = 2
        Me.txtOrderSlip.NnsMaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtOrderSlip.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtOrderSlip.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.USE_ALL
        Me.txtOrderSlip.NnsMsg = "入力の値が正しくありません"
        Me.txtOrderSlip.NnsNextFocus = False
        Me.txtOrderSlip.NnsOnlyChar = ""
        Me.txtOrderSlip.NnsSelAll = True
        Me.txtOrderSlip.Nnsﾏｲﾅｽ = False
        Me.txtOrderSlip.Size = New System.Drawing.Size(50, 23)
        Me.txtOrderSlip.TabIndex = 1
        Me.txtOrderSlip.Tag = ""
        Me.txtOrderSlip.Text = "1"
        Me.txtOrderSlip.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtShipmentSlip
        '
        Me.txtShipmentSlip.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShipmentSlip.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtShipmentSlip.Location = New System.Drawing.Point(250, 44)
        Me.txtShipmentSlip.Margin = New System.Windows.Forms.Padding(0)
        Me.txtShipmentSlip.MaxLength = 2
        Me.txtShipmentSlip.Name = "txtShipmentSlip"
        Me.txtShipmentSlip.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.HALF_NUM_2
        Me.txtShipmentSlip.NnsDecimal = 0
        Me.txtShipmentSlip.NnsDefault = "0"
        Me.txtShipmentSlip.NnsErrValue = False
        Me.txtShipmentSlip.NnsExitCheck = False
        Me.txtShipmentSlip.NnsFormat = ""
        Me.txtShipmentSlip.NnsMaxByte = 2
        Me.txtShipmentSlip.NnsMaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtShipmentSlip.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtShipmentSlip.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.USE_ALL
        Me.txtShipmentSlip.NnsMsg = "入力の値が正しくありません"
        Me.txtShipmentSlip.NnsNextFocus = False
        Me.txtShipmentSlip.NnsOnlyChar = ""
        Me.txtShipmentSlip.NnsSelAll = True
        Me.txtShipmentSlip.Nnsﾏｲﾅｽ = False
        Me.txtShipmentSlip.Size = New System.Drawing.Size(50, 23)
        Me.txtShipmentSlip.TabIndex = 0
        Me.txtShipmentSlip.Tag = ""
        Me.txtShipmentSlip.Text = "1"
        Me.txtShipmentSlip.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(300, 120)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "枚"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(300, 82)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "枚"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(300, 44)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "枚"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(50, 120)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 23)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "直送伝票"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(50, 82)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "発注伝票"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 44)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "出荷指示書"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm印刷枚数指定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(417, 433)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlFoot)
        Me.Controls.Add(Me.lblTITLE)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm印刷枚数指定"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.pnlFoot.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Private WithEvents lblTITLE As System.Windows.Forms.Label
    Private WithEvents pnlFoot As System.Windows.Forms.Panel
    Private WithEvents Panel1 As Panel
    Private WithEvents txtDirectOrderSlip As NnsTextBox.NnsTextBox
    Private WithEvents txtOrderSlip As NnsTextBox.NnsTextBox
    Private WithEvents txtShipmentSlip As NnsTextBox.NnsTextBox
    Private WithEvents Label6 As Label
    Private WithEvents Label4 As Label
    Private WithEvents Label2 As Label
    Private WithEvents Label5 As Label
    Private WithEvents Label3 As Label
    Private WithEvents Label1 As Label
End Class
