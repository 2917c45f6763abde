<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TemplateHistoryView
    Inherits GrapeCity.Win.MultiRow.Template

    'テンプレートがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '場所はコンポーネントデザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャはコンポーネントデザイナーで必要です。
    'コンポーネントデザイナーを使用して変更できます。  
    'コードエディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Template_Default1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim TemplateDefault_Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim RowsDefaultCellStyle11_Border As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim HeaderCellStyle1_Border As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim HeaderCellStyle1Copy_Border As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell17 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell
        Me.Kosu = New GrapeCity.Win.MultiRow.NumericUpDownCell
        Me.Urkin = New GrapeCity.Win.MultiRow.NumericUpDownCell
        Me.SyohnNm = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.SDate = New clsQFLA.DateTextBoxCell
        Me.Jan = New clsQFLA.LongTextBoxCell
        Me.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Row.Cells.Add(Me.SyohnNm)
        Me.Row.Cells.Add(Me.Kosu)
        Me.Row.Cells.Add(Me.Urkin)
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.SDate)
        Me.Row.Cells.Add(Me.Jan)
        Me.Row.Height = 23
        Me.Row.Width = 756
        Me.ColumnHeaderSection1.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell17)
        Me.ColumnHeaderSection1.Cells.Add(Me.CornerHeaderCell1)
        Me.ColumnHeaderSection1.Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 756
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(140, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(120, 21)
        Me.ColumnHeaderCell3.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.Value = "商品コード"
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(260, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(330, 21)
        Me.ColumnHeaderCell7.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "商　品　名"
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(676, 0)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(80, 21)
        Me.ColumnHeaderCell9.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell9.TabIndex = 8
        Me.ColumnHeaderCell9.Value = "数量"
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(590, 0)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(86, 21)
        Me.ColumnHeaderCell13.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell13.TabIndex = 12
        Me.ColumnHeaderCell13.Value = "受注売価"
        Me.ColumnHeaderCell17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell17.Location = New System.Drawing.Point(40, 0)
        Me.ColumnHeaderCell17.Name = "ColumnHeaderCell17"
        Me.ColumnHeaderCell17.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell17.Size = New System.Drawing.Size(100, 21)
        Me.ColumnHeaderCell17.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.ColumnHeaderCell17.TabIndex = 16
        Me.ColumnHeaderCell17.Value = "受注日付"
        Me.CornerHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(40, 21)
        Me.CornerHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1")
        Me.CornerHeaderCell1.TabIndex = 20
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.RowHeaderCell1.ShowIndicator = False
        Me.RowHeaderCell1.Size = New System.Drawing.Size(40, 23)
        Me.RowHeaderCell1.Style = New GrapeCity.Win.MultiRow.NamedCellStyle("HeaderCellStyle1Copy")
        Me.RowHeaderCell1.TabIndex = 20
        Me.RowHeaderCell1.ValueFormat = "%1%"
        Me.Kosu.DataField = "Kosu"
        Me.Kosu.HighlightText = True
        Me.Kosu.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Kosu.InterceptArrowKeys = False
        Me.Kosu.Location = New System.Drawing.Point(676, 0)
        Me.Kosu.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.Kosu.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.Kosu.Name = "Kosu"
        Me.Kosu.ReadOnly = True
        Me.Kosu.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.Kosu.ShowSpinButtonInEditState = False
        Me.Kosu.Size = New System.Drawing.Size(80, 23)
        CellStyle30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Kosu.Style = CellStyle30
        Me.Kosu.TabIndex = 3
        Me.Kosu.ThousandsSeparator = True
        Me.Urkin.DataField = "Urkin"
        Me.Urkin.HighlightText = True
        Me.Urkin.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Urkin.InterceptArrowKeys = False
        Me.Urkin.Location = New System.Drawing.Point(590, 0)
        Me.Urkin.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.Urkin.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.Urkin.Name = "Urkin"
        Me.Urkin.ReadOnly = True
        Me.Urkin.ShowSpinButton = CType(1, GrapeCity.Win.MultiRow.CellButtonVisibility)
        Me.Urkin.ShowSpinButtonInEditState = False
        Me.Urkin.Size = New System.Drawing.Size(86, 23)
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Urkin.Style = CellStyle1
        Me.Urkin.TabIndex = 5
        Me.Urkin.ThousandsSeparator = True
        Me.SyohnNm.DataField = "SyohnNm"
        Me.SyohnNm.HighlightText = True
        Me.SyohnNm.Location = New System.Drawing.Point(260, 0)
        Me.SyohnNm.MaxLength = 60
        Me.SyohnNm.Name = "SyohnNm"
        Me.SyohnNm.ReadOnly = True
        Me.SyohnNm.Size = New System.Drawing.Size(330, 23)
        CellStyle2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.SyohnNm.Style = CellStyle2
        Me.SyohnNm.TabIndex = 2
        Me.SyohnNm.TabStop = False
        Me.SDate.DataField = "SDate"
        Me.SDate.HighlightText = True
        Me.SDate.Location = New System.Drawing.Point(40, 0)
        Me.SDate.MaxLength = 8
        Me.SDate.Name = "SDate"
        Me.SDate.ReadOnly = True
        Me.SDate.Size = New System.Drawing.Size(100, 23)
        CellStyle10.Format = "0000/00/00"
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.SDate.Style = CellStyle10
        Me.SDate.TabIndex = 8
        Me.Jan.DataField = "Jan"
        Me.Jan.HighlightText = True
        Me.Jan.Location = New System.Drawing.Point(140, 0)
        Me.Jan.MaxLength = 13
        Me.Jan.Name = "Jan"
        Me.Jan.ReadOnly = True
        Me.Jan.Size = New System.Drawing.Size(120, 23)
        CellStyle31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.Jan.Style = CellStyle31
        Me.Jan.TabIndex = 1
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Template_Default1.BackColor = System.Drawing.SystemColors.Control
        Template_Default1.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(Nothing, CType(1, GrapeCity.Win.MultiRow.GradientStyle), CType(3, GrapeCity.Win.MultiRow.GradientDirection))
        Template_Default1.Border = TemplateDefault_Border1
        Template_Default1.DisabledBackColor = System.Drawing.SystemColors.Control
        Template_Default1.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Template_Default1.DisabledGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(Nothing, CType(1, GrapeCity.Win.MultiRow.GradientStyle), CType(3, GrapeCity.Win.MultiRow.GradientDirection))
        Template_Default1.ForeColor = System.Drawing.SystemColors.WindowText
        Template_Default1.Format = ""
        Template_Default1.GradientDirection = CType(3, GrapeCity.Win.MultiRow.GradientDirection)
        Template_Default1.GradientStyle = CType(1, GrapeCity.Win.MultiRow.GradientStyle)
        Template_Default1.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Template_Default1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Template_Default1.ImeSentenceMode = CType(1, GrapeCity.Win.MultiRow.ImeSentenceMode)
        Template_Default1.InputScope = GrapeCity.Win.MultiRow.InputScopeNameValue.Default
        Template_Default1.LineAdjustment = CType(1, GrapeCity.Win.MultiRow.LineAdjustment)
        Template_Default1.Margin = New System.Windows.Forms.Padding(0)
        Template_Default1.MouseOverGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(Nothing, CType(1, GrapeCity.Win.MultiRow.GradientStyle), CType(3, GrapeCity.Win.MultiRow.GradientDirection))
        Template_Default1.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Template_Default1.Padding = New System.Windows.Forms.Padding(0)
        Template_Default1.PatternColor = System.Drawing.SystemColors.WindowText
        Template_Default1.PatternStyle = CType(-1, GrapeCity.Win.MultiRow.MultiRowHatchStyle)
        Template_Default1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Template_Default1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Template_Default1.SelectionGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(Nothing, CType(1, GrapeCity.Win.MultiRow.GradientStyle), CType(3, GrapeCity.Win.MultiRow.GradientDirection))
        Template_Default1.TextAdjustment = CType(1, GrapeCity.Win.MultiRow.TextAdjustment)
        Template_Default1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Template_Default1.TextAngle = 0.0!
        Template_Default1.TextEffect = CType(1, GrapeCity.Win.MultiRow.TextEffect)
        Template_Default1.TextImageRelation = CType(0, GrapeCity.Win.MultiRow.MultiRowTextImageRelation)
        Template_Default1.TextIndent = 0
        Template_Default1.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        Template_Default1.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        Template_Default1.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeadersDefaultHeaderCellStyle = Template_Default1
        Me.Height = 44
        CellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        RowsDefaultCellStyle11_Border.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(0, Byte), Integer)))
        CellStyle32.Border = RowsDefaultCellStyle11_Border
        CellStyle32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle32.ForeColor = System.Drawing.Color.White
        CellStyle33.BackColor = System.Drawing.SystemColors.Window
        HeaderCellStyle1_Border.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        CellStyle33.Border = HeaderCellStyle1_Border
        CellStyle33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle34.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        HeaderCellStyle1Copy_Border.Outline = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(0, Byte), Integer)))
        CellStyle34.Border = HeaderCellStyle1Copy_Border
        CellStyle34.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle34.ForeColor = System.Drawing.Color.White
        CellStyle34.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.NamedCellStyles.AddRange(New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry() {New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1", CellStyle32), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("RowsDefaultCellStyle1", CellStyle33), New GrapeCity.Win.MultiRow.NamedCellStyleDictionaryEntry("HeaderCellStyle1Copy", CellStyle34)})
        Me.RowsDefaultCellStyle = New GrapeCity.Win.MultiRow.NamedCellStyle("RowsDefaultCellStyle1")
        Me.Width = 756
    End Sub
    Friend WithEvents SyohnNm As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents Kosu As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents Urkin As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents Jan As clsQFLA.LongTextBoxCell
    Friend WithEvents SDate As clsQFLA.DateTextBoxCell
    Private RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Private ColumnHeaderCell17 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
End Class
