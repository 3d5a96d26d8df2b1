<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mrowBusinessHistory
    Inherits GrapeCity.Win.MultiRow.Template

    'コンポーネント デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private txtDate1 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDate2 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDate3 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDate4 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDate5 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDate6 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDate7 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtHistory1 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtHistory2 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtHistory3 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtHistory4 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtHistory5 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtHistory6 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtHistory7 As GrapeCity.Win.MultiRow.TextBoxCell

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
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
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.txtDate1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDate2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDate3 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDate4 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDate5 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDate6 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDate7 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtHistory1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtHistory2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtHistory3 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtHistory4 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtHistory5 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtHistory6 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtHistory7 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.ID = New GrapeCity.Win.MultiRow.TextBoxCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDate1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDate2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDate3)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDate4)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDate5)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDate6)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDate7)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtHistory1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtHistory2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtHistory3)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtHistory4)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtHistory5)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtHistory6)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtHistory7)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ID)
        Me.Row.Height = 92
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Width = 910
        '
        'ColumnHeaderSection1
        '
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Width = 910
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(130, 21)
        CellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border1.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border1.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border1.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle1.Border = Border1
        CellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell1.Style = CellStyle1
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.Value = "最初の免許"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(130, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(780, 21)
        CellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle2.Border = Border2
        CellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell2.Style = CellStyle2
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.Value = "組　　　織　　　変　　　更"
        '
        'txtDate1
        '
        Me.txtDate1.DataField = "Date1"
        Me.txtDate1.Location = New System.Drawing.Point(0, 0)
        Me.txtDate1.Name = "txtDate1"
        Me.txtDate1.Size = New System.Drawing.Size(130, 21)
        CellStyle3.Format = "ggyy""年""MM""月""dd""日"""
        Me.txtDate1.Style = CellStyle3
        Me.txtDate1.TabIndex = 1
        '
        'txtDate2
        '
        Me.txtDate2.DataField = "Date2"
        Me.txtDate2.Location = New System.Drawing.Point(130, 0)
        Me.txtDate2.Name = "txtDate2"
        Me.txtDate2.Size = New System.Drawing.Size(130, 21)
        CellStyle4.Format = "ggyy""年""MM""月""dd""日"""
        Me.txtDate2.Style = CellStyle4
        Me.txtDate2.TabIndex = 3
        '
        'txtDate3
        '
        Me.txtDate3.DataField = "Date3"
        Me.txtDate3.Location = New System.Drawing.Point(260, 0)
        Me.txtDate3.Name = "txtDate3"
        Me.txtDate3.Size = New System.Drawing.Size(130, 21)
        CellStyle5.Format = "ggyy""年""MM""月""dd""日"""
        Me.txtDate3.Style = CellStyle5
        Me.txtDate3.TabIndex = 5
        '
        'txtDate4
        '
        Me.txtDate4.DataField = "Date4"
        Me.txtDate4.Location = New System.Drawing.Point(390, 0)
        Me.txtDate4.Name = "txtDate4"
        Me.txtDate4.Size = New System.Drawing.Size(130, 21)
        CellStyle6.Format = "ggyy""年""MM""月""dd""日"""
        Me.txtDate4.Style = CellStyle6
        Me.txtDate4.TabIndex = 7
        '
        'txtDate5
        '
        Me.txtDate5.DataField = "Date5"
        Me.txtDate5.Location = New System.Drawing.Point(520, 0)
        Me.txtDate5.Name = "txtDate5"
        Me.txtDate5.Size = New System.Drawing.Size(130, 21)
        CellStyle7.Format = "ggyy""年""MM""月""dd""日"""
        Me.txtDate5.Style = CellStyle7
        Me.txtDate5.TabIndex = 9
        '
        'txtDate6
        '
        Me.txtDate6.DataField = "Date6"
        Me.txtDate6.Location = New System.Drawing.Point(650, 0)
        Me.txtDate6.Name = "txtDate6"
        Me.txtDate6.Size = New System.Drawing.Size(130, 21)
        CellStyle8.Format = "ggyy""年""MM""月""dd""日"""
        Me.txtDate6.Style = CellStyle8
        Me.txtDate6.TabIndex = 11
        '
        'txtDate7
        '
        Me.txtDate7.DataField = "Date7"
        Me.txtDate7.Location = New System.Drawing.Point(780, 0)
        Me.txtDate7.Name = "txtDate7"
        Me.txtDate7.Size = New System.Drawing.Size(130, 21)
        CellStyle9.Format = "ggyy""年""MM""月""dd""日"""
        Me.txtDate7.Style = CellStyle9
        Me.txtDate7.TabIndex = 13
        '
        'txtHistory1
        '
        Me.txtHistory1.DataField = "History1"
        Me.txtHistory1.Location = New System.Drawing.Point(0, 21)
        Me.txtHistory1.MaxLength = 80
        Me.txtHistory1.Name = "txtHistory1"
        Me.txtHistory1.Size = New System.Drawing.Size(130, 71)
        CellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle10.Format = ""
        CellStyle10.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle10.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.txtHistory1.Style = CellStyle10
        Me.txtHistory1.TabIndex = 2
        '
        'txtHistory2
        '
        Me.txtHistory2.DataField = "History2"
        Me.txtHistory2.Location = New System.Drawing.Point(130, 21)
        Me.txtHistory2.MaxLength = 80
        Me.txtHistory2.Name = "txtHistory2"
        Me.txtHistory2.Size = New System.Drawing.Size(130, 71)
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.Format = ""
        CellStyle11.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle11.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.txtHistory2.Style = CellStyle11
        Me.txtHistory2.TabIndex = 4
        '
        'txtHistory3
        '
        Me.txtHistory3.DataField = "History3"
        Me.txtHistory3.Location = New System.Drawing.Point(260, 21)
        Me.txtHistory3.MaxLength = 80
        Me.txtHistory3.Name = "txtHistory3"
        Me.txtHistory3.Size = New System.Drawing.Size(130, 71)
        CellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle12.Format = ""
        CellStyle12.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle12.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.txtHistory3.Style = CellStyle12
        Me.txtHistory3.TabIndex = 6
        '
        'txtHistory4
        '
        Me.txtHistory4.DataField = "History4"
        Me.txtHistory4.Location = New System.Drawing.Point(390, 21)
        Me.txtHistory4.MaxLength = 80
        Me.txtHistory4.Name = "txtHistory4"
        Me.txtHistory4.Size = New System.Drawing.Size(130, 71)
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.Format = ""
        CellStyle13.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle13.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.txtHistory4.Style = CellStyle13
        Me.txtHistory4.TabIndex = 8
        '
        'txtHistory5
        '
        Me.txtHistory5.DataField = "History5"
        Me.txtHistory5.Location = New System.Drawing.Point(520, 21)
        Me.txtHistory5.MaxLength = 80
        Me.txtHistory5.Name = "txtHistory5"
        Me.txtHistory5.Size = New System.Drawing.Size(130, 71)
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.Format = ""
        CellStyle14.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle14.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.txtHistory5.Style = CellStyle14
        Me.txtHistory5.TabIndex = 10
        '
        'txtHistory6
        '
        Me.txtHistory6.DataField = "History6"
        Me.txtHistory6.Location = New System.Drawing.Point(650, 21)
        Me.txtHistory6.MaxLength = 80
        Me.txtHistory6.Name = "txtHistory6"
        Me.txtHistory6.Size = New System.Drawing.Size(130, 71)
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.Format = ""
        CellStyle15.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle15.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.txtHistory6.Style = CellStyle15
        Me.txtHistory6.TabIndex = 12
        '
        'txtHistory7
        '
        Me.txtHistory7.DataField = "History7"
        Me.txtHistory7.Location = New System.Drawing.Point(780, 21)
        Me.txtHistory7.MaxLength = 80
        Me.txtHistory7.Name = "txtHistory7"
        Me.txtHistory7.Size = New System.Drawing.Size(130, 71)
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.Format = ""
        CellStyle16.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle16.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.txtHistory7.Style = CellStyle16
        Me.txtHistory7.TabIndex = 14
        '
        'ID
        '
        Me.ID.DataField = "ID"
        Me.ID.Location = New System.Drawing.Point(0, 0)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(25, 21)
        Me.ID.TabIndex = 14
        Me.ID.Visible = False
        '
        'mrowBusinessHistory
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 113
        Me.Width = 910
    End Sub
    Private WithEvents ID As GrapeCity.Win.MultiRow.TextBoxCell

End Class
