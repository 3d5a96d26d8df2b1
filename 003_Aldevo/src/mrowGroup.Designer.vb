<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class mrowGroup
    Inherits GrapeCity.Win.MultiRow.Template

    'Template overrides dispose to clean up the component list. 
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Template の設計time によって必要です。 
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは IComponent Designer のために必要です。 
    ' IComponent Designer を使用して変更できます。コード エディターを使って変更しないでください。 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.cmbGroup = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.txtOfficeNM = New GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell(False)
        Me.txtID = New GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell(False)
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.txtCode = New GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell(False)
        Me.txtSubscribeDate = New GrapeCity.Win.MultiRow.TextBoxCell()
        '
        'Row
        '
        Me.Row.Cells.Add(Me.cmbGroup)
        Me.Row.Cells.Add(Me.txtOfficeNM)
        Me.Row.Cells.Add(Me.txtID)
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.txtCode)
        Me.Row.Cells.Add(Me.txtSubscribeDate)
        Me.Row.Height = 27
        Me.Row.Width = 594
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.CornerHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 594
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(42, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(373, 21)
        CellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border3.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle5.Border = Border3
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ColumnHeaderCell1.Style = CellStyle5
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.Value = "団体コード (所属団体名)"
        '
        'CornerHeaderCell1
        '
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(2, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(40, 21)
        Me.CornerHeaderCell1.TabIndex = 1
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(415, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(181, 21)
        CellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle6.Border = Border7
        CellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ColumnHeaderCell2.Style = CellStyle6
        Me.ColumnHeaderCell2.TabIndex = 2
        Me.ColumnHeaderCell2.Value = "加入年月日"
        '
        'cmbGroup
        '
        Me.cmbGroup.DataField = "GroupCD"
        Me.cmbGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbGroup.Location = New System.Drawing.Point(42, 0)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(373, 27)
        CellStyle7.BackColor = System.Drawing.Color.White
        Me.cmbGroup.Style = CellStyle7
        Me.cmbGroup.TabIndex = 0
        '
        'txtOfficeNM
        '
        Me.txtOfficeNM.DataField = "GroupCD"
        Me.txtOfficeNM.Location = New System.Drawing.Point(71, 0)
        Me.txtOfficeNM.Name = "txtOfficeNM"
        Me.txtOfficeNM.ShortcutKeys.AddRange(New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry() {New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
        Me.txtOfficeNM.Size = New System.Drawing.Size(22, 27)
        Me.txtOfficeNM.TabIndex = 1
        Me.txtOfficeNM.TabStop = False
        Me.txtOfficeNM.Visible = False
        '
        'txtID
        '
        Me.txtID.DataField = "ID"
        Me.txtID.Location = New System.Drawing.Point(42, 0)
        Me.txtID.Name = "txtID"
        Me.txtID.ShortcutKeys.AddRange(New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry() {New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
        Me.txtID.Size = New System.Drawing.Size(18, 27)
        Me.txtID.TabIndex = 2
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(2, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.Size = New System.Drawing.Size(40, 27)
        CellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RowHeaderCell1.Style = CellStyle8
        Me.RowHeaderCell1.TabIndex = 3
        '
        'txtCode
        '
        Me.txtCode.DataField = "Code"
        Me.txtCode.Location = New System.Drawing.Point(486, 0)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.ShortcutKeys.AddRange(New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry() {New GrapeCity.Win.MultiRow.InputMan.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
        Me.txtCode.Size = New System.Drawing.Size(22, 27)
        Me.txtCode.TabIndex = 4
        Me.txtCode.TabStop = False
        Me.txtCode.Visible = False
        '
        'txtSubscribeDate
        '
        Me.txtSubscribeDate.DataField = "SubscribeDate"
        Me.txtSubscribeDate.Location = New System.Drawing.Point(415, 0)
        Me.txtSubscribeDate.Name = "txtSubscribeDate"
        Me.txtSubscribeDate.ReadOnly = True
        Me.txtSubscribeDate.Size = New System.Drawing.Size(181, 27)
        CellStyle1.Format = "ggyy""年""MM""月""dd""日"""
        Me.txtSubscribeDate.Style = CellStyle1
        Me.txtSubscribeDate.TabIndex = 5
        '
        'mrowGroup
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 48
        Me.Width = 594

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private WithEvents cmbGroup As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents txtOfficeNM As GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell
    Friend WithEvents txtID As GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell
    Private WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents txtCode As GrapeCity.Win.MultiRow.InputMan.GcTextBoxCell
    Private WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Private WithEvents txtSubscribeDate As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
End Class
