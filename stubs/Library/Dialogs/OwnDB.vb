' Not a stand-in itself: for the search dialogs that the program hands no DB object (customer and
' requester search), a query over a connection of their own, opened from the settings file that
' the clsCommDB stand-in reads, for the company named there.
Imports System.Data

Namespace Dialogs

    Friend Module OwnDB

        ''' <summary>Runs sql with @p0 bound to the company of the settings; closes the connection.</summary>
        Public Function Fill(sql As String) As DataTable
            Dim db As New clsCommDB.mclsCommDB
            If Not db.pfc共通開始(True) Then Throw New InvalidOperationException("データベースに接続できません。")
            Try
                Dim table As New DataTable
                db.FillTable(table, sql, CInt(db.Xml初期設定.Xml会社))
                Return table
            Finally
                db.mcnnMate.Dispose()
            End Try
        End Function
    End Module

End Namespace
