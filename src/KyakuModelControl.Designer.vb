<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KyakuModelControl
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.Cd = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Addr3 = New NnsTextBox.NnsTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Addr2 = New NnsTextBox.NnsTextBox()
        Me.Addr1 = New NnsTextBox.NnsTextBox()
        Me.ZipCd = New NnsTextBox.NnsTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Tel = New NnsTextBox.NnsTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Nm = New NnsTextBox.NnsTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.IrkmfCd = New NnsTextBox.NnsTextBox()
        Me.SuspendLayout()
        '
        'Cd
        '
        Me.Cd.BackColor = System.Drawing.Color.Azure
        Me.Cd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Cd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cd.Location = New System.Drawing.Point(288, -1)
        Me.Cd.Name = "Cd"
        Me.Cd.Size = New System.Drawing.Size(120, 23)
        Me.Cd.TabIndex = 108
        Me.Cd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 22)
        Me.Label6.TabIndex = 107
        Me.Label6.Text = "住所－３ :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Addr3
        '
        Me.Addr3.AcceptsReturn = True
        Me.Addr3.Enabled = False
        Me.Addr3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Addr3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Addr3.Location = New System.Drawing.Point(160, 132)
        Me.Addr3.MaxLength = 50
        Me.Addr3.Name = "Addr3"
        Me.Addr3.NnsCharMode = CType(0, Short)
        Me.Addr3.NnsDecimal = CType(0, Short)
        Me.Addr3.NnsDefault = ""
        Me.Addr3.NnsErrValue = False
        Me.Addr3.NnsExitCheck = True
        Me.Addr3.NnsFormat = ""
        Me.Addr3.NnsMaxByte = CType(50, Short)
        Me.Addr3.NnsMaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Addr3.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Addr3.NnsMode = CType(0, Short)
        Me.Addr3.NnsMsg = "入力は 0,1,2 です。"
        Me.Addr3.NnsNextFocus = False
        Me.Addr3.NnsOnlyChar = ""
        Me.Addr3.NnsSelAll = True
        Me.Addr3.Nnsﾏｲﾅｽ = False
        Me.Addr3.Size = New System.Drawing.Size(404, 22)
        Me.Addr3.TabIndex = 5
        Me.Addr3.Tag = "17"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 22)
        Me.Label5.TabIndex = 105
        Me.Label5.Text = "住所－２ :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Addr2
        '
        Me.Addr2.AcceptsReturn = True
        Me.Addr2.Enabled = False
        Me.Addr2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Addr2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Addr2.Location = New System.Drawing.Point(160, 110)
        Me.Addr2.MaxLength = 50
        Me.Addr2.Name = "Addr2"
        Me.Addr2.NnsCharMode = CType(0, Short)
        Me.Addr2.NnsDecimal = CType(0, Short)
        Me.Addr2.NnsDefault = ""
        Me.Addr2.NnsErrValue = False
        Me.Addr2.NnsExitCheck = True
        Me.Addr2.NnsFormat = ""
        Me.Addr2.NnsMaxByte = CType(50, Short)
        Me.Addr2.NnsMaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Addr2.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Addr2.NnsMode = CType(0, Short)
        Me.Addr2.NnsMsg = "入力は 0,1,2 です。"
        Me.Addr2.NnsNextFocus = False
        Me.Addr2.NnsOnlyChar = ""
        Me.Addr2.NnsSelAll = True
        Me.Addr2.Nnsﾏｲﾅｽ = False
        Me.Addr2.Size = New System.Drawing.Size(404, 22)
        Me.Addr2.TabIndex = 4
        Me.Addr2.Tag = "16"
        '
        'Addr1
        '
        Me.Addr1.AcceptsReturn = True
        Me.Addr1.Enabled = False
        Me.Addr1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Addr1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Addr1.Location = New System.Drawing.Point(160, 88)
        Me.Addr1.MaxLength = 50
        Me.Addr1.Name = "Addr1"
        Me.Addr1.NnsCharMode = CType(0, Short)
        Me.Addr1.NnsDecimal = CType(0, Short)
        Me.Addr1.NnsDefault = ""
        Me.Addr1.NnsErrValue = False
        Me.Addr1.NnsExitCheck = True
        Me.Addr1.NnsFormat = ""
        Me.Addr1.NnsMaxByte = CType(50, Short)
        Me.Addr1.NnsMaxValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Addr1.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Addr1.NnsMode = CType(0, Short)
        Me.Addr1.NnsMsg = "入力は 0,1,2 です。"
        Me.Addr1.NnsNextFocus = False
        Me.Addr1.NnsOnlyChar = ""
        Me.Addr1.NnsSelAll = True
        Me.Addr1.Nnsﾏｲﾅｽ = False
        Me.Addr1.Size = New System.Drawing.Size(404, 22)
        Me.Addr1.TabIndex = 3
        Me.Addr1.Tag = "15"
        '
        'ZipCd
        '
        Me.ZipCd.AcceptsReturn = True
        Me.ZipCd.Enabled = False
        Me.ZipCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ZipCd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ZipCd.Location = New System.Drawing.Point(160, 66)
        Me.ZipCd.MaxLength = 8
        Me.ZipCd.Name = "ZipCd"
        Me.ZipCd.NnsCharMode = CType(0, Short)
        Me.ZipCd.NnsDecimal = CType(0, Short)
        Me.ZipCd.NnsDefault = ""
        Me.ZipCd.NnsErrValue = False
        Me.ZipCd.NnsExitCheck = True
        Me.ZipCd.NnsFormat = ""
        Me.ZipCd.NnsMaxByte = CType(8, Short)
        Me.ZipCd.NnsMaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.ZipCd.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ZipCd.NnsMode = CType(0, Short)
        Me.ZipCd.NnsMsg = ""
        Me.ZipCd.NnsNextFocus = False
        Me.ZipCd.NnsOnlyChar = "1234567890-"
        Me.ZipCd.NnsSelAll = True
        Me.ZipCd.Nnsﾏｲﾅｽ = False
        Me.ZipCd.Size = New System.Drawing.Size(120, 22)
        Me.ZipCd.TabIndex = 2
        Me.ZipCd.Tag = "14"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 22)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "郵便番号 :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 22)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "住所－１ :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tel
        '
        Me.Tel.AcceptsReturn = True
        Me.Tel.Enabled = False
        Me.Tel.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tel.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Tel.Location = New System.Drawing.Point(160, 44)
        Me.Tel.MaxLength = 15
        Me.Tel.Name = "Tel"
        Me.Tel.NnsCharMode = CType(0, Short)
        Me.Tel.NnsDecimal = CType(0, Short)
        Me.Tel.NnsDefault = ""
        Me.Tel.NnsErrValue = False
        Me.Tel.NnsExitCheck = True
        Me.Tel.NnsFormat = ""
        Me.Tel.NnsMaxByte = CType(15, Short)
        Me.Tel.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Tel.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Tel.NnsMode = CType(0, Short)
        Me.Tel.NnsMsg = "入力は 0-9999 です。"
        Me.Tel.NnsNextFocus = False
        Me.Tel.NnsOnlyChar = ""
        Me.Tel.NnsSelAll = True
        Me.Tel.Nnsﾏｲﾅｽ = False
        Me.Tel.Size = New System.Drawing.Size(120, 22)
        Me.Tel.TabIndex = 1
        Me.Tel.Tag = "9"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 22)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "電話番号 :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Nm
        '
        Me.Nm.AcceptsReturn = True
        Me.Nm.Enabled = False
        Me.Nm.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Nm.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Nm.Location = New System.Drawing.Point(160, 22)
        Me.Nm.MaxLength = 40
        Me.Nm.Name = "Nm"
        Me.Nm.NnsCharMode = CType(0, Short)
        Me.Nm.NnsDecimal = CType(0, Short)
        Me.Nm.NnsDefault = ""
        Me.Nm.NnsErrValue = False
        Me.Nm.NnsExitCheck = True
        Me.Nm.NnsFormat = ""
        Me.Nm.NnsMaxByte = CType(40, Short)
        Me.Nm.NnsMaxValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Nm.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Nm.NnsMode = CType(5, Short)
        Me.Nm.NnsMsg = "入力は全角20文字以内です。"
        Me.Nm.NnsNextFocus = False
        Me.Nm.NnsOnlyChar = ""
        Me.Nm.NnsSelAll = True
        Me.Nm.Nnsﾏｲﾅｽ = False
        Me.Nm.Size = New System.Drawing.Size(330, 22)
        Me.Nm.TabIndex = 0
        Me.Nm.Tag = "7"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 22)
        Me.Label1.TabIndex = 95
        Me.Label1.Text = "顧客名 :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(160, 22)
        Me.lblTitle.TabIndex = 96
        Me.lblTitle.Text = "納入先コード :"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IrkmfCd
        '
        Me.IrkmfCd.Enabled = False
        Me.IrkmfCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.IrkmfCd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.IrkmfCd.Location = New System.Drawing.Point(160, 0)
        Me.IrkmfCd.MaxLength = 13
        Me.IrkmfCd.Name = "IrkmfCd"
        Me.IrkmfCd.NnsCharMode = CType(0, Short)
        Me.IrkmfCd.NnsDecimal = CType(0, Short)
        Me.IrkmfCd.NnsDefault = ""
        Me.IrkmfCd.NnsErrValue = False
        Me.IrkmfCd.NnsExitCheck = True
        Me.IrkmfCd.NnsFormat = ""
        Me.IrkmfCd.NnsMaxByte = CType(32767, Short)
        Me.IrkmfCd.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.IrkmfCd.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.IrkmfCd.NnsMode = CType(1, Short)
        Me.IrkmfCd.NnsMsg = "入力の値が正しくありません"
        Me.IrkmfCd.NnsNextFocus = False
        Me.IrkmfCd.NnsOnlyChar = ""
        Me.IrkmfCd.NnsSelAll = True
        Me.IrkmfCd.Nnsﾏｲﾅｽ = False
        Me.IrkmfCd.Size = New System.Drawing.Size(120, 22)
        Me.IrkmfCd.TabIndex = 0
        Me.IrkmfCd.Tag = "4"
        Me.IrkmfCd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KyakuModelControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.IrkmfCd)
        Me.Controls.Add(Me.Cd)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Addr3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Addr2)
        Me.Controls.Add(Me.Addr1)
        Me.Controls.Add(Me.ZipCd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Tel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Nm)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "KyakuModelControl"
        Me.Size = New System.Drawing.Size(564, 155)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents Addr3 As NnsTextBox.NnsTextBox
    Private WithEvents Addr2 As NnsTextBox.NnsTextBox
    Private WithEvents Addr1 As NnsTextBox.NnsTextBox
    Private WithEvents ZipCd As NnsTextBox.NnsTextBox
    Private WithEvents Tel As NnsTextBox.NnsTextBox
    Private WithEvents Nm As NnsTextBox.NnsTextBox
    Private WithEvents Cd As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents IrkmfCd As NnsTextBox.NnsTextBox

End Class
