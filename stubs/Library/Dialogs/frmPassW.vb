' Stand-in for the company's password dialog FrmPassWard.frmPassW: a masked number entry. The
' typed number is left in mintPassWord; DialogResult is Yes only when it is the slip change
' password of the settings (Xml伝票変更Pass, when above 0), otherwise No. The program also shows
' it for the staff password and compares mintPassWord with the staff record itself.
Imports System.Drawing
Imports System.Windows.Forms

Namespace FrmPassWard

    Public Class frmPassW
        Inherits Form

        Public mintPassWord As Integer

        Private ReadOnly txtPass As New TextBox With {.PasswordChar = "*"c, .MaxLength = 9, .Width = 160}

        Public Sub New()
            Text = "パスワード"
            Font = New Font("IPAGothic", 10.0F)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            ClientSize = New Size(280, 110)

            Dim lbl As New Label With {.Text = "パスワードを入力してください", .AutoSize = True, .Location = New Point(12, 12)}
            txtPass.Location = New Point(12, 38)
            AddHandler txtPass.KeyPress, Sub(s, e) e.Handled = Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar))
            Dim btnOK As New Button With {.Text = "OK", .Location = New Point(100, 72)}
            Dim btnCancel As New Button With {.Text = "キャンセル", .Location = New Point(184, 72), .DialogResult = DialogResult.No}
            AddHandler btnOK.Click, AddressOf btnOK_Click
            AcceptButton = btnOK
            CancelButton = btnCancel
            Controls.AddRange({lbl, txtPass, btnOK, btnCancel})
        End Sub

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Not Visible Then Return
            mintPassWord = 0
            txtPass.Text = ""
            ActiveControl = txtPass
        End Sub

        Private Sub btnOK_Click(sender As Object, e As EventArgs)
            Integer.TryParse(txtPass.Text, mintPassWord)
            Dim changePass As Integer
            Integer.TryParse(New clsCommDB.mclsCommDB().Xml初期設定.Xml伝票変更Pass, changePass)
            DialogResult = If(changePass > 0 AndAlso mintPassWord = changePass, DialogResult.Yes, DialogResult.No)
        End Sub
    End Class

End Namespace
