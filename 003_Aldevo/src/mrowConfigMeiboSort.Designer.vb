<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.ComponentModel.ToolboxItem(True)>
Partial Public Class mrowConfigMeiboSort

    Inherits GrapeCity.Win.MultiRow.Template

    'template overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the template Designer
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは template Designer で必要です。
    ' template Designer を使用して変更できます。 
    ' コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.txtJobType = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtNM = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtPrefNM = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtEmployeeNumber2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LicenseNumber2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtRegistNumber2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell1 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell2 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtBirthday = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtSex = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.chkFullTimeTradingChiefFlag = New GrapeCity.Win.MultiRow.CheckBoxCell()
        Me.txtRosterRanking = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtID = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell3 = New GrapeCity.Win.MultiRow.LabelCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).BackColor = System.Drawing.SystemColors.InactiveBorder
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtPrefNM)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.RowHeaderCell1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtBirthday)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtJobType)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtNM)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtEmployeeNumber2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LicenseNumber2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtRegistNumber2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.chkFullTimeTradingChiefFlag)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtSex)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtID)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtRosterRanking)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell3)
        Me.Row.Height = 21
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Width = 939
        '
        'ColumnHeaderSection1
        '
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CornerHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell3)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell5)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell6)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell7)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Width = 939
        '
        'CornerHeaderCell1
        '
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(0, 0)
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.Cell).Name = "CornerHeaderCell1"
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(40, 21)
        CType(Me.CornerHeaderCell1, GrapeCity.Win.MultiRow.Cell).TabIndex = 8
        '
        'ColumnHeaderCell1
        '
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(183, 0)
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.Cell).Name = "ColumnHeaderCell1"
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(135, 21)
        CellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border1.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border1.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border1.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        CellStyle6.Border = Border1
        CellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.Cell).Style = CellStyle6
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.Cell).TabIndex = 9
        CType(Me.ColumnHeaderCell1, GrapeCity.Win.MultiRow.HeaderCell).Value = "生年月日"
        '
        'ColumnHeaderCell2
        '
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(507, 0)
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.Cell).Name = "ColumnHeaderCell2"
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(197, 21)
        CellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        CellStyle7.Border = Border2
        CellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.Cell).Style = CellStyle7
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.Cell).TabIndex = 10
        CType(Me.ColumnHeaderCell2, GrapeCity.Win.MultiRow.HeaderCell).Value = "職務内容"
        '
        'ColumnHeaderCell3
        '
        CType(Me.ColumnHeaderCell3, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CType(Me.ColumnHeaderCell3, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(64, 0)
        CType(Me.ColumnHeaderCell3, GrapeCity.Win.MultiRow.Cell).Name = "ColumnHeaderCell3"
        CType(Me.ColumnHeaderCell3, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(119, 21)
        CellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border3.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        CellStyle1.Border = Border3
        CellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.ColumnHeaderCell3, GrapeCity.Win.MultiRow.Cell).Style = CellStyle1
        CType(Me.ColumnHeaderCell3, GrapeCity.Win.MultiRow.Cell).TabIndex = 11
        CType(Me.ColumnHeaderCell3, GrapeCity.Win.MultiRow.HeaderCell).Value = "氏名"
        '
        'ColumnHeaderCell4
        '
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(704, 0)
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.Cell).Name = "ColumnHeaderCell4"
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(235, 21)
        CellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border4.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        CellStyle2.Border = Border4
        CellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.Cell).Style = CellStyle2
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.Cell).TabIndex = 12
        CType(Me.ColumnHeaderCell4, GrapeCity.Win.MultiRow.HeaderCell).Value = "取引士であるか否かの別"
        '
        'ColumnHeaderCell5
        '
        CType(Me.ColumnHeaderCell5, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CType(Me.ColumnHeaderCell5, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(368, 0)
        CType(Me.ColumnHeaderCell5, GrapeCity.Win.MultiRow.Cell).Name = "ColumnHeaderCell5"
        CType(Me.ColumnHeaderCell5, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(139, 21)
        CellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border5.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        CellStyle4.Border = Border5
        CellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.ColumnHeaderCell5, GrapeCity.Win.MultiRow.Cell).Style = CellStyle4
        CType(Me.ColumnHeaderCell5, GrapeCity.Win.MultiRow.Cell).TabIndex = 13
        CType(Me.ColumnHeaderCell5, GrapeCity.Win.MultiRow.HeaderCell).Value = "従業者証明書番号"
        '
        'ColumnHeaderCell6
        '
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(318, 0)
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.Cell).Name = "ColumnHeaderCell6"
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(50, 21)
        CellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border6.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        CellStyle8.Border = Border6
        CellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.Cell).Style = CellStyle8
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.Cell).TabIndex = 14
        CType(Me.ColumnHeaderCell6, GrapeCity.Win.MultiRow.HeaderCell).Value = "性別"
        '
        'ColumnHeaderCell7
        '
        CType(Me.ColumnHeaderCell7, GrapeCity.Win.MultiRow.HeaderCell).FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CType(Me.ColumnHeaderCell7, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(39, 0)
        CType(Me.ColumnHeaderCell7, GrapeCity.Win.MultiRow.Cell).Name = "ColumnHeaderCell7"
        CType(Me.ColumnHeaderCell7, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(25, 21)
        CellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        CellStyle9.Border = Border7
        CellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.ColumnHeaderCell7, GrapeCity.Win.MultiRow.Cell).Style = CellStyle9
        CType(Me.ColumnHeaderCell7, GrapeCity.Win.MultiRow.Cell).TabIndex = 15
        CType(Me.ColumnHeaderCell7, GrapeCity.Win.MultiRow.HeaderCell).Value = "No."
        '
        'RowHeaderCell1
        '
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(0, 0)
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.Cell).Name = "RowHeaderCell1"
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(40, 21)
        CType(Me.RowHeaderCell1, GrapeCity.Win.MultiRow.Cell).TabIndex = 8
        '
        'txtJobType
        '
        CType(Me.txtJobType, GrapeCity.Win.MultiRow.Cell).DataField = "JobType"
        CType(Me.txtJobType, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(507, 0)
        CType(Me.txtJobType, GrapeCity.Win.MultiRow.Cell).Name = "txtJobType"
        CType(Me.txtJobType, GrapeCity.Win.MultiRow.Cell).ReadOnly = True
        CType(Me.txtJobType, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(197, 21)
        CellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CType(Me.txtJobType, GrapeCity.Win.MultiRow.Cell).Style = CellStyle10
        CType(Me.txtJobType, GrapeCity.Win.MultiRow.Cell).TabIndex = 10
        CType(Me.txtJobType, GrapeCity.Win.MultiRow.Cell).TabStop = False
        '
        'txtNM
        '
        CType(Me.txtNM, GrapeCity.Win.MultiRow.Cell).DataField = "NM"
        CType(Me.txtNM, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(64, 0)
        CType(Me.txtNM, GrapeCity.Win.MultiRow.Cell).Name = "txtNM"
        CType(Me.txtNM, GrapeCity.Win.MultiRow.Cell).ReadOnly = True
        CType(Me.txtNM, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(119, 21)
        CellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CType(Me.txtNM, GrapeCity.Win.MultiRow.Cell).Style = CellStyle12
        CType(Me.txtNM, GrapeCity.Win.MultiRow.Cell).TabIndex = 11
        CType(Me.txtNM, GrapeCity.Win.MultiRow.Cell).TabStop = False
        '
        'txtPrefNM
        '
        CType(Me.txtPrefNM, GrapeCity.Win.MultiRow.Cell).DataField = "PrefNM"
        CType(Me.txtPrefNM, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(754, 0)
        CType(Me.txtPrefNM, GrapeCity.Win.MultiRow.Cell).Name = "txtPrefNM"
        CType(Me.txtPrefNM, GrapeCity.Win.MultiRow.Cell).ReadOnly = True
        CType(Me.txtPrefNM, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(104, 21)
        CellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Border13.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        CellStyle23.Border = Border13
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.txtPrefNM, GrapeCity.Win.MultiRow.Cell).Style = CellStyle23
        CType(Me.txtPrefNM, GrapeCity.Win.MultiRow.Cell).TabIndex = 12
        CType(Me.txtPrefNM, GrapeCity.Win.MultiRow.Cell).TabStop = False
        '
        'txtEmployeeNumber2
        '
        CType(Me.txtEmployeeNumber2, GrapeCity.Win.MultiRow.Cell).DataField = "EmployeeNumber2"
        CType(Me.txtEmployeeNumber2, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(368, 0)
        CType(Me.txtEmployeeNumber2, GrapeCity.Win.MultiRow.Cell).Name = "txtEmployeeNumber2"
        CType(Me.txtEmployeeNumber2, GrapeCity.Win.MultiRow.Cell).ReadOnly = True
        CType(Me.txtEmployeeNumber2, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(139, 21)
        CellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CType(Me.txtEmployeeNumber2, GrapeCity.Win.MultiRow.Cell).Style = CellStyle24
        CType(Me.txtEmployeeNumber2, GrapeCity.Win.MultiRow.Cell).TabIndex = 13
        CType(Me.txtEmployeeNumber2, GrapeCity.Win.MultiRow.Cell).TabStop = False
        '
        'LicenseNumber2
        '
        CType(Me.LicenseNumber2, GrapeCity.Win.MultiRow.Cell).DataField = "LicenseNumber2"
        CType(Me.LicenseNumber2, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(859, 0)
        CType(Me.LicenseNumber2, GrapeCity.Win.MultiRow.Cell).Name = "LicenseNumber2"
        CType(Me.LicenseNumber2, GrapeCity.Win.MultiRow.Cell).ReadOnly = True
        CType(Me.LicenseNumber2, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(20, 21)
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Border12.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        CellStyle21.Border = Border12
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CType(Me.LicenseNumber2, GrapeCity.Win.MultiRow.Cell).Style = CellStyle21
        CType(Me.LicenseNumber2, GrapeCity.Win.MultiRow.Cell).TabIndex = 16
        CType(Me.LicenseNumber2, GrapeCity.Win.MultiRow.Cell).TabStop = False
        '
        'txtRegistNumber2
        '
        CType(Me.txtRegistNumber2, GrapeCity.Win.MultiRow.Cell).DataField = "RegistNumber2"
        CType(Me.txtRegistNumber2, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(882, 0)
        CType(Me.txtRegistNumber2, GrapeCity.Win.MultiRow.Cell).Name = "txtRegistNumber2"
        CType(Me.txtRegistNumber2, GrapeCity.Win.MultiRow.Cell).ReadOnly = True
        CType(Me.txtRegistNumber2, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(56, 21)
        CellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Border11.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        CellStyle11.Border = Border11
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CType(Me.txtRegistNumber2, GrapeCity.Win.MultiRow.Cell).Style = CellStyle11
        CType(Me.txtRegistNumber2, GrapeCity.Win.MultiRow.Cell).TabIndex = 17
        CType(Me.txtRegistNumber2, GrapeCity.Win.MultiRow.Cell).TabStop = False
        '
        'LabelCell1
        '
        CType(Me.LabelCell1, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(728, 0)
        CType(Me.LabelCell1, GrapeCity.Win.MultiRow.Cell).Name = "LabelCell1"
        CType(Me.LabelCell1, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(12, 21)
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        CellStyle20.Border = Border9
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CType(Me.LabelCell1, GrapeCity.Win.MultiRow.Cell).Style = CellStyle20
        CType(Me.LabelCell1, GrapeCity.Win.MultiRow.Cell).TabIndex = 18
        CType(Me.LabelCell1, GrapeCity.Win.MultiRow.Cell).TabStop = False
        Me.LabelCell1.Value = "("
        '
        'LabelCell2
        '
        CType(Me.LabelCell2, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(872, 0)
        CType(Me.LabelCell2, GrapeCity.Win.MultiRow.Cell).Name = "LabelCell2"
        CType(Me.LabelCell2, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(10, 21)
        CellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Border14.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        CellStyle17.Border = Border14
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CType(Me.LabelCell2, GrapeCity.Win.MultiRow.Cell).Style = CellStyle17
        CType(Me.LabelCell2, GrapeCity.Win.MultiRow.Cell).TabIndex = 19
        CType(Me.LabelCell2, GrapeCity.Win.MultiRow.Cell).TabStop = False
        Me.LabelCell2.Value = ")"
        '
        'txtBirthday
        '
        CType(Me.txtBirthday, GrapeCity.Win.MultiRow.Cell).DataField = "Birthday"
        CType(Me.txtBirthday, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(183, 0)
        CType(Me.txtBirthday, GrapeCity.Win.MultiRow.Cell).Name = "txtBirthday"
        CType(Me.txtBirthday, GrapeCity.Win.MultiRow.Cell).ReadOnly = True
        CType(Me.txtBirthday, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(135, 21)
        CellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.Format = "ggyy""年""MM""月""dd""日"""
        CType(Me.txtBirthday, GrapeCity.Win.MultiRow.Cell).Style = CellStyle22
        CType(Me.txtBirthday, GrapeCity.Win.MultiRow.Cell).TabIndex = 9
        CType(Me.txtBirthday, GrapeCity.Win.MultiRow.Cell).TabStop = False
        '
        'txtSex
        '
        CType(Me.txtSex, GrapeCity.Win.MultiRow.Cell).DataField = "Sex"
        CType(Me.txtSex, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(318, 0)
        CType(Me.txtSex, GrapeCity.Win.MultiRow.Cell).Name = "txtSex"
        CType(Me.txtSex, GrapeCity.Win.MultiRow.Cell).ReadOnly = True
        CType(Me.txtSex, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(50, 21)
        CellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.txtSex, GrapeCity.Win.MultiRow.Cell).Style = CellStyle13
        CType(Me.txtSex, GrapeCity.Win.MultiRow.Cell).TabIndex = 20
        CType(Me.txtSex, GrapeCity.Win.MultiRow.Cell).TabStop = False
        '
        'chkFullTimeTradingChiefFlag
        '
        Me.chkFullTimeTradingChiefFlag.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        CType(Me.chkFullTimeTradingChiefFlag, GrapeCity.Win.MultiRow.Cell).DataField = "FullTimeTradingChiefFlag"
        CType(Me.chkFullTimeTradingChiefFlag, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(704, 0)
        CType(Me.chkFullTimeTradingChiefFlag, GrapeCity.Win.MultiRow.Cell).Name = "chkFullTimeTradingChiefFlag"
        CType(Me.chkFullTimeTradingChiefFlag, GrapeCity.Win.MultiRow.Cell).ReadOnly = True
        CType(Me.chkFullTimeTradingChiefFlag, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(39, 21)
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        CellStyle19.Border = Border8
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.chkFullTimeTradingChiefFlag, GrapeCity.Win.MultiRow.Cell).Style = CellStyle19
        CType(Me.chkFullTimeTradingChiefFlag, GrapeCity.Win.MultiRow.Cell).TabIndex = 21
        CType(Me.chkFullTimeTradingChiefFlag, GrapeCity.Win.MultiRow.Cell).TabStop = False
        '
        'txtRosterRanking
        '
        CType(Me.txtRosterRanking, GrapeCity.Win.MultiRow.Cell).DataField = "RosterRanking"
        CType(Me.txtRosterRanking, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(39, 0)
        CType(Me.txtRosterRanking, GrapeCity.Win.MultiRow.Cell).Name = "txtRosterRanking"
        CType(Me.txtRosterRanking, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(25, 21)
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        Border10.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        CellStyle18.Border = Border10
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.Format = "N0"
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CType(Me.txtRosterRanking, GrapeCity.Win.MultiRow.Cell).Style = CellStyle18
        CType(Me.txtRosterRanking, GrapeCity.Win.MultiRow.Cell).TabIndex = 1
        '
        'txtID
        '
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).DataField = "ID"
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(15, 0)
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).Name = "txtID"
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(25, 21)
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).Style = CellStyle14
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).TabIndex = 23
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).TabStop = False
        CType(Me.txtID, GrapeCity.Win.MultiRow.Cell).Visible = False
        '
        'LabelCell3
        '
        CType(Me.LabelCell3, GrapeCity.Win.MultiRow.Cell).Location = New System.Drawing.Point(742, 0)
        CType(Me.LabelCell3, GrapeCity.Win.MultiRow.Cell).Name = "LabelCell3"
        CType(Me.LabelCell3, GrapeCity.Win.MultiRow.Cell).Size = New System.Drawing.Size(11, 21)
        CellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Border15.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.LightGray)
        CellStyle16.Border = Border15
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CType(Me.LabelCell3, GrapeCity.Win.MultiRow.Cell).Style = CellStyle16
        CType(Me.LabelCell3, GrapeCity.Win.MultiRow.Cell).TabIndex = 24
        CType(Me.LabelCell3, GrapeCity.Win.MultiRow.Cell).TabStop = False
        Me.LabelCell3.Value = "("
        '
        'mrowConfigMeiboSort
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 42
        Me.Width = 939

    End Sub

    '変更するには、template Designer を使用します。 コード エディターを使って変更しないでください。
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Private RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Private WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents txtJobType As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents txtNM As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents txtPrefNM As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents txtEmployeeNumber2 As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents LicenseNumber2 As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents txtRegistNumber2 As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents LabelCell1 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell2 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents txtBirthday As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents txtSex As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents chkFullTimeTradingChiefFlag As GrapeCity.Win.MultiRow.CheckBoxCell
    Private WithEvents txtRosterRanking As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents txtID As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents LabelCell3 As GrapeCity.Win.MultiRow.LabelCell

End Class
