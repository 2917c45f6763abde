' Stand-in for the company's calendar dialog FrmMCalendar.mFrmMCalendar: a month calendar at the
' location the caller sets. Clicking a day, Enter or OK returns the date; Escape or Cancel none.
Imports System.Drawing
Imports System.Windows.Forms

Namespace FrmMCalendar

    Public Class mFrmMCalendar
        Inherits Form

        ' The font: Mono draws no day names and numbers when the text is a little higher than its
        ' fixed cells (libgdiplus's line limit); DejaVu Sans 8 fits.
        Public mclMCalender1 As New MonthCalendar With {.MaxSelectionCount = 1, .Location = New Point(8, 8),
                                                       .Font = New Font("DejaVu Sans", 8.0F)}
        Public mblnOutFlag As Boolean
        Public mdtmOutDate As Date

        Public Sub New()
            Text = "カレンダー"
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            StartPosition = FormStartPosition.Manual
            ShowInTaskbar = False
            Dim btnOK As New Button With {.Text = "OK"}
            Dim btnCancel As New Button With {.Text = "キャンセル", .DialogResult = DialogResult.Cancel}
            btnOK.Location = New Point(mclMCalender1.Right - btnOK.Width * 2 - 6, mclMCalender1.Bottom + 8)
            btnCancel.Location = New Point(mclMCalender1.Right - btnCancel.Width, mclMCalender1.Bottom + 8)
            ClientSize = New Size(mclMCalender1.Right + 8, btnOK.Bottom + 8)
            AddHandler btnOK.Click, Sub() Pick()
            AddHandler mclMCalender1.DateSelected, Sub() Pick()
            AcceptButton = btnOK
            CancelButton = btnCancel
            Controls.AddRange({mclMCalender1, btnOK, btnCancel})
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            ' Shows the month of the date the caller preset (Mono does not scroll to it by itself).
            mclMCalender1.SetDate(mclMCalender1.SelectionStart)
        End Sub

        Private Sub Pick()
            mdtmOutDate = mclMCalender1.SelectionStart.Date
            mblnOutFlag = True
            DialogResult = DialogResult.OK
        End Sub
    End Class

End Namespace
