<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: the program's globals pointed at the test output folder, table clean-up and
''' seed rows through the program's own DB class, and the main form started as My.Application
''' starts it.
''' </summary>
Public Module TestDb
    Private ReadOnly _lock As New Object

    ''' <summary>A DB object of the program's kind, opened with the settings of the output folder.</summary>
    Public Function Db() As clsCommDB.mclsCommDB
        ModH1401WS.gstrAPL_PATH = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        Dim db1 As New clsCommDB.mclsCommDB
        db1.pfc共通開始(True)
        Return db1
    End Function

    ''' <summary>Empties the given tables and runs the seed statements.</summary>
    Public Sub Reset(tables As String(), ParamArray seed As String())
        Dim db1 = Db()
        For Each t In tables
            db1.ExecuteNonQuery("DELETE FROM " & t)
        Next
        For Each s In seed
            db1.ExecuteNonQuery(s)
        Next
        db1.mcnnMate.Close()
    End Sub

    ''' <summary>Shows a new main form and pumps messages until its Shown work has run.</summary>
    Public Function StartForm() As frmH1401QF
        ModH1401WS.gobjCommDB = Nothing
        ModH1401WS.gstrAPL_PATH = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        Dim frm As New frmH1401QF
        frm.Show()
        Pump(Function() frm.cboKUBUN.Focused OrElse frm.pnlKey.Enabled AndAlso frm.CntHP.mcntHP_NAME(9) <> "")
        Return frm
    End Function

    ''' <summary>Runs body on this thread and fails it when it has not ended within the seconds.</summary>
    Public Sub WithinSeconds(seconds As Integer, body As Action)
        Dim worker = Threading.Thread.CurrentThread
        Using New Threading.Timer(Sub(s) worker.Abort(), Nothing, seconds * 1000, Threading.Timeout.Infinite)
            Try
                body()
            Catch ex As Threading.ThreadAbortException
                Threading.Thread.ResetAbort()
                Throw New TimeoutException($"did not end within {seconds} s")
            End Try
        End Using
    End Sub

    Public Sub Pump(Optional done As Func(Of Boolean) = Nothing, Optional seconds As Integer = 10)
        Dim until = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If done IsNot Nothing AndAlso done() Then Exit Do
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub
End Module

''' <summary>
''' Answers the modal dialogs the program opens while a test drives it: each modal form (message
''' boxes included) is handed to the test's answer, which closes it, each time it is shown (the
''' program shows its lookup and password dialogs again and again).
''' </summary>
Public Class DialogAnswerer
    Implements IDisposable
    Private ReadOnly _timer As New Timer With {.Interval = 50}
    Private ReadOnly _seen As New HashSet(Of Form)
    ''' <summary>The texts of the message boxes answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(answer As Action(Of Form))
        AddHandler _timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.Modal AndAlso f.Visible AndAlso _seen.Add(f) Then
                        AddHandler f.VisibleChanged, Sub() If Not f.Visible Then _seen.Remove(f)
                        Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(f)))
                        answer(f)
                    End If
                Next
            End Sub
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class

''' <summary>Typing into the detail grid as a user does: a cell, its text, then Enter.</summary>
Public Module GridInput
    Public Sub TypeCell(frm As frmH1401QF, row As Integer, cell As Integer, text As String)
        frm.DetailInputView.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(row, cell)
        frm.DetailInputView.BeginEdit(True)
        frm.DetailInputView.EditingControl.Text = text
        GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(frm.DetailInputView)
        Application.DoEvents()
    End Sub
End Module

''' <summary>The masters the jobs' tests share: a store, a staff member, customers, products, departments.</summary>
Public Module TestData
    Public Sub ResetMasters()
        TestDb.Reset({"TENPO", "TANTO", "KMF", "SYOHN", "BUMON", "SIIRE", "SNAME", "IRKMF", "SYRITU", "YSYO", "JYTZM", "JUTZT", "ZEIRITU"},
            "INSERT INTO TENPO (KAISYA, CD, NM) VALUES (1, 1, '本店'), (1, 2, '駅前店')",
            "INSERT INTO TANTO (KAISYA, CD, NM, PASSWORD, LEVEL) VALUES (1, 1, '山田 太郎', 0, 9), (1, 2, '田中 花子', 1234, 5)",
            "INSERT INTO ZEIRITU (S_DATE, RITU) VALUES (20140401, 8), (20191001, 10)",
            "INSERT INTO KMF (KAISYA, CD, CCD, NM, TEL, ZIPCD, ADDR1, BKKUBN, KFLG) VALUES " &
            "(1, 100, 100, '佐藤商事', '03-1111-2222', '100-0001', '東京都千代田区1-1', 1, 0), " &
            "(1, 200, 200, '鈴木工業', '06-3333-4444', '530-0001', '大阪府大阪市北区2-2', 2, 0)",
            "INSERT INTO BUMON (KAISYA, CD, NM, URITAX) VALUES (1, 10, '衣料', 0), (1, 90, '値引', 0), (1, 91, '運賃', 0)",
            "INSERT INTO SIIRE (KAISYA, CD, NM) VALUES (1, 1, '問屋A')",
            "INSERT INTO SNAME (KAISYA, MAINKEY, CD, NM, VALUE1) VALUES (1, 40, 1, '一般', 0), (1, 40, 2, '卸', 0), " &
            "(1, 18, 1, '個', 0), (1, 357, 1, '至急', 0), (1, 359, 1, '午前', 0)",
            "INSERT INTO SYOHN (KAISYA, TENPO, CD, NM, HINBAN, COLOR, SSIZE, BUMON, URITAX, UKIN, UKINS, DKIN, DKINS, TEIKA, IRISUU, TANI, SIIRE) VALUES " &
            "(1, 1, 4901000000011, 'Tシャツ 白', 'TS-100', '白', 'M', 10, 0, 1000, 1100, 600, 660, 1200, 10, 1, 1), " &
            "(1, 1, 4901000000028, 'Tシャツ 黒', 'TS-100', '黒', 'L', 10, 0, 1000, 1100, 600, 660, 1200, 10, 1, 1), " &
            "(1, 1, 4901000000035, 'パーカー', 'PK-200', '灰', 'M', 10, 0, 3000, 3300, 1800, 1980, 3500, 5, 1, 1)")
    End Sub
End Module

''' <summary>Header entry as a user makes it: text typed, the field left, Enter on the slip number.</summary>
Public Module HeaderInput
    Public Sub Raise(ctrl As Control, name As String, e As EventArgs)
        ctrl.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>Types text into a header field and leaves it.</summary>
    Public Sub Enter(ctrl As Control, text As String)
        ctrl.Text = text
        Raise(ctrl, "OnValidated", EventArgs.Empty)
    End Sub

    Public Sub PressKey(ctrl As Control, key As Keys)
        Raise(ctrl, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>Staff 1, the customer (copied into 納入先), no requester, then Enter on the slip number.</summary>
    Public Sub NewSlip(frm As frmH1401QF, kyaku As Long)
        Enter(frm.txtTanto, "1")
        Enter(frm.txt受注Tanto, "1")
        Enter(frm.txt顧客, kyaku.ToString)
        Enter(frm.txt依頼主, "0")
        PressKey(frm.txtDenp, Keys.Enter)
    End Sub
End Module
