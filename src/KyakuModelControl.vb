''' <summary>
''' A user control that shows one customer record in text boxes and lets the user edit it.
''' SetKyakuModel stores the record and fills the boxes, Abort refills them from that stored record
''' to discard edits, and CreateKyakuModel builds a fresh record from the stored Cd plus the current
''' box text. Validating a changed numeric IrkmfCd looks that code up through IrkmfDao and replaces
''' the displayed fields with the result. Any text change in the seven input boxes raises
''' DataChanged.
''' </summary>
Public Class KyakuModelControl

    ''' <summary>
    ''' Lookups never replace this, so Abort always returns to the record last passed to
    ''' SetKyakuModel.
    ''' </summary>
    Private _kyaku As KyakuModel

    ''' <summary>画面に表示されている依頼主コード</summary>
    Private _currentIrkmfCd As Long

    Public WriteOnly Property Title As String
        Set(value As String)
            lblTitle.Text = value
        End Set
    End Property

    ''' <summary>
    ''' 読み取り専用指定
    ''' </summary>
    Public Property [ReadOnly] As Boolean
        Get
            ' The getter reports only Nm, while the setter covers seven boxes but not Cd.
            Return Nm.ReadOnly
        End Get
        Set(value As Boolean)
            Nm.ReadOnly = value
            Tel.ReadOnly = value
            ZipCd.ReadOnly = value
            Addr1.ReadOnly = value
            Addr2.ReadOnly = value
            Addr3.ReadOnly = value
            IrkmfCd.ReadOnly = value
        End Set
    End Property

    Public Sub SetKyakuModel(kyaku As KyakuModel)
        _kyaku = kyaku
        ShowKyakuData(_kyaku)
    End Sub

    Private Sub ShowKyakuData(kyaku As KyakuModel)
        Dim hasData = kyaku IsNot Nothing

        ' With Nothing, the boxes are disabled but keep their old text, because the fill below is
        ' skipped.
        Me.Enabled = hasData

        Nm.Enabled = hasData
        Tel.Enabled = hasData
        ZipCd.Enabled = hasData
        Addr1.Enabled = hasData
        Addr2.Enabled = hasData
        Addr3.Enabled = hasData
        IrkmfCd.Enabled = hasData

        If hasData Then

            Cd.Text = kyaku.Cd.ToString()
            Nm.Text = kyaku.Name
            Tel.Text = kyaku.Tel
            ZipCd.Text = kyaku.ZipCd
            Addr1.Text = kyaku.Addr1
            Addr2.Text = kyaku.Addr2
            Addr3.Text = kyaku.Addr3
            ' A code of zero or less shows an empty box, yet _currentIrkmfCd still receives the
            ' raw value, for example 0.
            If kyaku.IrkmfCd > 0 Then
                IrkmfCd.Text = kyaku.IrkmfCd.ToString
            Else
                IrkmfCd.Text = String.Empty
            End If
            _currentIrkmfCd = kyaku.IrkmfCd
        End If
    End Sub

    Public Sub Abort()
        ShowKyakuData(_kyaku)
    End Sub

    Public Function CreateKyakuModel() As KyakuModel
        If _kyaku Is Nothing Then
            Return Nothing
        End If

        Dim kyaku As New KyakuModel

        kyaku.Cd = _kyaku.Cd
        kyaku.Name = Nm.Text
        kyaku.Tel = Tel.Text
        kyaku.ZipCd = ZipCd.Text
        kyaku.Addr1 = Addr1.Text
        kyaku.Addr2 = Addr2.Text
        kyaku.Addr3 = Addr3.Text
        ' Empty or non-numeric text fails the parse and leaves IrkmfCd at 0.
        Long.TryParse(IrkmfCd.Text, kyaku.IrkmfCd)

        Return kyaku
    End Function

    Private Sub IrkmfCd_Validated(sender As Object, e As EventArgs) Handles IrkmfCd.Validated
        Dim inputCd As Long
        ' Non-numeric text is ignored and the display stays as it is.
        If Long.TryParse(IrkmfCd.Text, inputCd) Then
            If inputCd = _currentIrkmfCd Then
                Return
            End If

            Dim irkmf = New clsQFLA.IrkmfDao(gobjCommDB)
            Dim irkmfData = irkmf.Find(inputCd)

            If irkmfData IsNot Nothing Then
                ' Any name or address the user typed is overwritten by the looked-up record.
                Me.ShowKyakuData(IrkmfDataToKyakuModel(irkmfData.Value, inputCd))
            Else
                ' For an unknown code, every field except Cd, the code and this placeholder name
                ' comes out empty.
                Me.ShowKyakuData(New KyakuModel() With {.Cd = _kyaku.Cd, .IrkmfCd = inputCd, .Name = "未登録"})
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cd comes from the stored record and IrkmfCd from the typed code.
    ''' </summary>
    Private Function IrkmfDataToKyakuModel(data As clsIRKMF.mclsIRKMF.DataM, code As Long) As KyakuModel
        Return New KyakuModel() With {
            .Cd = Me._kyaku.Cd,
            .Name = data.mstrNM,
            .Tel = data.mstrTEL,
            .ZipCd = data.mstrZIPCD,
            .Addr1 = data.mstrADDR1,
            .Addr2 = data.mstrADDR2,
            .Addr3 = data.mstrADDR3,
            .IrkmfCd = code
            }
    End Function

    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        AddHandler IrkmfCd.TextChanged, AddressOf Me.Input_TextChanged
        ' Fills made by ShowKyakuData also pass through these handlers, so they raise DataChanged
        ' too.
        AddHandler Nm.TextChanged, AddressOf Me.Input_TextChanged
        AddHandler Tel.TextChanged, AddressOf Me.Input_TextChanged
        AddHandler ZipCd.TextChanged, AddressOf Me.Input_TextChanged
        AddHandler Addr1.TextChanged, AddressOf Me.Input_TextChanged
        AddHandler Addr2.TextChanged, AddressOf Me.Input_TextChanged
        AddHandler Addr3.TextChanged, AddressOf Me.Input_TextChanged

    End Sub

    ''' <summary>
    ''' データが変わったことを通知する
    ''' </summary>
    Public Event DataChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' 入力フィールドが変わったことをハンドリング
    ''' </summary>
    Private Sub Input_TextChanged(sender As Object, e As EventArgs)
        ' The sender is this control, not the text box that changed.
        RaiseEvent DataChanged(Me, e)
    End Sub
End Class
