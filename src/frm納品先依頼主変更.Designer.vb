<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm納品先依頼主変更
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cntFP = New cntFkeyPanel86.cntFkeyPanel86()
        Me.CntHP = New cntHaedPanel86.cntHeadPanel86()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NohinKyakuCtrl = New KyakuModelControl()
        Me.IraiKyakuCtrl = New KyakuModelControl()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cntFP
        '
        Me.cntFP.Location = New System.Drawing.Point(0, 472)
        Me.cntFP.Name = "cntFP"
        Me.cntFP.Size = New System.Drawing.Size(796, 100)
        Me.cntFP.TabIndex = 3
        Me.cntFP.TabStop = False
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(804, 80)
        Me.CntHP.TabIndex = 40
        Me.CntHP.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.NohinKyakuCtrl)
        Me.Panel1.Controls.Add(Me.IraiKyakuCtrl)
        Me.Panel1.Location = New System.Drawing.Point(0, 83)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(796, 386)
        Me.Panel1.TabIndex = 1
        '
        'NohinKyakuCtrl
        '
        Me.NohinKyakuCtrl.Location = New System.Drawing.Point(114, 20)
        Me.NohinKyakuCtrl.Name = "NohinKyakuCtrl"
        Me.NohinKyakuCtrl.ReadOnly = False
        Me.NohinKyakuCtrl.Size = New System.Drawing.Size(564, 155)
        Me.NohinKyakuCtrl.TabIndex = 0
        '
        'IraiKyakuCtrl
        '
        Me.IraiKyakuCtrl.Location = New System.Drawing.Point(114, 207)
        Me.IraiKyakuCtrl.Name = "IraiKyakuCtrl"
        Me.IraiKyakuCtrl.ReadOnly = False
        Me.IraiKyakuCtrl.Size = New System.Drawing.Size(564, 155)
        Me.IraiKyakuCtrl.TabIndex = 2
        '
        'frm納品先依頼主変更
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.cntFP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frm納品先依頼主変更"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F0501MT売上会計入力"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cntFP As cntFkeyPanel86.cntFkeyPanel86
    Friend WithEvents CntHP As cntHaedPanel86.cntHeadPanel86
    Friend WithEvents Panel1 As Panel
    Private WithEvents IraiKyakuCtrl As KyakuModelControl
    Private WithEvents NohinKyakuCtrl As KyakuModelControl
End Class
