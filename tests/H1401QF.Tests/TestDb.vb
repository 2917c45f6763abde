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

    Public Sub Pump(Optional done As Func(Of Boolean) = Nothing, Optional seconds As Integer = 10)
        Dim until = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If done IsNot Nothing AndAlso done() Then Exit Do
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub
End Module
