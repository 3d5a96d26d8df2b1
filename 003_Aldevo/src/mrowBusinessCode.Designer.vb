<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class mrowBusinessCode
    Inherits GrapeCity.Win.MultiRow.Template
    'テンプレートで行に追加したコントロールのインスタンスを保持する変数の宣言
    Private components As System.ComponentModel.IContainer
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'メモ: 次のプロシージャは Windows Form デザイナーで必要です。
    '修正するには、Windows Form デザイナーを使用します。  
    'コード エディターを使って修正しないでください。
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.cmbOffice = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.txtOfficeNM = New GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell(False)
        Me.txtID = New GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell(False)
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.txtCode = New GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell(False)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.cmbOffice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtOfficeNM)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtID)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.RowHeaderCell1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtCode)
        Me.Row.Height = 27
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Width = 594
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CornerHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Width = 594
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(42, 0)
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.Cell).Name = "ColumnHeaderCell1"
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(552, 21)
        CellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border1.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border1.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border1.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle1.Border = Border1
        CellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.Cell).Style = CellStyle1
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.Cell).TabIndex = 0
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).Value = "兼業コード (業種名)"
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(2, 0)
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.Cell).Name = "CornerHeaderCell1"
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(40, 21)
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.Cell).TabIndex = 1
        CType(Me.cmbOffice, GrapeCity.Win.MultiRow.Cell).DataField = "BusinessCode"
        Me.cmbOffice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CType(Me.cmbOffice, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(42, 0)
        CType(Me.cmbOffice, GrapeCity.Win.MultiRow.Cell).Name = "cmbOffice"
        CType(Me.cmbOffice, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(552, 27)
        CellStyle2.BackColor = System.Drawing.Color.White
        CType(Me.cmbOffice, GrapeCity.Win.MultiRow.Cell).Style = CellStyle2
        CType(Me.cmbOffice, GrapeCity.Win.MultiRow.Cell).TabIndex = 0
        CType(Me.txtOfficeNM, GrapeCity.Win.MultiRow.Cell).DataField = "BusinessCode"
        CType(Me.txtOfficeNM, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(67, 0)
        CType(Me.txtOfficeNM, GrapeCity.Win.MultiRow.Cell).Name = "txtOfficeNM"
        Me.txtOfficeNM.ShortcutKeys.AddRange(New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry() {New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
        CType(Me.txtOfficeNM, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(22, 27)
        CType(Me.txtOfficeNM, GrapeCity.Win.MultiRow.Cell).TabIndex = 1
        CType(Me.txtOfficeNM, GrapeCity.Win.MultiRow.Cell).TabStop = False
        CType(Me.txtOfficeNM, GrapeCity.Win.MultiRow.Cell).Visible = False
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).DataField = "ID"
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(38, 0)
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).Name = "txtID"
        Me.txtID.ShortcutKeys.AddRange(New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry() {New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(18, 27)
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).TabIndex = 2
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).TabStop = False
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).Visible = False
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(2, 0)
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.Cell).Name = "RowHeaderCell1"
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(40, 27)
        CellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.Cell).Style = CellStyle3
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.Cell).TabIndex = 3
        CType(Me.txtCode, GrapeCity.Win.MultiRow.Cell).DataField = "Code"
        CType(Me.txtCode, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(482, 0)
        CType(Me.txtCode, GrapeCity.Win.MultiRow.Cell).Name = "txtCode"
        Me.txtCode.ShortcutKeys.AddRange(New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry() {New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
        CType(Me.txtCode, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(22, 27)
        CType(Me.txtCode, GrapeCity.Win.MultiRow.Cell).TabIndex = 4
        CType(Me.txtCode, GrapeCity.Win.MultiRow.Cell).TabStop = False
        CType(Me.txtCode, GrapeCity.Win.MultiRow.Cell).Visible = False
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 48
        Me.Width = 594
    End Sub
    Private WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Private WithEvents cmbOffice As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents txtOfficeNM As GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell
    Friend WithEvents txtID As GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell
    Private WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents txtCode As GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell

End Class
