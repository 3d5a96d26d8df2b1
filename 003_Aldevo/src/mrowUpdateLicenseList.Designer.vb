<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class mrowUpdateLicenseList
    Inherits GrapeCity.Win.MultiRow.Template

    'Template overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.txtExpDate = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtTRN = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDaihyouNM = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtPrefNM = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtAddress = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtTel = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtFAX = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLicenseNumber2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLicenseNumber3 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell1 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell2 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtCompanyCD = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtadd1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtadd2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtPrefName1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtCityName = New GrapeCity.Win.MultiRow.TextBoxCell()
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtExpDate)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtTRN)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDaihyouNM)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtPrefNM)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLicenseNumber2)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLicenseNumber3)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtAddress)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtTel)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtFAX)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell1)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell2)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtCompanyCD)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtadd1)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtadd2)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtPrefName1)
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtCityName)
        Me.Row.Height = 21
        DirectCast(Me.Row, GrapeCity.Win.MultiRow.Section).Width = 1077
        '
        'ColumnHeaderSection1
        '
        DirectCast(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        DirectCast(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
        DirectCast(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell3)
        DirectCast(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
        DirectCast(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell5)
        DirectCast(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell6)
        DirectCast(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell7)
        DirectCast(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        DirectCast(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Width = 1077
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(135, 21)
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
        Me.ColumnHeaderCell1.Value = "有効期限終了日"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(135, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(200, 21)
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
        Me.ColumnHeaderCell2.Value = "商号又は名称"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(335, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(119, 21)
        CellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border3.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle3.Border = Border3
        CellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell3.Style = CellStyle3
        Me.ColumnHeaderCell3.TabIndex = 2
        Me.ColumnHeaderCell3.Value = "代表者"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(454, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(205, 21)
        CellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border4.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle4.Border = Border4
        CellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell4.Style = CellStyle4
        Me.ColumnHeaderCell4.TabIndex = 3
        Me.ColumnHeaderCell4.Value = "免許証番号"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(659, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(200, 21)
        CellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border5.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle5.Border = Border5
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell5.Style = CellStyle5
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.Value = "主たる事務所の所在地"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(859, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(109, 21)
        CellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border6.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle6.Border = Border6
        CellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell6.Style = CellStyle6
        Me.ColumnHeaderCell6.TabIndex = 5
        Me.ColumnHeaderCell6.Value = "電話番号"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(968, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(109, 21)
        CellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle7.Border = Border7
        CellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell7.Style = CellStyle7
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "FAX番号"
        '
        'txtExpDate
        '
        Me.txtExpDate.DataField = "ExpDate"
        Me.txtExpDate.Location = New System.Drawing.Point(0, 0)
        Me.txtExpDate.Name = "txtExpDate"
        Me.txtExpDate.ReadOnly = True
        Me.txtExpDate.Size = New System.Drawing.Size(135, 21)
        CellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle8.Format = "ggyy""年""MM""月""dd""日"""
        Me.txtExpDate.Style = CellStyle8
        Me.txtExpDate.TabIndex = 0
        '
        'txtTRN
        '
        Me.txtTRN.DataField = "TRN"
        Me.txtTRN.Location = New System.Drawing.Point(135, 0)
        Me.txtTRN.Name = "txtTRN"
        Me.txtTRN.ReadOnly = True
        Me.txtTRN.Size = New System.Drawing.Size(200, 21)
        CellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTRN.Style = CellStyle9
        Me.txtTRN.TabIndex = 1
        '
        'txtDaihyouNM
        '
        Me.txtDaihyouNM.DataField = "DaihyouNM"
        Me.txtDaihyouNM.Location = New System.Drawing.Point(335, 0)
        Me.txtDaihyouNM.Name = "txtDaihyouNM"
        Me.txtDaihyouNM.ReadOnly = True
        Me.txtDaihyouNM.Size = New System.Drawing.Size(119, 21)
        CellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDaihyouNM.Style = CellStyle10
        Me.txtDaihyouNM.TabIndex = 2
        '
        'txtPrefNM
        '
        Me.txtPrefNM.DataField = "PrefNM"
        Me.txtPrefNM.Location = New System.Drawing.Point(454, 0)
        Me.txtPrefNM.Name = "txtPrefNM"
        Me.txtPrefNM.ReadOnly = True
        Me.txtPrefNM.Size = New System.Drawing.Size(102, 21)
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle11.Border = Border8
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.txtPrefNM.Style = CellStyle11
        Me.txtPrefNM.TabIndex = 3
        '
        'txtAddress
        '
        Me.txtAddress.DataField = "Address"
        Me.txtAddress.Location = New System.Drawing.Point(659, 0)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Size = New System.Drawing.Size(200, 21)
        CellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddress.Style = CellStyle12
        Me.txtAddress.TabIndex = 4
        '
        'txtTel
        '
        Me.txtTel.DataField = "Tel"
        Me.txtTel.Location = New System.Drawing.Point(859, 0)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.ReadOnly = True
        Me.txtTel.Size = New System.Drawing.Size(109, 21)
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTel.Style = CellStyle13
        Me.txtTel.TabIndex = 5
        '
        'txtFAX
        '
        Me.txtFAX.DataField = "FAX"
        Me.txtFAX.Location = New System.Drawing.Point(968, 0)
        Me.txtFAX.Name = "txtFAX"
        Me.txtFAX.ReadOnly = True
        Me.txtFAX.Size = New System.Drawing.Size(109, 21)
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFAX.Style = CellStyle14
        Me.txtFAX.TabIndex = 6
        '
        'txtLicenseNumber2
        '
        Me.txtLicenseNumber2.DataField = "LicenseNumber2"
        Me.txtLicenseNumber2.Location = New System.Drawing.Point(568, 0)
        Me.txtLicenseNumber2.Name = "txtLicenseNumber2"
        Me.txtLicenseNumber2.ReadOnly = True
        Me.txtLicenseNumber2.Size = New System.Drawing.Size(20, 21)
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle15.Border = Border9
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLicenseNumber2.Style = CellStyle15
        Me.txtLicenseNumber2.TabIndex = 7
        '
        'txtLicenseNumber3
        '
        Me.txtLicenseNumber3.DataField = "LicenseNumber3"
        Me.txtLicenseNumber3.Location = New System.Drawing.Point(600, 0)
        Me.txtLicenseNumber3.Name = "txtLicenseNumber3"
        Me.txtLicenseNumber3.ReadOnly = True
        Me.txtLicenseNumber3.Size = New System.Drawing.Size(59, 21)
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle16.Border = Border10
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLicenseNumber3.Style = CellStyle16
        Me.txtLicenseNumber3.TabIndex = 8
        '
        'LabelCell1
        '
        Me.LabelCell1.Location = New System.Drawing.Point(556, 0)
        Me.LabelCell1.Name = "LabelCell1"
        Me.LabelCell1.Size = New System.Drawing.Size(12, 21)
        Border11.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle17.Border = Border11
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell1.Style = CellStyle17
        Me.LabelCell1.TabIndex = 9
        Me.LabelCell1.TabStop = False
        Me.LabelCell1.Value = "("
        '
        'LabelCell2
        '
        Me.LabelCell2.Location = New System.Drawing.Point(588, 0)
        Me.LabelCell2.Name = "LabelCell2"
        Me.LabelCell2.Size = New System.Drawing.Size(12, 21)
        Border12.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle18.Border = Border12
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell2.Style = CellStyle18
        Me.LabelCell2.TabIndex = 10
        Me.LabelCell2.TabStop = False
        Me.LabelCell2.Value = ")"
        '
        'txtCompanyCD
        '
        Me.txtCompanyCD.DataField = "CompanyCD"
        Me.txtCompanyCD.Location = New System.Drawing.Point(135, 0)
        Me.txtCompanyCD.Name = "txtCompanyCD"
        Me.txtCompanyCD.ReadOnly = True
        Me.txtCompanyCD.Size = New System.Drawing.Size(34, 21)
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCompanyCD.Style = CellStyle19
        Me.txtCompanyCD.TabIndex = 11
        Me.txtCompanyCD.Visible = False
        '
        'txtadd1
        '
        Me.txtadd1.DataField = "add1"
        Me.txtadd1.Location = New System.Drawing.Point(659, 0)
        Me.txtadd1.Name = "txtadd1"
        Me.txtadd1.ReadOnly = True
        Me.txtadd1.Size = New System.Drawing.Size(23, 21)
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtadd1.Style = CellStyle20
        Me.txtadd1.TabIndex = 12
        Me.txtadd1.Visible = False
        '
        'txtadd2
        '
        Me.txtadd2.DataField = "add2"
        Me.txtadd2.Location = New System.Drawing.Point(693, 0)
        Me.txtadd2.Name = "txtadd2"
        Me.txtadd2.ReadOnly = True
        Me.txtadd2.Size = New System.Drawing.Size(23, 21)
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtadd2.Style = CellStyle21
        Me.txtadd2.TabIndex = 13
        Me.txtadd2.Visible = False
        '
        'txtPrefName1
        '
        Me.txtPrefName1.DataField = "PN"
        Me.txtPrefName1.Location = New System.Drawing.Point(814, 0)
        Me.txtPrefName1.Name = "txtPrefName1"
        Me.txtPrefName1.ReadOnly = True
        Me.txtPrefName1.Size = New System.Drawing.Size(23, 21)
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPrefName1.Style = CellStyle22
        Me.txtPrefName1.TabIndex = 14
        Me.txtPrefName1.Visible = False
        '
        'txtCityName
        '
        Me.txtCityName.DataField = "CN"
        Me.txtCityName.Location = New System.Drawing.Point(773, 0)
        Me.txtCityName.Name = "txtCityName"
        Me.txtCityName.ReadOnly = True
        Me.txtCityName.Size = New System.Drawing.Size(23, 21)
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCityName.Style = CellStyle23
        Me.txtCityName.TabIndex = 15
        Me.txtCityName.Visible = False
        '
        'mrowUpdateLicenseList
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 42
        Me.Width = 1077

    End Sub

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private txtExpDate As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtTRN As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDaihyouNM As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtPrefNM As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtAddress As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtTel As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtFAX As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents txtLicenseNumber2 As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents txtLicenseNumber3 As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents LabelCell1 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell2 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents txtCompanyCD As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents txtadd1 As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents txtadd2 As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents txtPrefName1 As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents txtCityName As GrapeCity.Win.MultiRow.TextBoxCell

End Class
