<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.ComponentModel.ToolboxItem(True)>
Class mrowAddAssetRecord
    Inherits GrapeCity.Win.MultiRow.Template

    'Template は、MultiRowエディタ を使ってコード化されました。


    'Template はコンポーネント登録のある Dispose ユーティリティのオーバーライドをクリーンアップするのに使われます。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'コンポーネント デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ : 以下のプロシージャはコンポーネント デザイナで必要です。
    ' Template の修正には MultiRowエディタ を使用してください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.lblAsset = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtCashDepositPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtCashDepositSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtSecuritiesPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtSecuritiesSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtAccountsReceivablePrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtAccountsReceivableSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtBuildingPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtBuildingSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtFixturesPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtFixturesSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtRightPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtRightSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtOtherPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtOtherSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLoanPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLoanSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtAccountsPayablePrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtAccountsPayableSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDepositPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtDepositSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtAdvancePaymentPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtAdvancePaymentSummary = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtOtherPrice2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtOtherSummary2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell1 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell2 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell3 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell4 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell5 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell6 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell7 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell8 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell9 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.lblDept = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell11 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell12 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell13 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell14 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell15 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell16 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell18 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.LabelCell19 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.AssetPrice = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.DebtPrice = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.AssetSummary = New GrapeCity.Win.MultiRow.LabelCell()
        Me.DebtSummary = New GrapeCity.Win.MultiRow.LabelCell()
        Me.ID = New GrapeCity.Win.MultiRow.TextBoxCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtCashDepositPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtCashDepositSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtSecuritiesPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtSecuritiesSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtAccountsReceivablePrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtAccountsReceivableSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtBuildingPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtBuildingSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtFixturesPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtFixturesSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtRightPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtRightSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtOtherPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtOtherSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.AssetPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.AssetSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell18)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell19)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLoanPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLoanSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtAccountsPayablePrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtAccountsPayableSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDepositPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtDepositSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtAdvancePaymentPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtAdvancePaymentSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtOtherPrice2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtOtherSummary2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.DebtPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.DebtSummary)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell3)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell4)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell5)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell6)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell7)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell8)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell9)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.lblDept)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell11)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell12)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell13)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell14)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell15)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell16)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ID)
        Me.Row.Height = 336
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Width = 579
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.AddRange(New GrapeCity.Win.MultiRow.Cell() {Me.ColumnHeaderCell1, Me.ColumnHeaderCell2, Me.lblAsset})
        Me.ColumnHeaderSection1.Height = 21
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Width = 579
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(65, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(163, 21)
        Dim Style1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Style1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border1.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border1.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border1.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Style1.Border = Border1
        Style1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell1.Style = Style1
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.TabStop = False
        Me.ColumnHeaderCell1.Value = "価　　格"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(228, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(351, 21)
        Dim Style2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Style2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(CType(6, GrapeCity.Win.MultiRow.LineStyle), System.Drawing.Color.DimGray)
        Style2.Border = Border2
        Style2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell2.Style = Style2
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.TabStop = False
        Me.ColumnHeaderCell2.Value = "摘　　要"
        '
        'lblAsset
        '
        Me.lblAsset.Location = New System.Drawing.Point(0, 0)
        Me.lblAsset.Name = "lblAsset"
        Me.lblAsset.ReadOnly = False
        Me.lblAsset.Size = New System.Drawing.Size(65, 21)
        Dim Style3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.lblAsset.Style = Style3
        Me.lblAsset.TabIndex = 2
        Me.lblAsset.TabStop = False
        Me.lblAsset.Value = "資　　産"
        '
        'txtCashDepositPrice
        '
        Me.txtCashDepositPrice.DataField = "CashDepositPrice"
        Me.txtCashDepositPrice.Location = New System.Drawing.Point(65, 1)
        Me.txtCashDepositPrice.Name = "txtCashDepositPrice"
        Me.txtCashDepositPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style4.Format = "N0"
        Style4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style4.NullValue = "0"
        Style4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtCashDepositPrice.Style = Style4
        Me.txtCashDepositPrice.TabIndex = 0
        '
        'txtCashDepositSummary
        '
        Me.txtCashDepositSummary.DataField = "CashDepositSummary"
        Me.txtCashDepositSummary.Location = New System.Drawing.Point(228, 1)
        Me.txtCashDepositSummary.MaxLength = 50
        Me.txtCashDepositSummary.Name = "txtCashDepositSummary"
        Me.txtCashDepositSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtCashDepositSummary.Style = Style5
        Me.txtCashDepositSummary.TabIndex = 1
        '
        'txtSecuritiesPrice
        '
        Me.txtSecuritiesPrice.DataField = "SecuritiesPrice"
        Me.txtSecuritiesPrice.Location = New System.Drawing.Point(65, 22)
        Me.txtSecuritiesPrice.Name = "txtSecuritiesPrice"
        Me.txtSecuritiesPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style6.Format = "N0"
        Style6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style6.NullValue = "0"
        Style6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtSecuritiesPrice.Style = Style6
        Me.txtSecuritiesPrice.TabIndex = 2
        '
        'txtSecuritiesSummary
        '
        Me.txtSecuritiesSummary.DataField = "SecuritiesSummary"
        Me.txtSecuritiesSummary.Location = New System.Drawing.Point(228, 22)
        Me.txtSecuritiesSummary.MaxLength = 50
        Me.txtSecuritiesSummary.Name = "txtSecuritiesSummary"
        Me.txtSecuritiesSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style7.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtSecuritiesSummary.Style = Style7
        Me.txtSecuritiesSummary.TabIndex = 3
        '
        'txtAccountsReceivablePrice
        '
        Me.txtAccountsReceivablePrice.DataField = "AccountsReceivablePrice"
        Me.txtAccountsReceivablePrice.Location = New System.Drawing.Point(65, 43)
        Me.txtAccountsReceivablePrice.Name = "txtAccountsReceivablePrice"
        Me.txtAccountsReceivablePrice.Size = New System.Drawing.Size(163, 21)
        Dim Style8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style8.Format = "N0"
        Style8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style8.NullValue = "0"
        Style8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtAccountsReceivablePrice.Style = Style8
        Me.txtAccountsReceivablePrice.TabIndex = 4
        '
        'txtAccountsReceivableSummary
        '
        Me.txtAccountsReceivableSummary.DataField = "AccountsReceivableSummary"
        Me.txtAccountsReceivableSummary.Location = New System.Drawing.Point(228, 43)
        Me.txtAccountsReceivableSummary.MaxLength = 50
        Me.txtAccountsReceivableSummary.Name = "txtAccountsReceivableSummary"
        Me.txtAccountsReceivableSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtAccountsReceivableSummary.Style = Style9
        Me.txtAccountsReceivableSummary.TabIndex = 5
        '
        'txtLandPrice
        '
        Me.txtLandPrice.DataField = "LandPrice"
        Me.txtLandPrice.Location = New System.Drawing.Point(65, 64)
        Me.txtLandPrice.Name = "txtLandPrice"
        Me.txtLandPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style10.Format = "N0"
        Style10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style10.NullValue = "0"
        Style10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandPrice.Style = Style10
        Me.txtLandPrice.TabIndex = 6
        '
        'txtLandSummary
        '
        Me.txtLandSummary.DataField = "LandSummary"
        Me.txtLandSummary.Location = New System.Drawing.Point(228, 64)
        Me.txtLandSummary.MaxLength = 50
        Me.txtLandSummary.Name = "txtLandSummary"
        Me.txtLandSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style11.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtLandSummary.Style = Style11
        Me.txtLandSummary.TabIndex = 7
        '
        'txtBuildingPrice
        '
        Me.txtBuildingPrice.DataField = "BuildingPrice"
        Me.txtBuildingPrice.Location = New System.Drawing.Point(65, 85)
        Me.txtBuildingPrice.Name = "txtBuildingPrice"
        Me.txtBuildingPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style12.Format = "N0"
        Style12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style12.NullValue = "0"
        Style12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtBuildingPrice.Style = Style12
        Me.txtBuildingPrice.TabIndex = 8
        '
        'txtBuildingSummary
        '
        Me.txtBuildingSummary.DataField = "BuildingSummary"
        Me.txtBuildingSummary.Location = New System.Drawing.Point(228, 85)
        Me.txtBuildingSummary.MaxLength = 50
        Me.txtBuildingSummary.Name = "txtBuildingSummary"
        Me.txtBuildingSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style13.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtBuildingSummary.Style = Style13
        Me.txtBuildingSummary.TabIndex = 9
        '
        'txtFixturesPrice
        '
        Me.txtFixturesPrice.DataField = "FixturesPrice"
        Me.txtFixturesPrice.Location = New System.Drawing.Point(65, 106)
        Me.txtFixturesPrice.Name = "txtFixturesPrice"
        Me.txtFixturesPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style14.Format = "N0"
        Style14.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style14.NullValue = "0"
        Style14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtFixturesPrice.Style = Style14
        Me.txtFixturesPrice.TabIndex = 10
        '
        'txtFixturesSummary
        '
        Me.txtFixturesSummary.DataField = "FixturesSummary"
        Me.txtFixturesSummary.Location = New System.Drawing.Point(228, 106)
        Me.txtFixturesSummary.MaxLength = 50
        Me.txtFixturesSummary.Name = "txtFixturesSummary"
        Me.txtFixturesSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style15.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtFixturesSummary.Style = Style15
        Me.txtFixturesSummary.TabIndex = 11
        '
        'txtRightPrice
        '
        Me.txtRightPrice.DataField = "RightPrice"
        Me.txtRightPrice.Location = New System.Drawing.Point(65, 127)
        Me.txtRightPrice.Name = "txtRightPrice"
        Me.txtRightPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style16.Format = "N0"
        Style16.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style16.NullValue = "0"
        Style16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtRightPrice.Style = Style16
        Me.txtRightPrice.TabIndex = 12
        '
        'txtRightSummary
        '
        Me.txtRightSummary.DataField = "RightSummary"
        Me.txtRightSummary.Location = New System.Drawing.Point(228, 127)
        Me.txtRightSummary.MaxLength = 50
        Me.txtRightSummary.Name = "txtRightSummary"
        Me.txtRightSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style17.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtRightSummary.Style = Style17
        Me.txtRightSummary.TabIndex = 13
        '
        'txtOtherPrice
        '
        Me.txtOtherPrice.DataField = "OtherPrice"
        Me.txtOtherPrice.Location = New System.Drawing.Point(65, 148)
        Me.txtOtherPrice.Name = "txtOtherPrice"
        Me.txtOtherPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style18.Format = "N0"
        Style18.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style18.NullValue = "0"
        Style18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtOtherPrice.Style = Style18
        Me.txtOtherPrice.TabIndex = 14
        '
        'txtOtherSummary
        '
        Me.txtOtherSummary.DataField = "OtherSummary"
        Me.txtOtherSummary.Location = New System.Drawing.Point(228, 148)
        Me.txtOtherSummary.MaxLength = 50
        Me.txtOtherSummary.Name = "txtOtherSummary"
        Me.txtOtherSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style19.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtOtherSummary.Style = Style19
        Me.txtOtherSummary.TabIndex = 15
        '
        'txtLoanPrice
        '
        Me.txtLoanPrice.DataField = "LoanPrice"
        Me.txtLoanPrice.Location = New System.Drawing.Point(65, 211)
        Me.txtLoanPrice.Name = "txtLoanPrice"
        Me.txtLoanPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style20.Format = "N0"
        Style20.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style20.NullValue = "0"
        Style20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLoanPrice.Style = Style20
        Me.txtLoanPrice.TabIndex = 20
        '
        'txtLoanSummary
        '
        Me.txtLoanSummary.DataField = "LoanSummary"
        Me.txtLoanSummary.Location = New System.Drawing.Point(228, 211)
        Me.txtLoanSummary.MaxLength = 50
        Me.txtLoanSummary.Name = "txtLoanSummary"
        Me.txtLoanSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style21.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtLoanSummary.Style = Style21
        Me.txtLoanSummary.TabIndex = 21
        '
        'txtAccountsPayablePrice
        '
        Me.txtAccountsPayablePrice.DataField = "AccountsPayablePrice"
        Me.txtAccountsPayablePrice.Location = New System.Drawing.Point(65, 232)
        Me.txtAccountsPayablePrice.Name = "txtAccountsPayablePrice"
        Me.txtAccountsPayablePrice.Size = New System.Drawing.Size(163, 21)
        Dim Style22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style22.Format = "N0"
        Style22.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style22.NullValue = "0"
        Style22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtAccountsPayablePrice.Style = Style22
        Me.txtAccountsPayablePrice.TabIndex = 22
        '
        'txtAccountsPayableSummary
        '
        Me.txtAccountsPayableSummary.DataField = "AccountsPayableSummary"
        Me.txtAccountsPayableSummary.Location = New System.Drawing.Point(228, 232)
        Me.txtAccountsPayableSummary.MaxLength = 50
        Me.txtAccountsPayableSummary.Name = "txtAccountsPayableSummary"
        Me.txtAccountsPayableSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style23.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtAccountsPayableSummary.Style = Style23
        Me.txtAccountsPayableSummary.TabIndex = 23
        '
        'txtDepositPrice
        '
        Me.txtDepositPrice.DataField = "DepositPrice"
        Me.txtDepositPrice.Location = New System.Drawing.Point(65, 253)
        Me.txtDepositPrice.Name = "txtDepositPrice"
        Me.txtDepositPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style24.Format = "N0"
        Style24.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style24.NullValue = "0"
        Style24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtDepositPrice.Style = Style24
        Me.txtDepositPrice.TabIndex = 24
        '
        'txtDepositSummary
        '
        Me.txtDepositSummary.DataField = "DepositSummary"
        Me.txtDepositSummary.Location = New System.Drawing.Point(228, 253)
        Me.txtDepositSummary.MaxLength = 50
        Me.txtDepositSummary.Name = "txtDepositSummary"
        Me.txtDepositSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style25.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtDepositSummary.Style = Style25
        Me.txtDepositSummary.TabIndex = 25
        '
        'txtAdvancePaymentPrice
        '
        Me.txtAdvancePaymentPrice.DataField = "AdvancePaymentPrice"
        Me.txtAdvancePaymentPrice.Location = New System.Drawing.Point(65, 274)
        Me.txtAdvancePaymentPrice.Name = "txtAdvancePaymentPrice"
        Me.txtAdvancePaymentPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style26.Format = "N0"
        Style26.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style26.NullValue = "0"
        Style26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtAdvancePaymentPrice.Style = Style26
        Me.txtAdvancePaymentPrice.TabIndex = 26
        '
        'txtAdvancePaymentSummary
        '
        Me.txtAdvancePaymentSummary.DataField = "AdvancePaymentSummary"
        Me.txtAdvancePaymentSummary.Location = New System.Drawing.Point(228, 274)
        Me.txtAdvancePaymentSummary.MaxLength = 50
        Me.txtAdvancePaymentSummary.Name = "txtAdvancePaymentSummary"
        Me.txtAdvancePaymentSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style27.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtAdvancePaymentSummary.Style = Style27
        Me.txtAdvancePaymentSummary.TabIndex = 27
        '
        'txtOtherPrice2
        '
        Me.txtOtherPrice2.DataField = "OtherPrice2"
        Me.txtOtherPrice2.Location = New System.Drawing.Point(65, 295)
        Me.txtOtherPrice2.Name = "txtOtherPrice2"
        Me.txtOtherPrice2.Size = New System.Drawing.Size(163, 21)
        Dim Style28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style28.Format = "N0"
        Style28.ImeMode = System.Windows.Forms.ImeMode.Disable
        Style28.NullValue = "0"
        Style28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtOtherPrice2.Style = Style28
        Me.txtOtherPrice2.TabIndex = 28
        '
        'txtOtherSummary2
        '
        Me.txtOtherSummary2.DataField = "OtherSummary2"
        Me.txtOtherSummary2.Location = New System.Drawing.Point(228, 295)
        Me.txtOtherSummary2.MaxLength = 50
        Me.txtOtherSummary2.Name = "txtOtherSummary2"
        Me.txtOtherSummary2.Size = New System.Drawing.Size(351, 21)
        Dim Style29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style29.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Style29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.txtOtherSummary2.Style = Style29
        Me.txtOtherSummary2.TabIndex = 29
        '
        'LabelCell1
        '
        Me.LabelCell1.Location = New System.Drawing.Point(0, 1)
        Me.LabelCell1.Name = "LabelCell1"
        Me.LabelCell1.ReadOnly = False
        Me.LabelCell1.Size = New System.Drawing.Size(65, 21)
        Dim Style30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style30.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell1.Style = Style30
        Me.LabelCell1.TabIndex = 33
        Me.LabelCell1.TabStop = False
        Me.LabelCell1.Value = "現金貯金"
        '
        'LabelCell2
        '
        Me.LabelCell2.Location = New System.Drawing.Point(0, 22)
        Me.LabelCell2.Name = "LabelCell2"
        Me.LabelCell2.ReadOnly = False
        Me.LabelCell2.Size = New System.Drawing.Size(65, 21)
        Dim Style31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style31.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell2.Style = Style31
        Me.LabelCell2.TabIndex = 34
        Me.LabelCell2.TabStop = False
        Me.LabelCell2.Value = "有価証券"
        '
        'LabelCell3
        '
        Me.LabelCell3.Location = New System.Drawing.Point(0, 43)
        Me.LabelCell3.Name = "LabelCell3"
        Me.LabelCell3.ReadOnly = False
        Me.LabelCell3.Size = New System.Drawing.Size(65, 21)
        Dim Style32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style32.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell3.Style = Style32
        Me.LabelCell3.TabIndex = 35
        Me.LabelCell3.TabStop = False
        Me.LabelCell3.Value = "未 収 金"
        '
        'LabelCell4
        '
        Me.LabelCell4.Location = New System.Drawing.Point(0, 64)
        Me.LabelCell4.Name = "LabelCell4"
        Me.LabelCell4.ReadOnly = False
        Me.LabelCell4.Size = New System.Drawing.Size(65, 21)
        Dim Style33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style33.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style33.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell4.Style = Style33
        Me.LabelCell4.TabIndex = 36
        Me.LabelCell4.TabStop = False
        Me.LabelCell4.Value = "土　　地"
        '
        'LabelCell5
        '
        Me.LabelCell5.Location = New System.Drawing.Point(0, 85)
        Me.LabelCell5.Name = "LabelCell5"
        Me.LabelCell5.ReadOnly = False
        Me.LabelCell5.Size = New System.Drawing.Size(65, 21)
        Dim Style34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style34.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style34.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style34.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell5.Style = Style34
        Me.LabelCell5.TabIndex = 37
        Me.LabelCell5.TabStop = False
        Me.LabelCell5.Value = "建　　物"
        '
        'LabelCell6
        '
        Me.LabelCell6.Location = New System.Drawing.Point(0, 106)
        Me.LabelCell6.Name = "LabelCell6"
        Me.LabelCell6.ReadOnly = False
        Me.LabelCell6.Size = New System.Drawing.Size(65, 21)
        Dim Style35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style35.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style35.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style35.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell6.Style = Style35
        Me.LabelCell6.TabIndex = 38
        Me.LabelCell6.TabStop = False
        Me.LabelCell6.Value = "備　　品"
        '
        'LabelCell7
        '
        Me.LabelCell7.Location = New System.Drawing.Point(0, 127)
        Me.LabelCell7.Name = "LabelCell7"
        Me.LabelCell7.ReadOnly = False
        Me.LabelCell7.Size = New System.Drawing.Size(65, 21)
        Dim Style36 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style36.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style36.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style36.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell7.Style = Style36
        Me.LabelCell7.TabIndex = 39
        Me.LabelCell7.TabStop = False
        Me.LabelCell7.Value = "権　　利"
        '
        'LabelCell8
        '
        Me.LabelCell8.Location = New System.Drawing.Point(0, 148)
        Me.LabelCell8.Name = "LabelCell8"
        Me.LabelCell8.ReadOnly = False
        Me.LabelCell8.Size = New System.Drawing.Size(65, 21)
        Dim Style37 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style37.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style37.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style37.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell8.Style = Style37
        Me.LabelCell8.TabIndex = 40
        Me.LabelCell8.TabStop = False
        Me.LabelCell8.Value = "そ の 他"
        '
        'LabelCell9
        '
        Me.LabelCell9.Location = New System.Drawing.Point(0, 169)
        Me.LabelCell9.Name = "LabelCell9"
        Me.LabelCell9.ReadOnly = False
        Me.LabelCell9.Size = New System.Drawing.Size(65, 21)
        Dim Style38 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style38.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style38.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style38.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell9.Style = Style38
        Me.LabelCell9.TabIndex = 41
        Me.LabelCell9.TabStop = False
        Me.LabelCell9.Value = "総 資 産"
        '
        'lblDept
        '
        Me.lblDept.Location = New System.Drawing.Point(0, 190)
        Me.lblDept.Name = "lblDept"
        Me.lblDept.ReadOnly = False
        Me.lblDept.Size = New System.Drawing.Size(65, 21)
        Dim Style39 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style39.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style39.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style39.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.lblDept.Style = Style39
        Me.lblDept.TabIndex = 42
        Me.lblDept.TabStop = False
        Me.lblDept.Value = "負　　債"
        '
        'LabelCell11
        '
        Me.LabelCell11.Location = New System.Drawing.Point(0, 211)
        Me.LabelCell11.Name = "LabelCell11"
        Me.LabelCell11.ReadOnly = False
        Me.LabelCell11.Size = New System.Drawing.Size(65, 21)
        Dim Style40 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style40.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style40.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style40.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell11.Style = Style40
        Me.LabelCell11.TabIndex = 43
        Me.LabelCell11.TabStop = False
        Me.LabelCell11.Value = "借 入 金"
        '
        'LabelCell12
        '
        Me.LabelCell12.Location = New System.Drawing.Point(0, 232)
        Me.LabelCell12.Name = "LabelCell12"
        Me.LabelCell12.ReadOnly = False
        Me.LabelCell12.Size = New System.Drawing.Size(65, 21)
        Dim Style41 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style41.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style41.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style41.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell12.Style = Style41
        Me.LabelCell12.TabIndex = 44
        Me.LabelCell12.TabStop = False
        Me.LabelCell12.Value = "未 払 金"
        '
        'LabelCell13
        '
        Me.LabelCell13.Location = New System.Drawing.Point(0, 253)
        Me.LabelCell13.Name = "LabelCell13"
        Me.LabelCell13.ReadOnly = False
        Me.LabelCell13.Size = New System.Drawing.Size(65, 21)
        Dim Style42 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style42.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style42.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style42.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell13.Style = Style42
        Me.LabelCell13.TabIndex = 45
        Me.LabelCell13.TabStop = False
        Me.LabelCell13.Value = "預 り 金"
        '
        'LabelCell14
        '
        Me.LabelCell14.Location = New System.Drawing.Point(0, 274)
        Me.LabelCell14.Name = "LabelCell14"
        Me.LabelCell14.ReadOnly = False
        Me.LabelCell14.Size = New System.Drawing.Size(65, 21)
        Dim Style43 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style43.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style43.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style43.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell14.Style = Style43
        Me.LabelCell14.TabIndex = 46
        Me.LabelCell14.TabStop = False
        Me.LabelCell14.Value = "前 受 金"
        '
        'LabelCell15
        '
        Me.LabelCell15.Location = New System.Drawing.Point(0, 295)
        Me.LabelCell15.Name = "LabelCell15"
        Me.LabelCell15.ReadOnly = False
        Me.LabelCell15.Size = New System.Drawing.Size(65, 21)
        Dim Style44 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style44.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style44.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style44.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell15.Style = Style44
        Me.LabelCell15.TabIndex = 47
        Me.LabelCell15.TabStop = False
        Me.LabelCell15.Value = "そ の 他"
        '
        'LabelCell16
        '
        Me.LabelCell16.Location = New System.Drawing.Point(0, 316)
        Me.LabelCell16.Name = "LabelCell16"
        Me.LabelCell16.ReadOnly = False
        Me.LabelCell16.Size = New System.Drawing.Size(65, 21)
        Dim Style45 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style45.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style45.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style45.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell16.Style = Style45
        Me.LabelCell16.TabIndex = 48
        Me.LabelCell16.TabStop = False
        Me.LabelCell16.Value = "負 債 計"
        '
        'LabelCell18
        '
        Me.LabelCell18.Location = New System.Drawing.Point(65, 190)
        Me.LabelCell18.Name = "LabelCell18"
        Me.LabelCell18.ReadOnly = False
        Me.LabelCell18.Size = New System.Drawing.Size(163, 21)
        Dim Style46 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style46.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style46.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style46.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell18.Style = Style46
        Me.LabelCell18.TabIndex = 18
        Me.LabelCell18.TabStop = False
        Me.LabelCell18.Value = "価　　格"
        '
        'LabelCell19
        '
        Me.LabelCell19.Location = New System.Drawing.Point(228, 190)
        Me.LabelCell19.Name = "LabelCell19"
        Me.LabelCell19.ReadOnly = False
        Me.LabelCell19.Size = New System.Drawing.Size(351, 21)
        Dim Style47 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style47.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Style47.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style47.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.LabelCell19.Style = Style47
        Me.LabelCell19.TabIndex = 19
        Me.LabelCell19.TabStop = False
        Me.LabelCell19.Value = "摘　　要"
        '
        'AssetPrice
        '
        Dim ExpressionObj As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression()
        ExpressionObj.ExpressionString = "txtCashDepositPrice + txtSecuritiesPrice + txtAccountsReceivablePrice + txtLandP" & "rice + txtBuildingPrice + txtFixturesPrice + txtRightPrice + txtOtherPrice"
        Me.AssetPrice.Calculation = ExpressionObj
        Me.AssetPrice.Location = New System.Drawing.Point(65, 169)
        Me.AssetPrice.Name = "AssetPrice"
        Me.AssetPrice.ReadOnly = False
        Me.AssetPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style48 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style48.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Style48.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style48.Format = "N0"
        Style48.NullValue = "0"
        Style48.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.AssetPrice.Style = Style48
        Me.AssetPrice.TabIndex = 16
        Me.AssetPrice.TabStop = False
        '
        'DebtPrice
        '
        Dim ExpressionObj1 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression()
        ExpressionObj1.ExpressionString = "txtLoanPrice + txtAccountsPayablePrice + txtDepositPrice + txtAdvancePaymentPric" & "e + txtOtherPrice2"
        Me.DebtPrice.Calculation = ExpressionObj1
        Me.DebtPrice.DataField = "DebtPrice"
        Me.DebtPrice.Location = New System.Drawing.Point(65, 316)
        Me.DebtPrice.Name = "DebtPrice"
        Me.DebtPrice.ReadOnly = False
        Me.DebtPrice.Size = New System.Drawing.Size(163, 21)
        Dim Style49 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style49.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Style49.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style49.Format = "N0"
        Style49.NullValue = "0"
        Style49.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.DebtPrice.Style = Style49
        Me.DebtPrice.TabIndex = 30
        Me.DebtPrice.TabStop = False
        '
        'AssetSummary
        '
        Me.AssetSummary.DataField = "AssetSummary"
        Me.AssetSummary.Location = New System.Drawing.Point(228, 169)
        Me.AssetSummary.Name = "AssetSummary"
        Me.AssetSummary.ReadOnly = False
        Me.AssetSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style50 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style50.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Style50.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style50.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.AssetSummary.Style = Style50
        Me.AssetSummary.TabIndex = 17
        Me.AssetSummary.TabStop = False
        '
        'DebtSummary
        '
        Me.DebtSummary.DataField = "DebtSummary"
        Me.DebtSummary.Location = New System.Drawing.Point(228, 316)
        Me.DebtSummary.Name = "DebtSummary"
        Me.DebtSummary.ReadOnly = False
        Me.DebtSummary.Size = New System.Drawing.Size(351, 21)
        Dim Style51 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style51.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Style51.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style51.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.DebtSummary.Style = Style51
        Me.DebtSummary.TabIndex = 31
        Me.DebtSummary.TabStop = False
        '
        'ID
        '
        Me.ID.DataField = "ID"
        Me.ID.Location = New System.Drawing.Point(0, 0)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(21, 21)
        Dim Style52 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Style52.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Style52.Format = ""
        Style52.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.ID.Style = Style52
        Me.ID.TabIndex = 49
        Me.ID.TabStop = False
        Me.ID.Visible = False
        '
        'mrowAddAssetRecord
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 357
        Me.Width = 579

    End Sub
    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private txtCashDepositPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtCashDepositSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtSecuritiesPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtSecuritiesSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtAccountsReceivablePrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtAccountsReceivableSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtBuildingPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtBuildingSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtFixturesPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtFixturesSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtRightPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtRightSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtOtherPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtOtherSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLoanPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLoanSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtAccountsPayablePrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtAccountsPayableSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDepositPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtDepositSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtAdvancePaymentPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtAdvancePaymentSummary As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtOtherPrice2 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtOtherSummary2 As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents LabelCell1 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell2 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell3 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell4 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell5 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell6 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell7 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell8 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell9 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents lblDept As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell11 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell12 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell13 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell14 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell15 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell16 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell18 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents LabelCell19 As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents lblAsset As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents AssetPrice As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents AssetSummary As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents DebtPrice As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents DebtSummary As GrapeCity.Win.MultiRow.LabelCell
    Private WithEvents ID As GrapeCity.Win.MultiRow.TextBoxCell
End Class
