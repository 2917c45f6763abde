' Stand-in for the company's product master maintenance program H1210MT (H1210MT.FrmH1210MT),
' which cannot be had: a window that says so and shows the store and JAN it was started with.
Imports System.Drawing
Imports System.Windows.Forms

Namespace H1210MT

    Public Class FrmH1210MT
        Inherits Form

        Public gintInTenpo As Integer
        Public glngInJan As Long

        Private ReadOnly _commDB As clsCommDB.mclsCommDB
        Private ReadOnly _pgmId As String
        Private ReadOnly lblInfo As New Label With {.Location = New Point(12, 12), .Size = New Size(400, 90)}

        Public Sub New(commDB As clsCommDB.mclsCommDB, pgmId As String)
            _commDB = commDB
            _pgmId = pgmId
            Text = "商品マスターメンテナンス (H1210MT)"
            Font = New Font("IPAGothic", 10.0F)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            ClientSize = New Size(424, 150)
            Dim btnClose As New Button With {.Text = "閉じる", .Location = New Point(330, 110), .DialogResult = DialogResult.Cancel}
            CancelButton = btnClose
            AcceptButton = btnClose
            Controls.AddRange({lblInfo, btnClose})
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            lblInfo.Text = "商品マスターメンテナンス (H1210MT) の代わりの画面です。" & Environment.NewLine &
                           "呼出元: " & _pgmId & Environment.NewLine &
                           "店舗: " & gintInTenpo & Environment.NewLine &
                           "JAN: " & glngInJan
        End Sub
    End Class

End Namespace
