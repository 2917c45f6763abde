<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm受注履歴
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
        Me.CntHP = New cntHaedPanel86.cntHeadPanel86()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtSDate_F = New NnsTextBox.NnsTextBox()
        Me.txtSDate_T = New NnsTextBox.NnsTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSDate = New System.Windows.Forms.Label()
        Me.cntFP = New cntFkeyPanel86.cntFkeyPanel86()
        Me.lblTenpoNM = New System.Windows.Forms.Label()
        Me.KyakuCtrl = New KyakuModelControl()
        Me.GcMultiRow1 = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TemplateHistoryView1 = New TemplateHistoryView()
        Me.Panel1.SuspendLayout()
        CType(Me.GcMultiRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CntHP
        '
        Me.CntHP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(804, 80)
        Me.CntHP.TabIndex = 40
        Me.CntHP.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTenpoNM)
        Me.Panel1.Controls.Add(Me.GcMultiRow1)
        Me.Panel1.Controls.Add(Me.txtSDate_F)
        Me.Panel1.Controls.Add(Me.txtSDate_T)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblSDate)
        Me.Panel1.Location = New System.Drawing.Point(0, 239)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(796, 386)
        Me.Panel1.TabIndex = 1
        '
        'txtSDate_F
        '
        Me.txtSDate_F.AllowDrop = True
        Me.txtSDate_F.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSDate_F.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSDate_F.Location = New System.Drawing.Point(119, 28)
        Me.txtSDate_F.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.txtSDate_F.Name = "txtSDate_F"
        Me.txtSDate_F.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.being_character
        Me.txtSDate_F.NnsDecimal = 0
        Me.txtSDate_F.NnsDefault = ""
        Me.txtSDate_F.NnsErrValue = False
        Me.txtSDate_F.NnsExitCheck = True
        Me.txtSDate_F.NnsFormat = ""
        Me.txtSDate_F.NnsMaxByte = CType(32767, Short)
        Me.txtSDate_F.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtSDate_F.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSDate_F.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DATE
        Me.txtSDate_F.NnsMsg = "日付エラーです。"
        Me.txtSDate_F.NnsNextFocus = False
        Me.txtSDate_F.NnsOnlyChar = ""
        Me.txtSDate_F.NnsSelAll = True
        Me.txtSDate_F.Nnsﾏｲﾅｽ = False
        Me.txtSDate_F.Size = New System.Drawing.Size(115, 22)
        Me.txtSDate_F.TabIndex = 46
        Me.txtSDate_F.Tag = "81"
        Me.txtSDate_F.Text = "0000/00/00"
        Me.txtSDate_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSDate_T
        '
        Me.txtSDate_T.AllowDrop = True
        Me.txtSDate_T.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSDate_T.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSDate_T.Location = New System.Drawing.Point(257, 28)
        Me.txtSDate_T.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.txtSDate_T.Name = "txtSDate_T"
        Me.txtSDate_T.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.being_character
        Me.txtSDate_T.NnsDecimal = 0
        Me.txtSDate_T.NnsDefault = ""
        Me.txtSDate_T.NnsErrValue = False
        Me.txtSDate_T.NnsExitCheck = True
        Me.txtSDate_T.NnsFormat = ""
        Me.txtSDate_T.NnsMaxByte = CType(32767, Short)
        Me.txtSDate_T.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtSDate_T.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSDate_T.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DATE
        Me.txtSDate_T.NnsMsg = "日付エラーです。"
        Me.txtSDate_T.NnsNextFocus = False
        Me.txtSDate_T.NnsOnlyChar = ""
        Me.txtSDate_T.NnsSelAll = True
        Me.txtSDate_T.Nnsﾏｲﾅｽ = False
        Me.txtSDate_T.Size = New System.Drawing.Size(119, 22)
        Me.txtSDate_T.TabIndex = 47
        Me.txtSDate_T.Tag = "82"
        Me.txtSDate_T.Text = "9999/99/99"
        Me.txtSDate_T.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.Label3.Location = New System.Drawing.Point(234, 28)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 22)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSDate
        '
        Me.lblSDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblSDate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSDate.Location = New System.Drawing.Point(7, 28)
        Me.lblSDate.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.lblSDate.Name = "lblSDate"
        Me.lblSDate.Size = New System.Drawing.Size(112, 22)
        Me.lblSDate.TabIndex = 48
        Me.lblSDate.Text = "受注日付*:"
        Me.lblSDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cntFP
        '
        Me.cntFP.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cntFP.Location = New System.Drawing.Point(0, 628)
        Me.cntFP.Name = "cntFP"
        Me.cntFP.Size = New System.Drawing.Size(796, 100)
        Me.cntFP.TabIndex = 3
        Me.cntFP.TabStop = False
        '
        'lblTenpoNM
        '
        Me.lblTenpoNM.BackColor = System.Drawing.Color.Blue
        Me.lblTenpoNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenpoNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpoNM.ForeColor = System.Drawing.Color.Yellow
        Me.lblTenpoNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTenpoNM.Location = New System.Drawing.Point(7, 2)
        Me.lblTenpoNM.Name = "lblTenpoNM"
        Me.lblTenpoNM.Size = New System.Drawing.Size(779, 23)
        Me.lblTenpoNM.TabIndex = 54
        Me.lblTenpoNM.Text = "受注履歴"
        Me.lblTenpoNM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KyakuCtrl
        '
        Me.KyakuCtrl.Location = New System.Drawing.Point(9, 81)
        Me.KyakuCtrl.Name = "KyakuCtrl"
        Me.KyakuCtrl.ReadOnly = False
        Me.KyakuCtrl.Size = New System.Drawing.Size(564, 155)
        Me.KyakuCtrl.TabIndex = 41
        '
        'GcMultiRow1
        '
        Me.GcMultiRow1.AllowClipboard = False
        Me.GcMultiRow1.AllowUserToAddRows = False
        Me.GcMultiRow1.AllowUserToDeleteRows = False
        Me.GcMultiRow1.AllowUserToResize = False
        Me.GcMultiRow1.AllowUserToZoom = False
        Me.GcMultiRow1.ClipboardCopyMode = GrapeCity.Win.MultiRow.ClipboardCopyMode.Disable
        Me.GcMultiRow1.Location = New System.Drawing.Point(7, 53)
        Me.GcMultiRow1.MouseWheelScroll = GrapeCity.Win.MultiRow.MouseWheelScroll.WholeRow
        Me.GcMultiRow1.Name = "GcMultiRow1"
        Me.GcMultiRow1.Size = New System.Drawing.Size(779, 326)
        Me.GcMultiRow1.TabIndex = 53
        Me.GcMultiRow1.Template = Me.TemplateHistoryView1
        Me.GcMultiRow1.Text = "GcMultiRow1"
        Me.GcMultiRow1.ViewMode = GrapeCity.Win.MultiRow.ViewMode.View
        '
        'frm受注履歴
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 729)
        Me.ControlBox = False
        Me.Controls.Add(Me.KyakuCtrl)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.cntFP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frm受注履歴"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F0501MT売上会計入力"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.GcMultiRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cntFP As cntFkeyPanel86.cntFkeyPanel86
    Friend WithEvents CntHP As cntHaedPanel86.cntHeadPanel86
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtSDate_F As NnsTextBox.NnsTextBox
    Friend WithEvents txtSDate_T As NnsTextBox.NnsTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents lblSDate As Label
    Friend WithEvents GcMultiRow1 As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents TemplateHistoryView1 As TemplateHistoryView
    Friend WithEvents lblTenpoNM As Label
    Private WithEvents KyakuCtrl As KyakuModelControl
End Class
