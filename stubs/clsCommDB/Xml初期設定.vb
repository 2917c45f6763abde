' Stand-in for the settings object of the company's clsCommDB: the values of INI\初期設定.xml.
Imports System.IO
Imports System.Xml.Serialization

Namespace clsCommDB

    <XmlRoot("初期設定")>
    Public Class Xml初期設定
        Public Xml会社 As String = "1"
        Public Xml店舗 As String = "1"
        Public Xml端末 As String = "1"
        Public Xml担当者 As String = "0"
        Public Xml担当Level As String = "0"
        Public XmlCSV_WRITE_PATHLast As String = ""
        Public Xml画面解像度 As String = "100"
        Public XmlSYS_TYPE As String = "0"
        Public XmlDBHost As String = ""
        Public XmlDBPort As String = "0"
        Public XmlDBUser As String = ""
        Public XmlDBPassword As String = ""
        Public XmlDBName As String = ""
        ' the order entry program's own settings
        Public Xml処理店舗 As String = "99999"
        Public Xml伝票変更Pass As String = "0"
        Public Xml実行chk As String = "0"
        Public XmlNebikiBumon As String = "0"
        Public XmlUnchinBumon As String = "0"
        Public XmlSyohnTenpoLock As String = "0"
        Public XmlRound売価 As String = "0"
        Public Xml端数処理 As String = "0"
        Public XmlColorNameType As String = "0"
        Public XmlSizeNameType As String = "0"
        Public XmlDispSort_03 As String = "0"
        Public XmlDispSort_05 As String = "0"
        Public XmlDispSort_14 As String = "0"

        Public Shared Function Load(file As String) As Xml初期設定
            Using reader As New StreamReader(file, System.Text.Encoding.UTF8)
                Return DirectCast(New XmlSerializer(GetType(Xml初期設定)).Deserialize(reader), Xml初期設定)
            End Using
        End Function

        Public Sub Save(file As String)
            Using writer As New StreamWriter(file, False, New System.Text.UTF8Encoding(False))
                Call New XmlSerializer(GetType(Xml初期設定)).Serialize(writer, Me)
            End Using
        End Sub
    End Class

End Namespace
