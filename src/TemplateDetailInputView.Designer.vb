<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TemplateDetailInputView
    Inherits GrapeCity.Win.MultiRow.Template

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell15 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell16 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell17 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell18 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell19 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell20 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.ColumnHeaderCell21 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell22 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell23 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.Tyokuso = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.Hacyu = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.TaxKubn = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.TyokusoSitei = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.Bumon = New clsQFLA.IntegerTextBoxCell()
        Me.ZKosu = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.Irisuu = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.Kosu = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.Kakeritu = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.Teika = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.Urkin = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.Dkin = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.Urkei = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.Kubn = New clsQFLA.IntegerTextBoxCell()
        Me.Hinban = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.Color = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.SSize = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.SyohnNm = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.NokiDate = New clsQFLA.DateTextBoxCell()
        Me.Tani = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.Jan = New clsQFLA.LongTextBoxCell()
        Me.StdUkin = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.Box = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        Me.Open1 = New GrapeCity.Win.MultiRow.LabelCell()
        '
        'Row
        '
        Me.Row.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Me.Row.Cells.Add(Me.Open1)
        Me.Row.Cells.Add(Me.Kubn)
        Me.Row.Cells.Add(Me.Bumon)
        Me.Row.Cells.Add(Me.Hinban)
        Me.Row.Cells.Add(Me.Color)
        Me.Row.Cells.Add(Me.SSize)
        Me.Row.Cells.Add(Me.ZKosu)
        Me.Row.Cells.Add(Me.SyohnNm)
        Me.Row.Cells.Add(Me.Irisuu)
        Me.Row.Cells.Add(Me.Kosu)
        Me.Row.Cells.Add(Me.Kakeritu)
        Me.Row.Cells.Add(Me.Teika)
        Me.Row.Cells.Add(Me.Urkin)
        Me.Row.Cells.Add(Me.Dkin)
        Me.Row.Cells.Add(Me.Urkei)
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.Tyokuso)
        Me.Row.Cells.Add(Me.Hacyu)
        Me.Row.Cells.Add(Me.TaxKubn)
        Me.Row.Cells.Add(Me.TyokusoSitei)
        Me.Row.Cells.Add(Me.NokiDate)
        Me.Row.Cells.Add(Me.Tani)
        Me.Row.Cells.Add(Me.Jan)
        Me.Row.Cells.Add(Me.StdUkin)
        Me.Row.Cells.Add(Me.Box)
        CellStyle1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Row.DefaultCellStyle = CellStyle1
        Me.Row.Height = 46
        Me.Row.Width = 1140
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell10)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell12)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell14)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell15)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell16)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell17)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell18)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell19)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell20)
        Me.ColumnHeaderSection1.Cells.Add(Me.CornerHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell21)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell22)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell23)
        Me.ColumnHeaderSection1.Height = 42
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 1140
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(40, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(30, 21)
        Me.ColumnHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.Value = "区"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(40, 21)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(80, 21)
        Me.ColumnHeaderCell2.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.Value = "部門"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(70, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(120, 21)
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.Value = "商品コード"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(120, 21)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(160, 21)
        Me.ColumnHeaderCell4.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.Value = "品番"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(280, 21)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(65, 21)
        Me.ColumnHeaderCell5.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.Value = "カラー"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(410, 21)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(80, 21)
        Me.ColumnHeaderCell6.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.Value = "在庫数"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(190, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(330, 21)
        Me.ColumnHeaderCell7.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "商　品　名"
        '
        'ColumnHeaderCell8
        '
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(490, 21)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(80, 21)
        Me.ColumnHeaderCell8.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.Value = "入数"
        '
        'ColumnHeaderCell9
        '
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(520, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(80, 21)
        Me.ColumnHeaderCell9.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell9.TabIndex = 8
        Me.ColumnHeaderCell9.Value = "数量"
        '
        'ColumnHeaderCell10
        '
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(600, 0)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(50, 21)
        Me.ColumnHeaderCell10.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell10.TabIndex = 9
        Me.ColumnHeaderCell10.Value = "掛率"
        '
        'ColumnHeaderCell11
        '
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(730, 21)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(90, 21)
        Me.ColumnHeaderCell11.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell11.TabIndex = 10
        Me.ColumnHeaderCell11.Value = "単位"
        '
        'ColumnHeaderCell12
        '
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(650, 21)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(80, 21)
        Me.ColumnHeaderCell12.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell12.TabIndex = 11
        Me.ColumnHeaderCell12.Value = "定　価"
        '
        'ColumnHeaderCell13
        '
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(650, 0)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(80, 21)
        Me.ColumnHeaderCell13.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell13.TabIndex = 12
        Me.ColumnHeaderCell13.Value = "受注売価"
        '
        'ColumnHeaderCell14
        '
        Me.ColumnHeaderCell14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(910, 21)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(100, 21)
        Me.ColumnHeaderCell14.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell14.TabIndex = 13
        Me.ColumnHeaderCell14.Value = "原価"
        '
        'ColumnHeaderCell15
        '
        Me.ColumnHeaderCell15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(1010, 21)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(130, 21)
        Me.ColumnHeaderCell15.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell15.TabIndex = 14
        Me.ColumnHeaderCell15.Value = "受注金額"
        '
        'ColumnHeaderCell16
        '
        Me.ColumnHeaderCell16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell16.Location = New System.Drawing.Point(730, 0)
        Me.ColumnHeaderCell16.Name = "ColumnHeaderCell16"
        Me.ColumnHeaderCell16.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell16.Size = New System.Drawing.Size(90, 21)
        Me.ColumnHeaderCell16.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell16.TabIndex = 15
        Me.ColumnHeaderCell16.Value = "直送"
        '
        'ColumnHeaderCell17
        '
        Me.ColumnHeaderCell17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell17.Location = New System.Drawing.Point(910, 0)
        Me.ColumnHeaderCell17.Name = "ColumnHeaderCell17"
        Me.ColumnHeaderCell17.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell17.Size = New System.Drawing.Size(100, 21)
        Me.ColumnHeaderCell17.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell17.TabIndex = 16
        Me.ColumnHeaderCell17.Value = "納期"
        '
        'ColumnHeaderCell18
        '
        Me.ColumnHeaderCell18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell18.Location = New System.Drawing.Point(820, 0)
        Me.ColumnHeaderCell18.Name = "ColumnHeaderCell18"
        Me.ColumnHeaderCell18.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell18.Size = New System.Drawing.Size(90, 21)
        Me.ColumnHeaderCell18.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell18.TabIndex = 17
        Me.ColumnHeaderCell18.Value = "発注"
        '
        'ColumnHeaderCell19
        '
        Me.ColumnHeaderCell19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell19.Location = New System.Drawing.Point(1010, 0)
        Me.ColumnHeaderCell19.Name = "ColumnHeaderCell19"
        Me.ColumnHeaderCell19.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell19.Size = New System.Drawing.Size(80, 21)
        Me.ColumnHeaderCell19.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell19.TabIndex = 18
        Me.ColumnHeaderCell19.Value = "直送指定"
        '
        'ColumnHeaderCell20
        '
        Me.ColumnHeaderCell20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell20.Location = New System.Drawing.Point(1090, 0)
        Me.ColumnHeaderCell20.Name = "ColumnHeaderCell20"
        Me.ColumnHeaderCell20.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell20.Size = New System.Drawing.Size(50, 21)
        Me.ColumnHeaderCell20.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell20.TabIndex = 19
        Me.ColumnHeaderCell20.Value = "税"
        '
        'CornerHeaderCell1
        '
        Me.CornerHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(40, 42)
        Me.CornerHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.CornerHeaderCell1.TabIndex = 20
        '
        'ColumnHeaderCell21
        '
        Me.ColumnHeaderCell21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell21.Location = New System.Drawing.Point(570, 21)
        Me.ColumnHeaderCell21.Name = "ColumnHeaderCell21"
        Me.ColumnHeaderCell21.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell21.Size = New System.Drawing.Size(80, 21)
        Me.ColumnHeaderCell21.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell21.TabIndex = 21
        Me.ColumnHeaderCell21.Value = "箱数"
        '
        'ColumnHeaderCell22
        '
        Me.ColumnHeaderCell22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell22.Location = New System.Drawing.Point(820, 21)
        Me.ColumnHeaderCell22.Name = "ColumnHeaderCell22"
        Me.ColumnHeaderCell22.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell22.Size = New System.Drawing.Size(90, 21)
        Me.ColumnHeaderCell22.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell22.TabIndex = 22
        Me.ColumnHeaderCell22.Value = "標準売価"
        '
        'ColumnHeaderCell23
        '
        Me.ColumnHeaderCell23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell23.Location = New System.Drawing.Point(345, 21)
        Me.ColumnHeaderCell23.Name = "ColumnHeaderCell23"
        Me.ColumnHeaderCell23.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell23.Size = New System.Drawing.Size(65, 21)
        Me.ColumnHeaderCell23.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell23.TabIndex = 23
        Me.ColumnHeaderCell23.Value = "サイズ"
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.RowHeaderCell1.ShowIndicator = False
        Me.RowHeaderCell1.Size = New System.Drawing.Size(40, 46)
        Me.RowHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1Copy")
        Me.RowHeaderCell1.TabIndex = 20
        Me.RowHeaderCell1.ValueFormat = "%1%"
        '
        'Tyokuso
        '
        Me.Tyokuso.DataField = "Tyokuso"
        Me.Tyokuso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tyokuso.Location = New System.Drawing.Point(730, 0)
        Me.Tyokuso.Name = "Tyokuso"
        Me.Tyokuso.Size = New System.Drawing.Size(90, 23)
        Me.Tyokuso.TabIndex = 13
        '
        'Hacyu
        '
        Me.Hacyu.DataField = "Hacyu"
        Me.Hacyu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Hacyu.Location = New System.Drawing.Point(820, 0)
        Me.Hacyu.Name = "Hacyu"
        Me.Hacyu.Size = New System.Drawing.Size(90, 23)
        Me.Hacyu.TabIndex = 15
        '
        'TaxKubn
        '
        Me.TaxKubn.DataField = "TaxKubn"
        Me.TaxKubn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TaxKubn.Location = New System.Drawing.Point(1090, 0)
        Me.TaxKubn.Name = "TaxKubn"
        Me.TaxKubn.Size = New System.Drawing.Size(50, 23)
        Me.TaxKubn.TabIndex = 18
        '
        'TyokusoSitei
        '
        Me.TyokusoSitei.DataField = "TyokusoSitei"
        Me.TyokusoSitei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TyokusoSitei.Location = New System.Drawing.Point(1010, 0)
        Me.TyokusoSitei.Name = "TyokusoSitei"
        Me.TyokusoSitei.Size = New System.Drawing.Size(80, 23)
        Me.TyokusoSitei.TabIndex = 17
        '
        'Bumon
        '
        Me.Bumon.DataField = "Bumon"
        Me.Bumon.HighlightText = True
        Me.Bumon.Location = New System.Drawing.Point(40, 23)
        Me.Bumon.MaxLength = 8
        Me.Bumon.Name = "Bumon"
        Me.Bumon.Size = New System.Drawing.Size(80, 23)
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Bumon.Style = CellStyle2
        Me.Bumon.TabIndex = 1
        Me.Bumon.TabStop = False
        '
        'ZKosu
        '
        Me.ZKosu.DataField = "ZKosu"
        Me.ZKosu.HighlightText = True
        Me.ZKosu.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ZKosu.InterceptArrowKeys = False
        Me.ZKosu.Location = New System.Drawing.Point(410, 23)
        Me.ZKosu.Name = "ZKosu"
        Me.ZKosu.Selectable = False
        Me.ZKosu.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.ZKosu.ShowSpinButtonInEditState = False
        Me.ZKosu.Size = New System.Drawing.Size(80, 23)
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.ZKosu.Style = CellStyle3
        Me.ZKosu.TabIndex = 6
        Me.ZKosu.TabStop = False
        Me.ZKosu.ThousandsSeparator = True
        '
        'Irisuu
        '
        Me.Irisuu.DataField = "Irisuu"
        Me.Irisuu.HighlightText = True
        Me.Irisuu.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Irisuu.InterceptArrowKeys = False
        Me.Irisuu.Location = New System.Drawing.Point(490, 23)
        Me.Irisuu.Name = "Irisuu"
        Me.Irisuu.Selectable = False
        Me.Irisuu.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.Irisuu.ShowSpinButtonInEditState = False
        Me.Irisuu.Size = New System.Drawing.Size(80, 23)
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Irisuu.Style = CellStyle4
        Me.Irisuu.TabIndex = 8
        Me.Irisuu.TabStop = False
        Me.Irisuu.ThousandsSeparator = True
        '
        'Kosu
        '
        Me.Kosu.DataField = "Kosu"
        Me.Kosu.HighlightText = True
        Me.Kosu.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Kosu.InterceptArrowKeys = False
        Me.Kosu.Location = New System.Drawing.Point(520, 0)
        Me.Kosu.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.Kosu.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.Kosu.Name = "Kosu"
        Me.Kosu.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.Kosu.ShowSpinButtonInEditState = False
        Me.Kosu.Size = New System.Drawing.Size(80, 23)
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Kosu.Style = CellStyle5
        Me.Kosu.TabIndex = 7
        Me.Kosu.ThousandsSeparator = True
        '
        'Kakeritu
        '
        Me.Kakeritu.DataField = "Kakeritu"
        Me.Kakeritu.DecimalPlaces = 2
        Me.Kakeritu.HighlightText = True
        Me.Kakeritu.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Kakeritu.InterceptArrowKeys = False
        Me.Kakeritu.Location = New System.Drawing.Point(600, 0)
        Me.Kakeritu.Maximum = New Decimal(New Integer() {99999, 0, 0, 131072})
        Me.Kakeritu.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147352576})
        Me.Kakeritu.Name = "Kakeritu"
        Me.Kakeritu.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.Kakeritu.ShowSpinButtonInEditState = False
        Me.Kakeritu.Size = New System.Drawing.Size(50, 23)
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Kakeritu.Style = CellStyle6
        Me.Kakeritu.TabIndex = 11
        '
        'Teika
        '
        Me.Teika.DataField = "Teika"
        Me.Teika.HighlightText = True
        Me.Teika.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Teika.InterceptArrowKeys = False
        Me.Teika.Location = New System.Drawing.Point(650, 23)
        Me.Teika.Name = "Teika"
        Me.Teika.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.Teika.ShowSpinButtonInEditState = False
        Me.Teika.Size = New System.Drawing.Size(80, 23)
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Teika.Style = CellStyle7
        Me.Teika.TabIndex = 10
        Me.Teika.ThousandsSeparator = True
        '
        'Urkin
        '
        Me.Urkin.DataField = "Urkin"
        Me.Urkin.DecimalPlaces = 2
        Me.Urkin.HighlightText = True
        Me.Urkin.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Urkin.InterceptArrowKeys = False
        Me.Urkin.Location = New System.Drawing.Point(650, 0)
        Me.Urkin.Maximum = New Decimal(New Integer() {1215752191, 23, 0, 131072})
        Me.Urkin.Minimum = New Decimal(New Integer() {1215752191, 23, 0, -2147352576})
        Me.Urkin.Name = "Urkin"
        Me.Urkin.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.Urkin.ShowSpinButtonInEditState = False
        Me.Urkin.Size = New System.Drawing.Size(80, 23)
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Urkin.Style = CellStyle8
        Me.Urkin.TabIndex = 12
        Me.Urkin.ThousandsSeparator = True
        '
        'Dkin
        '
        Me.Dkin.DataField = "Dkin"
        Me.Dkin.HighlightText = True
        Me.Dkin.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Dkin.InterceptArrowKeys = False
        Me.Dkin.Location = New System.Drawing.Point(910, 23)
        Me.Dkin.Name = "Dkin"
        Me.Dkin.Selectable = False
        Me.Dkin.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.Dkin.ShowSpinButtonInEditState = False
        Me.Dkin.Size = New System.Drawing.Size(100, 23)
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Dkin.Style = CellStyle9
        Me.Dkin.TabIndex = 31
        Me.Dkin.TabStop = False
        Me.Dkin.ThousandsSeparator = True
        '
        'Urkei
        '
        Me.Urkei.DataField = "Urkei"
        Me.Urkei.HighlightText = True
        Me.Urkei.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Urkei.InterceptArrowKeys = False
        Me.Urkei.Location = New System.Drawing.Point(1010, 23)
        Me.Urkei.Name = "Urkei"
        Me.Urkei.Selectable = False
        Me.Urkei.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.Urkei.ShowSpinButtonInEditState = False
        Me.Urkei.Size = New System.Drawing.Size(130, 23)
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Urkei.Style = CellStyle10
        Me.Urkei.TabIndex = 32
        Me.Urkei.TabStop = False
        Me.Urkei.ThousandsSeparator = True
        '
        'Kubn
        '
        Me.Kubn.DataField = "Kubn"
        Me.Kubn.HighlightText = True
        Me.Kubn.Location = New System.Drawing.Point(40, 0)
        Me.Kubn.MaxLength = 1
        Me.Kubn.Name = "Kubn"
        Me.Kubn.Size = New System.Drawing.Size(30, 23)
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Kubn.Style = CellStyle11
        Me.Kubn.TabIndex = 0
        '
        'Hinban
        '
        Me.Hinban.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Hinban.DataField = "Hinban"
        Me.Hinban.HighlightText = True
        Me.Hinban.Location = New System.Drawing.Point(120, 23)
        Me.Hinban.Name = "Hinban"
        Me.Hinban.Size = New System.Drawing.Size(160, 23)
        Me.Hinban.TabIndex = 3
        Me.Hinban.TabStop = False
        '
        'Color
        '
        Me.Color.DataField = "Color"
        Me.Color.HighlightText = True
        Me.Color.Location = New System.Drawing.Point(280, 23)
        Me.Color.MaxLength = 10
        Me.Color.Name = "Color"
        Me.Color.Selectable = False
        Me.Color.Size = New System.Drawing.Size(65, 23)
        CellStyle12.ImeMode = System.Windows.Forms.ImeMode.On
        Me.Color.Style = CellStyle12
        Me.Color.TabIndex = 5
        Me.Color.TabStop = False
        '
        'SSize
        '
        Me.SSize.DataField = "SSize"
        Me.SSize.HighlightText = True
        Me.SSize.Location = New System.Drawing.Point(345, 23)
        Me.SSize.MaxLength = 10
        Me.SSize.Name = "SSize"
        Me.SSize.Selectable = False
        Me.SSize.Size = New System.Drawing.Size(65, 23)
        Me.SSize.TabIndex = 35
        Me.SSize.TabStop = False
        '
        'SyohnNm
        '
        Me.SyohnNm.DataField = "SyohnNm"
        Me.SyohnNm.HighlightText = True
        Me.SyohnNm.Location = New System.Drawing.Point(190, 0)
        Me.SyohnNm.MaxLength = 60
        Me.SyohnNm.Name = "SyohnNm"
        Me.SyohnNm.Size = New System.Drawing.Size(330, 23)
        CellStyle13.ImeMode = System.Windows.Forms.ImeMode.On
        Me.SyohnNm.Style = CellStyle13
        Me.SyohnNm.TabIndex = 4
        Me.SyohnNm.TabStop = False
        '
        'NokiDate
        '
        Me.NokiDate.DataField = "NokiDate"
        Me.NokiDate.HighlightText = True
        Me.NokiDate.Location = New System.Drawing.Point(910, 0)
        Me.NokiDate.MaxLength = 8
        Me.NokiDate.Name = "NokiDate"
        Me.NokiDate.Size = New System.Drawing.Size(100, 23)
        CellStyle14.Format = "0000/00/00"
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.NokiDate.Style = CellStyle14
        Me.NokiDate.TabIndex = 16
        '
        'Tani
        '
        Me.Tani.DataField = "TaniName"
        Me.Tani.HighlightText = True
        Me.Tani.Location = New System.Drawing.Point(730, 23)
        Me.Tani.MaxLength = 10
        Me.Tani.Name = "Tani"
        Me.Tani.Selectable = False
        Me.Tani.Size = New System.Drawing.Size(90, 23)
        CellStyle15.ImeMode = System.Windows.Forms.ImeMode.On
        Me.Tani.Style = CellStyle15
        Me.Tani.TabIndex = 14
        Me.Tani.TabStop = False
        '
        'Jan
        '
        Me.Jan.DataField = "Jan"
        Me.Jan.HighlightText = True
        Me.Jan.Location = New System.Drawing.Point(70, 0)
        Me.Jan.MaxLength = 13
        Me.Jan.Name = "Jan"
        Me.Jan.Size = New System.Drawing.Size(120, 23)
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Jan.Style = CellStyle16
        Me.Jan.TabIndex = 2
        '
        'StdUkin
        '
        Me.StdUkin.DataField = "StdUkin"
        Me.StdUkin.HighlightText = True
        Me.StdUkin.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.StdUkin.InterceptArrowKeys = False
        Me.StdUkin.Location = New System.Drawing.Point(820, 23)
        Me.StdUkin.Name = "StdUkin"
        Me.StdUkin.Selectable = False
        Me.StdUkin.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.StdUkin.ShowSpinButtonInEditState = False
        Me.StdUkin.Size = New System.Drawing.Size(90, 23)
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.StdUkin.Style = CellStyle17
        Me.StdUkin.TabIndex = 30
        Me.StdUkin.TabStop = False
        Me.StdUkin.ThousandsSeparator = True
        '
        'Box
        '
        Me.Box.DataField = "Box"
        Me.Box.HighlightText = True
        Me.Box.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Box.InterceptArrowKeys = False
        Me.Box.Location = New System.Drawing.Point(570, 23)
        Me.Box.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.Box.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.Box.Name = "Box"
        Me.Box.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        Me.Box.ShowSpinButtonInEditState = False
        Me.Box.Size = New System.Drawing.Size(80, 23)
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Box.Style = CellStyle18
        Me.Box.TabIndex = 9
        Me.Box.TabStop = False
        Me.Box.ThousandsSeparator = True
        '
        'Open1
        '
        Me.Open1.Location = New System.Drawing.Point(650, 23)
        Me.Open1.Name = "Open1"
        Me.Open1.Selectable = False
        Me.Open1.Size = New System.Drawing.Size(80, 23)
        Me.Open1.TabIndex = 34
        Me.Open1.Value = "オープン"
        '
        'TemplateDetailInputView
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        CellStyle19.BackColor = System.Drawing.SystemColors.Control
        CellStyle19.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(Nothing, GrapeCity.Win.MultiRow.GradientStyle.None, GrapeCity.Win.MultiRow.GradientDirection.None)
        CellStyle19.Border = Border1
        CellStyle19.DisabledBackColor = System.Drawing.SystemColors.Control
        CellStyle19.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle19.DisabledGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(Nothing, GrapeCity.Win.MultiRow.GradientStyle.None, GrapeCity.Win.MultiRow.GradientDirection.None)
        CellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle19.Format = ""
        CellStyle19.GradientDirection = GrapeCity.Win.MultiRow.GradientDirection.None
        CellStyle19.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
        CellStyle19.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle19.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle19.InputScope = GrapeCity.Win.MultiRow.InputScopeNameValue.[Default]
        CellStyle19.LineAdjustment = GrapeCity.Win.MultiRow.LineAdjustment.None
        CellStyle19.Margin = New System.Windows.Forms.Padding(0)
        CellStyle19.MouseOverGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(Nothing, GrapeCity.Win.MultiRow.GradientStyle.None, GrapeCity.Win.MultiRow.GradientDirection.None)
        CellStyle19.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle19.Padding = New System.Windows.Forms.Padding(0)
        CellStyle19.PatternColor = System.Drawing.SystemColors.WindowText
        CellStyle19.PatternStyle = GrapeCity.Win.MultiRow.MultiRowHatchStyle.None
        CellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        CellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        CellStyle19.SelectionGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(Nothing, GrapeCity.Win.MultiRow.GradientStyle.None, GrapeCity.Win.MultiRow.GradientDirection.None)
        CellStyle19.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.None
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle19.TextAngle = 0!
        CellStyle19.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle19.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.Overlay
        CellStyle19.TextIndent = 0
        CellStyle19.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        CellStyle19.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        CellStyle19.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeadersDefaultHeaderCellStyle = CellStyle19
        Me.Height = 88
        CellStyle20.BackColor = System.Drawing.Color.FromArgb(0, 100, 0)
        Border2.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(0, 34, 0))
        CellStyle20.Border = Border2
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ForeColor = System.Drawing.Color.White
        CellStyle21.BackColor = System.Drawing.SystemColors.Window
        Border3.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle21.Border = Border3
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle22.BackColor = System.Drawing.Color.FromArgb(0, 100, 0)
        Border4.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.FromArgb(0, 34, 0))
        CellStyle22.Border = Border4
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ForeColor = System.Drawing.Color.White
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle20), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle21), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1Copy", CellStyle22)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 1140

    End Sub

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell15 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell16 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell17 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell18 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell19 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell20 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Private RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents Hinban As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents Color As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents SSize As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents ZKosu As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents SyohnNm As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents Irisuu As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents Kosu As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents Kakeritu As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents Teika As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents Urkin As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents Dkin As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents Urkei As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents Tyokuso As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents Hacyu As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents TaxKubn As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents TyokusoSitei As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents NokiDate As clsQFLA.DateTextBoxCell
    Private WithEvents ColumnHeaderCell21 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents Tani As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents Kubn As clsQFLA.IntegerTextBoxCell
    Friend WithEvents Jan As clsQFLA.LongTextBoxCell
    Friend WithEvents Bumon As clsQFLA.IntegerTextBoxCell
    Friend WithEvents StdUkin As GrapeCity.Win.MultiRow.NumericUpDownCell
    Private WithEvents ColumnHeaderCell22 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell23 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents Box As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents Open1 As GrapeCity.Win.MultiRow.LabelCell
End Class
