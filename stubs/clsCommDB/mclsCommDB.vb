' Stand-in for the company's DB class library clsCommDB (clsCommDB.dll): the connection, the
' settings file, the log, the slip sequence number, messages and a small query helper. MariaDB,
' reached through MySqlConnector, stands in for the company's Oracle server.
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports MySqlConnector

Namespace clsCommDB

    Public Class mclsCommDB
        Public mstrPGMID As String = ""
        ''' <summary>Program folder; the log is written under it.</summary>
        Public mstrPATH As String = SettingsFolder()
        Public mcnnMate As MySqlConnection
        Public gintSYS_TYPE As Integer
        Public mintJYTUSEQ_999 As Integer
        Public mstrMsg_2 As String = ""
        ''' <summary>Set while RunInTransaction runs; every command joins it.</summary>
        Public mtrnMate As MySqlTransaction

        Private _settings As Xml初期設定

        ''' <summary>The settings file INI\初期設定.xml in the program's folder, read on first use.</summary>
        Public ReadOnly Property Xml初期設定 As Xml初期設定
            Get
                If _settings Is Nothing Then _settings = Xml初期設定.Load(SettingsFile())
                Return _settings
            End Get
        End Property

        Private Shared Function SettingsFolder() As String
            Return AppDomain.CurrentDomain.BaseDirectory
        End Function

        Private Shared Function SettingsFile() As String
            Return Path.Combine(SettingsFolder(), "INI", "初期設定.xml")
        End Function

        ''' <summary>Reads the settings and, when blnDB, opens the connection.</summary>
        Public Function pfc共通開始(blnDB As Boolean) As Boolean
            Try
                gintSYS_TYPE = CInt(Xml初期設定.XmlSYS_TYPE)
                If blnDB Then Return pfcDBOpen()
                Return True
            Catch ex As Exception
                psbログ出力(ex.ToString)
                Return False
            End Try
        End Function

        Public Function pfcDBOpen() As Boolean
            Try
                If mcnnMate Is Nothing Then
                    Dim csb As New MySqlConnectionStringBuilder With {
                        .Server = Xml初期設定.XmlDBHost, .Port = CUInt(Xml初期設定.XmlDBPort),
                        .UserID = Xml初期設定.XmlDBUser, .Password = Xml初期設定.XmlDBPassword,
                        .Database = Xml初期設定.XmlDBName, .CharacterSet = "utf8mb4"}
                    mcnnMate = New MySqlConnection(csb.ConnectionString)
                End If
                If mcnnMate.State <> ConnectionState.Open Then mcnnMate.Open()
                Return True
            Catch ex As Exception
                psbログ出力(ex.ToString)
                Return False
            End Try
        End Function

        ''' <summary>Writes the settings back and logs the end.</summary>
        Public Sub psb共通終了()
            If _settings IsNot Nothing Then _settings.Save(SettingsFile())
            psbログ出力("終了")
        End Sub

        Public Sub psbログ出力(strMsg As String)
            Try
                Dim folder = Path.Combine(mstrPATH, "LOG")
                Directory.CreateDirectory(folder)
                File.AppendAllText(Path.Combine(folder, mstrPGMID & Now.ToString("yyyyMMdd") & ".log"),
                                   Now.ToString("yyyy/MM/dd HH:mm:ss ") & strMsg & Environment.NewLine)
            Catch ex As IOException
            End Try
        End Sub

        ''' <summary>Takes the company's next order sequence number into mintJYTUSEQ_999.</summary>
        Public Sub pfcGetJYTUSEQ_999()
            ExecuteNonQuery("UPDATE JYTUSEQ SET SEQ = LAST_INSERT_ID(SEQ + 1) WHERE KAISYA = @p0", Xml初期設定.Xml会社)
            mintJYTUSEQ_999 = CInt(ExecuteScalar("SELECT LAST_INSERT_ID()"))
        End Sub

        ''' <summary>Puts the message of kind intKubn, number intCd into mstrMsg_2.</summary>
        Public Sub FncGET_MSG(intKubn As Integer, intCd As Integer)
            Dim msg = ExecuteScalar("SELECT MSG FROM MSG WHERE KUBN = @p0 AND CD = @p1", intKubn, intCd)
            mstrMsg_2 = If(msg Is Nothing, "", msg.ToString)
        End Sub

        ''' <summary>A command for sql with args bound to @p0, @p1, ...</summary>
        Public Function NewCommand(sql As String, ParamArray args() As Object) As MySqlCommand
            pfcDBOpen()
            Dim cmd As New MySqlCommand(sql, mcnnMate, mtrnMate)
            For i = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery(sql As String, ParamArray args() As Object) As Integer
            Using cmd = NewCommand(sql, args)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar(sql As String, ParamArray args() As Object) As Object
            Using cmd = NewCommand(sql, args)
                Dim value = cmd.ExecuteScalar()
                Return If(TypeOf value Is DBNull, Nothing, value)
            End Using
        End Function

        ''' <summary>Adds the rows of the query to dtb, matching columns by name.</summary>
        Public Sub FillTable(dtb As DataTable, sql As String, ParamArray args() As Object)
            Using cmd = NewCommand(sql, args), adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(dtb)
            End Using
        End Sub

        ''' <summary>
        ''' Runs the query and maps each row to a T: every column goes to the property or field of the
        ''' same name, or to the field whose name is the column's with a type prefix (mstrNM for NM);
        ''' case is ignored and other columns are dropped. T may be a class or a structure.
        ''' </summary>
        Public Function ExecuteQuery(Of T)(sql As String, ParamArray args() As Object) As IEnumerable(Of T)
            Dim members As New Dictionary(Of String, MemberInfo)(StringComparer.OrdinalIgnoreCase)
            For Each m In GetType(T).GetMembers(BindingFlags.Public Or BindingFlags.Instance)
                If TypeOf m Is FieldInfo OrElse TypeOf m Is PropertyInfo Then
                    members(Regex.Replace(m.Name, "^m?(int|lng|dec|str)", "")) = m
                    members(m.Name) = m
                End If
            Next
            Dim result As New List(Of T)
            Using cmd = NewCommand(sql, args), reader = cmd.ExecuteReader()
                While reader.Read()
                    ' a structure is kept boxed in a ValueType variable, which Visual Basic does not copy
                    Dim item As ValueType = Nothing, obj As Object = Activator.CreateInstance(GetType(T))
                    If GetType(T).IsValueType Then item = DirectCast(obj, ValueType) : obj = Nothing
                    For i = 0 To reader.FieldCount - 1
                        Dim m As MemberInfo = Nothing
                        If reader.IsDBNull(i) OrElse Not members.TryGetValue(reader.GetName(i), m) Then Continue For
                        Dim type = If(TypeOf m Is FieldInfo, DirectCast(m, FieldInfo).FieldType, DirectCast(m, PropertyInfo).PropertyType)
                        Dim v = reader.GetValue(i)
                        v = If(type.IsEnum, [Enum].ToObject(type, v), Convert.ChangeType(v, type))
                        Dim fld = TryCast(m, FieldInfo), prop = TryCast(m, PropertyInfo)
                        If item IsNot Nothing Then
                            If fld IsNot Nothing Then fld.SetValue(item, v) Else prop.SetValue(item, v)
                        ElseIf fld IsNot Nothing Then
                            fld.SetValue(obj, v)
                        Else
                            prop.SetValue(obj, v)
                        End If
                    Next
                    result.Add(DirectCast(If(CObj(item), obj), T))
                End While
            End Using
            Return result
        End Function

        ''' <summary>Runs work in one transaction: committed when it returns, rolled back when it throws.</summary>
        Public Sub RunInTransaction(work As Action)
            pfcDBOpen()
            mtrnMate = mcnnMate.BeginTransaction()
            Try
                work()
                mtrnMate.Commit()
            Catch
                mtrnMate.Rollback()
                Throw
            Finally
                mtrnMate = Nothing
            End Try
        End Sub
    End Class

End Namespace
