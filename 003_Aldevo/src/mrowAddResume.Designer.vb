<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mrowAddResume
    Inherits GrapeCity.Win.MultiRow.Template

    'Template overrides  이 메서드를 제거하지 마세요.
    ''' <summary>
    ''' 사용 중인 모든 리소스를 정리합니다.
    ''' </summary>
    ''' <param name="disposing">관리되는 리소스를 삭제해야 하면 True이고, 그렇지 않으면 False입니다.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Private PeriodTo As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtJobDescription As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents ID As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Private WithEvents PeriodFrom As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents cmbPeriodFromNengo As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents txtPeriodFromYear As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell1 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents txtPeriodFromMonth As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell2 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents txtPeriodFromDay As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell3 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents cmbPeriodToNengo As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents txtPeriodToYear As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell4 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents txtPeriodToMonth As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell5 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents txtPeriodToDay As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell6 As GrapeCity.Win.MultiRow.LabelCell

    'Template functions  이 메서드를 제거하지 마세요.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.PeriodTo = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtJobDescription = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.ID = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.PeriodFrom = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.cmbPeriodFromNengo = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.txtPeriodFromYear = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell1 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtPeriodFromMonth = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell2 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtPeriodFromDay = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell3 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.cmbPeriodToNengo = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.txtPeriodToYear = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell4 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtPeriodToMonth = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell5 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtPeriodToDay = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell6 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.Row.Cells.Add(Me.ID)
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.cmbPeriodFromNengo)
        Me.Row.Cells.Add(Me.txtPeriodFromYear)
        Me.Row.Cells.Add(Me.LabelCell1)
        Me.Row.Cells.Add(Me.txtPeriodFromMonth)
        Me.Row.Cells.Add(Me.LabelCell2)
        Me.Row.Cells.Add(Me.txtPeriodFromDay)
        Me.Row.Cells.Add(Me.LabelCell3)
        Me.Row.Cells.Add(Me.txtJobDescription)
        Me.Row.Cells.Add(Me.PeriodFrom)
        Me.Row.Cells.Add(Me.cmbPeriodToNengo)
        Me.Row.Cells.Add(Me.txtPeriodToYear)
        Me.Row.Cells.Add(Me.LabelCell4)
        Me.Row.Cells.Add(Me.txtPeriodToMonth)
        Me.Row.Cells.Add(Me.LabelCell5)
        Me.Row.Cells.Add(Me.txtPeriodToDay)
        Me.Row.Cells.Add(Me.LabelCell6)
        Me.Row.Cells.Add(Me.PeriodTo)
        Me.Row.Height = 42
        Me.Row.Width = 629
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.CornerHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Height = 27
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 629
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(269, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(360, 27)
        CellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.Gray)
        Border1.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.Gray)
        Border1.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.Gray)
        CellStyle1.Border = Border1
        CellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell5.Style = CellStyle1
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.Value = "従　事　し　た　職　務　内　容"
        Me.CornerHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(24, 27)
        CellStyle8.BackColor = System.Drawing.Color.White
        Me.CornerHeaderCell1.Style = CellStyle8
        Me.CornerHeaderCell1.TabIndex = 5
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(24, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(245, 27)
        Me.ColumnHeaderCell4.SortCellName = "PeriodYearFrom"
        CellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.Gray)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.Gray)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.Gray)
        CellStyle2.Border = Border2
        CellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell4.Style = CellStyle2
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.Value = "期　　間"
        Me.PeriodTo.DataField = "PeriodTo"
        Me.PeriodTo.Location = New System.Drawing.Point(418, 21)
        Me.PeriodTo.Name = "PeriodTo"
        Me.PeriodTo.Size = New System.Drawing.Size(134, 21)
        CellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle9.Format = "ggyy""年""MM""月""dd""日"""
        Me.PeriodTo.Style = CellStyle9
        Me.PeriodTo.TabIndex = 3
        Me.PeriodTo.Visible = False
        Me.txtJobDescription.DataField = "JobDescription"
        Me.txtJobDescription.Location = New System.Drawing.Point(268, 0)
        Me.txtJobDescription.MaxLength = 200
        Me.txtJobDescription.Name = "txtJobDescription"
        Me.txtJobDescription.Size = New System.Drawing.Size(361, 42)
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle11.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle11.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.txtJobDescription.Style = CellStyle11
        Me.txtJobDescription.TabIndex = 9
        Me.ID.DataField = "ID"
        Me.ID.Location = New System.Drawing.Point(1, 0)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(23, 42)
        CellStyle3.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle3.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ID.Style = CellStyle3
        Me.ID.TabIndex = 6
        Me.ID.Visible = False
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(1, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.Size = New System.Drawing.Size(23, 42)
        CellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.Gray)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.Gray)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Double, System.Drawing.Color.Gray)
        CellStyle12.Border = Border5
        Me.RowHeaderCell1.Style = CellStyle12
        Me.RowHeaderCell1.TabIndex = 5
        Me.PeriodFrom.DataField = "PeriodFrom"
        Me.PeriodFrom.Location = New System.Drawing.Point(418, 0)
        Me.PeriodFrom.Name = "PeriodFrom"
        Me.PeriodFrom.Size = New System.Drawing.Size(134, 21)
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.Format = "ggyy""年""MM""月""dd""日"""
        Me.PeriodFrom.Style = CellStyle5
        Me.PeriodFrom.TabIndex = 2
        Me.PeriodFrom.Visible = False
        Me.cmbPeriodFromNengo.DataField = "PeriodFromNengo"
        Me.cmbPeriodFromNengo.DropDownStyle = GrapeCity.Win.MultiRow.MultiRowComboBoxStyle.DropDownList
        Me.cmbPeriodFromNengo.Items.AddRange(New Object() {"令和", "平成", "昭和", "大正"})
        Me.cmbPeriodFromNengo.Location = New System.Drawing.Point(24, 0)
        Me.cmbPeriodFromNengo.Name = "cmbPeriodFromNengo"
        Me.cmbPeriodFromNengo.Size = New System.Drawing.Size(61, 21)
        CellStyle4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.cmbPeriodFromNengo.Style = CellStyle4
        Me.cmbPeriodFromNengo.TabIndex = 1
        Me.txtPeriodFromYear.DataField = "PeriodFromYear"
        Me.txtPeriodFromYear.Location = New System.Drawing.Point(85, 0)
        Me.txtPeriodFromYear.MaxLength = 50
        Me.txtPeriodFromYear.Name = "txtPeriodFromYear"
        Me.txtPeriodFromYear.Size = New System.Drawing.Size(39, 21)
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodFromYear.Style = CellStyle13
        Me.txtPeriodFromYear.TabIndex = 2
        Me.LabelCell1.Location = New System.Drawing.Point(124, 0)
        Me.LabelCell1.Name = "LabelCell1"
        Me.LabelCell1.Selectable = False
        Me.LabelCell1.Size = New System.Drawing.Size(22, 21)
        CellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell1.Style = CellStyle6
        Me.LabelCell1.TabIndex = 11
        Me.LabelCell1.TabStop = False
        Me.LabelCell1.Value = "年"
        Me.txtPeriodFromMonth.DataField = "PeriodFromMonth"
        Me.txtPeriodFromMonth.Location = New System.Drawing.Point(146, 0)
        Me.txtPeriodFromMonth.MaxLength = 50
        Me.txtPeriodFromMonth.Name = "txtPeriodFromMonth"
        Me.txtPeriodFromMonth.Size = New System.Drawing.Size(39, 21)
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodFromMonth.Style = CellStyle14
        Me.txtPeriodFromMonth.TabIndex = 3
        Me.LabelCell2.Location = New System.Drawing.Point(185, 0)
        Me.LabelCell2.Name = "LabelCell2"
        Me.LabelCell2.Selectable = False
        Me.LabelCell2.Size = New System.Drawing.Size(22, 21)
        CellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell2.Style = CellStyle15
        Me.LabelCell2.TabIndex = 13
        Me.LabelCell2.TabStop = False
        Me.LabelCell2.Value = "月"
        Me.txtPeriodFromDay.DataField = "PeriodFromDay"
        Me.txtPeriodFromDay.Location = New System.Drawing.Point(207, 0)
        Me.txtPeriodFromDay.MaxLength = 50
        Me.txtPeriodFromDay.Name = "txtPeriodFromDay"
        Me.txtPeriodFromDay.Size = New System.Drawing.Size(39, 21)
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodFromDay.Style = CellStyle16
        Me.txtPeriodFromDay.TabIndex = 4
        Me.LabelCell3.Location = New System.Drawing.Point(246, 0)
        Me.LabelCell3.Name = "LabelCell3"
        Me.LabelCell3.Selectable = False
        Me.LabelCell3.Size = New System.Drawing.Size(22, 21)
        CellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell3.Style = CellStyle17
        Me.LabelCell3.TabIndex = 15
        Me.LabelCell3.TabStop = False
        Me.LabelCell3.Value = "日"
        Me.cmbPeriodToNengo.DataField = "PeriodToNengo"
        Me.cmbPeriodToNengo.DropDownStyle = GrapeCity.Win.MultiRow.MultiRowComboBoxStyle.DropDownList
        Me.cmbPeriodToNengo.Items.AddRange(New Object() {"令和", "平成", "昭和", "大正"})
        Me.cmbPeriodToNengo.Location = New System.Drawing.Point(24, 21)
        Me.cmbPeriodToNengo.Name = "cmbPeriodToNengo"
        Me.cmbPeriodToNengo.Size = New System.Drawing.Size(61, 21)
        CellStyle7.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.cmbPeriodToNengo.Style = CellStyle7
        Me.cmbPeriodToNengo.TabIndex = 5
        Me.txtPeriodToYear.DataField = "PeriodToYear"
        Me.txtPeriodToYear.Location = New System.Drawing.Point(85, 21)
        Me.txtPeriodToYear.MaxLength = 50
        Me.txtPeriodToYear.Name = "txtPeriodToYear"
        Me.txtPeriodToYear.Size = New System.Drawing.Size(39, 21)
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodToYear.Style = CellStyle18
        Me.txtPeriodToYear.TabIndex = 6
        Me.LabelCell4.Location = New System.Drawing.Point(124, 21)
        Me.LabelCell4.Name = "LabelCell4"
        Me.LabelCell4.Selectable = False
        Me.LabelCell4.Size = New System.Drawing.Size(22, 21)
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell4.Style = CellStyle19
        Me.LabelCell4.TabIndex = 18
        Me.LabelCell4.TabStop = False
        Me.LabelCell4.Value = "年"
        Me.txtPeriodToMonth.DataField = "PeriodToMonth"
        Me.txtPeriodToMonth.Location = New System.Drawing.Point(146, 21)
        Me.txtPeriodToMonth.MaxLength = 50
        Me.txtPeriodToMonth.Name = "txtPeriodToMonth"
        Me.txtPeriodToMonth.Size = New System.Drawing.Size(39, 21)
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodToMonth.Style = CellStyle20
        Me.txtPeriodToMonth.TabIndex = 7
        Me.LabelCell5.Location = New System.Drawing.Point(185, 21)
        Me.LabelCell5.Name = "LabelCell5"
        Me.LabelCell5.Selectable = False
        Me.LabelCell5.Size = New System.Drawing.Size(22, 21)
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell5.Style = CellStyle21
        Me.LabelCell5.TabIndex = 20
        Me.LabelCell5.TabStop = False
        Me.LabelCell5.Value = "月"
        Me.txtPeriodToDay.DataField = "PeriodToDay"
        Me.txtPeriodToDay.Location = New System.Drawing.Point(207, 21)
        Me.txtPeriodToDay.MaxLength = 50
        Me.txtPeriodToDay.Name = "txtPeriodToDay"
        Me.txtPeriodToDay.Size = New System.Drawing.Size(39, 21)
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodToDay.Style = CellStyle22
        Me.txtPeriodToDay.TabIndex = 8
        Me.LabelCell6.Location = New System.Drawing.Point(246, 21)
        Me.LabelCell6.Name = "LabelCell6"
        Me.LabelCell6.Selectable = False
        Me.LabelCell6.Size = New System.Drawing.Size(22, 21)
        CellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell6.Style = CellStyle23
        Me.LabelCell6.TabIndex = 22
        Me.LabelCell6.TabStop = False
        Me.LabelCell6.Value = "日"
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 69
        Me.Width = 629

    End Sub

End Class
