' 会社ライブラリ clsTANTO（担当者マスタ TANTO のテーブルクラス）の代替。
Namespace clsTANTO

    Public Class mclsTANTO
        Public mcnnMate As MySqlConnector.MySqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKAISYA As Integer
        Public mlngCD As Long
        ' fncTANTO_Check の結果
        Public mstrTANTO_Name As String = ""
        Public mintLevel As Integer
        Public mintPassWord As Integer

        ''' <summary>担当者 (mintKAISYA, mlngCD) を読み、名前・レベル・パスワードを入れる。見つかれば True。</summary>
        Public Function fncTANTO_Check() As Boolean
            Using cmd = mobjcommDB.NewCommand("SELECT NM, LEVEL, PASSWORD FROM TANTO WHERE KAISYA = @p0 AND CD = @p1", mintKAISYA, mlngCD),
                  reader = cmd.ExecuteReader()
                If Not reader.Read() Then Return False
                mstrTANTO_Name = reader.GetString(0)
                mintLevel = reader.GetInt32(1)
                mintPassWord = reader.GetInt32(2)
                Return True
            End Using
        End Function

        ''' <summary>会社 mintKAISYA の担当者の CD(Int64)/NM を dtb に入れ直す（CD 順）。</summary>
        Public Sub fncSQL_DataTable_Index_Get(dtb As DataTable)
            dtb.Clear()
            mobjcommDB.FillTable(dtb, "SELECT CD, NM FROM TANTO WHERE KAISYA = @p0 ORDER BY CD", mintKAISYA)
        End Sub
    End Class

End Namespace
