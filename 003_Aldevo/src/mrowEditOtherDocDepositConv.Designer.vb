<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class mrowEditOtherDocDepositConv
    Inherits GrapeCity.Win.MultiRow.Template

    'コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャはコンポーネント デザイナーで必要です。
    'コンポーネント デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'メモ: 以下のプロシージャはコンポーネント デザイナーで必要です。
    'コンポーネント デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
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
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.txtDepositYear = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDepositNumber = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDepositDate = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.txtID = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.rdoDepositType = New GrapeCity.Win.MultiRow.RadioGroupCell()
        '
        'Row
        '
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.rdoDepositType)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDepositNumber)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDepositDate)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.RowHeaderCell1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDepositYear)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtID)
        Me.Row.Height = 21
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Width = 491
        '
        'ColumnHeaderSection1
        '
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CornerHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Width = 491
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(40, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(270, 21)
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
        Me.ColumnHeaderCell1.Value = "供  託  番  号"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(310, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(181, 21)
        CellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle2.Border = Border2
        CellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell4.Style = CellStyle2
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.Value = "供  託  年  月  日"
        '
        'CornerHeaderCell1
        '
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(40, 21)
        Me.CornerHeaderCell1.TabIndex = 4
        '
        'txtDepositYear
        '
        Me.txtDepositYear.DataField = "DepositYear"
        Me.txtDepositYear.Location = New System.Drawing.Point(40, 0)
        Me.txtDepositYear.Name = "txtDepositYear"
        Me.txtDepositYear.ReadOnly = True
        Me.txtDepositYear.Size = New System.Drawing.Size(64, 21)
        CellStyle3.Format = ""
        Me.txtDepositYear.Style = CellStyle3
        Me.txtDepositYear.TabIndex = 1
        '
        'txtDepositNumber
        '
        Me.txtDepositNumber.DataField = "DepositNumber"
        Me.txtDepositNumber.Location = New System.Drawing.Point(230, 0)
        Me.txtDepositNumber.MaxLength = 7
        Me.txtDepositNumber.Name = "txtDepositNumber"
        Me.txtDepositNumber.TabIndex = 3
        '
        'txtDepositDate
        '
        Me.txtDepositDate.DataField = "DepositDate"
        Me.txtDepositDate.Location = New System.Drawing.Point(310, 0)
        Me.txtDepositDate.Name = "txtDepositDate"
        Me.txtDepositDate.ReadOnly = True
        Me.txtDepositDate.Size = New System.Drawing.Size(181, 21)
        CellStyle4.Format = "ggyy""年""MM""月""dd""日"""
        Me.txtDepositDate.Style = CellStyle4
        Me.txtDepositDate.TabIndex = 4
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.Size = New System.Drawing.Size(40, 21)
        CellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RowHeaderCell1.Style = CellStyle5
        Me.RowHeaderCell1.TabIndex = 0
        '
        'txtID
        '
        Me.txtID.DataField = "ID"
        Me.txtID.Location = New System.Drawing.Point(40, 0)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(23, 21)
        CellStyle6.Format = ""
        Me.txtID.Style = CellStyle6
        Me.txtID.TabIndex = 5
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'rdoDepositType
        '
        Me.rdoDepositType.ColumnCount = 3
        Me.rdoDepositType.DataField = "DepositType"
        Me.rdoDepositType.Items.Add("金")
        Me.rdoDepositType.Items.Add("証")
        Me.rdoDepositType.Items.Add("国")
        Me.rdoDepositType.Location = New System.Drawing.Point(104, 0)
        Me.rdoDepositType.Name = "rdoDepositType"
        Me.rdoDepositType.Size = New System.Drawing.Size(126, 21)
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.rdoDepositType.Style = CellStyle7
        Me.rdoDepositType.TabIndex = 2
        '
        'Me
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 42
        Me.Width = 491

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Private txtDepositYear As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDepositNumber As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDepositDate As GrapeCity.Win.MultiRow.TextBoxCell
    Private RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Private WithEvents txtID As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents rdoDepositType As GrapeCity.Win.MultiRow.RadioGroupCell

End Class
