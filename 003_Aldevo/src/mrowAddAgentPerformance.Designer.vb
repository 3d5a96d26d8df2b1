<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class mrowAddAgentPerformance
    Inherits GrapeCity.Win.MultiRow.Template

    'Template overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Template デザイナーで必要です。
    'Template デザイナーを使用して変更できます。      
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle36 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle37 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle38 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle39 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border22 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle40 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border23 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle41 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border24 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle42 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border25 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle43 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border26 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle44 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border27 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle45 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border28 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle46 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border29 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle47 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border30 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle48 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border31 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle49 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border32 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle50 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border33 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle51 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border34 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle52 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border35 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle53 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle54 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border36 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle55 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border37 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Expression1 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression()
        Dim CellStyle56 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Expression2 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression()
        Dim CellStyle57 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Expression3 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression()
        Dim CellStyle58 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Expression4 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression()
        Dim CellStyle59 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Expression5 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression()
        Dim CellStyle60 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Expression6 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression()
        Dim CellStyle61 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border38 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Expression7 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression()
        Dim CellStyle62 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border39 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle63 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle64 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle65 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle66 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle67 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle68 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle69 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle70 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle71 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle72 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle73 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle74 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle75 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim CellStyle76 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell16 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell17 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell18 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell19 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell20 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell21 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell()
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        Me.PeriodFrom = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandNumberTrade = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandFeeTrade = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtBuildNumberTrade = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtBuildPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtBuildFeeTrade = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandBuildNumberTrade = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandBuildPrice = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandBuildFeeTrade = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtOrder = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.PeriodTo = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandNumberExchange = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandFeeExchange = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtBuildNumberExchange = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtBuildFeeExchange = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandBuildNumberExchange = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandBuildFeeExchange = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell32 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandNumberLendBorrow = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell35 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandFeeLendBorrow = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtBuildNumberLendBorrow = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell38 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtBuildFeeLendBorrow = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandBuildNumberLendBorrow = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell41 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.txtLandBuildFeeLendBorrow = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.TextBoxCell44 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Me.HeaderCell1 = New GrapeCity.Win.MultiRow.HeaderCell()
        Me.HeaderCell2 = New GrapeCity.Win.MultiRow.HeaderCell()
        Me.HeaderCell3 = New GrapeCity.Win.MultiRow.HeaderCell()
        Me.ID = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.HeaderCell4 = New GrapeCity.Win.MultiRow.HeaderCell()
        Me.HeaderCell5 = New GrapeCity.Win.MultiRow.HeaderCell()
        Me.txtNumberTrade = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.txtPrice = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.txtFeeTrade = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.txtNumberExchange = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.txtFeeExchange = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.txtNumberLendBorrow = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.txtFeeLendBorrow = New GrapeCity.Win.MultiRow.SummaryCell()
        Me.cmbPeriodFromNengo = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.txtPeriodYear1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell1 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtPeriodMonth1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell2 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtPeriodDay1 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell3 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.cmbPeriodToNengo = New GrapeCity.Win.MultiRow.ComboBoxCell()
        Me.txtPeriodYear2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell4 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtPeriodMonth2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell5 = New GrapeCity.Win.MultiRow.LabelCell()
        Me.txtPeriodDay2 = New GrapeCity.Win.MultiRow.TextBoxCell()
        Me.LabelCell6 = New GrapeCity.Win.MultiRow.LabelCell()
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.RowHeaderCell1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ID)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtOrder)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.cmbPeriodFromNengo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.PeriodFrom)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtPeriodYear1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.cmbPeriodToNengo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.PeriodTo)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtPeriodYear2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TextBoxCell32)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell4)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtPeriodMonth1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtPeriodMonth2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell5)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtPeriodDay1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtPeriodDay2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell3)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.LabelCell6)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.HeaderCell4)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.HeaderCell5)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.HeaderCell1)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.HeaderCell2)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.HeaderCell3)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandNumberTrade)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandNumberExchange)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandNumberLendBorrow)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TextBoxCell35)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandFeeTrade)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandFeeExchange)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandFeeLendBorrow)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtBuildNumberTrade)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtBuildNumberExchange)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtBuildNumberLendBorrow)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtBuildPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TextBoxCell38)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtBuildFeeTrade)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtBuildFeeExchange)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtBuildFeeLendBorrow)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandBuildNumberTrade)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandBuildNumberExchange)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandBuildNumberLendBorrow)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandBuildPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TextBoxCell41)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandBuildFeeTrade)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandBuildFeeExchange)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtLandBuildFeeLendBorrow)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtNumberTrade)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtNumberExchange)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtNumberLendBorrow)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtPrice)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.TextBoxCell44)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtFeeTrade)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtFeeExchange)
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.txtFeeLendBorrow)
        Me.Row.Height = 63
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Width = 1120
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell5)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell8)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell11)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell14)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell16)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell17)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell18)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell19)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell20)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell21)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.CornerHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell4)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell6)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell7)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell9)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell10)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell12)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.ColumnHeaderCell13)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 63
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Width = 1120
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(280, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(200, 21)
        CellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border1.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border1.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border1.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border1.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle1.Border = Border1
        CellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell5.Style = CellStyle1
        Me.ColumnHeaderCell5.TabIndex = 4
        Me.ColumnHeaderCell5.Value = "宅地"
        '
        'ColumnHeaderCell8
        '
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(480, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(200, 21)
        CellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle2.Border = Border2
        CellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell8.Style = CellStyle2
        Me.ColumnHeaderCell8.TabIndex = 7
        Me.ColumnHeaderCell8.Value = "建物"
        '
        'ColumnHeaderCell11
        '
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(680, 0)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(200, 21)
        CellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border3.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle3.Border = Border3
        CellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell11.Style = CellStyle3
        Me.ColumnHeaderCell11.TabIndex = 10
        Me.ColumnHeaderCell11.Value = "宅地及び建物"
        '
        'ColumnHeaderCell14
        '
        Me.ColumnHeaderCell14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(880, 0)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(240, 21)
        CellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border4.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle4.Border = Border4
        CellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell14.Style = CellStyle4
        Me.ColumnHeaderCell14.TabIndex = 13
        Me.ColumnHeaderCell14.Value = "合計"
        '
        'ColumnHeaderCell16
        '
        Me.ColumnHeaderCell16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell16.Location = New System.Drawing.Point(22, 0)
        Me.ColumnHeaderCell16.Name = "ColumnHeaderCell16"
        Me.ColumnHeaderCell16.Size = New System.Drawing.Size(27, 63)
        CellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border5.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle5.Border = Border5
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell16.Style = CellStyle5
        Me.ColumnHeaderCell16.TabIndex = 15
        Me.ColumnHeaderCell16.Value = "順番"
        '
        'ColumnHeaderCell17
        '
        Me.ColumnHeaderCell17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell17.Location = New System.Drawing.Point(49, 0)
        Me.ColumnHeaderCell17.Name = "ColumnHeaderCell17"
        Me.ColumnHeaderCell17.Size = New System.Drawing.Size(170, 63)
        CellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border6.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle6.Border = Border6
        CellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell17.Style = CellStyle6
        Me.ColumnHeaderCell17.TabIndex = 16
        Me.ColumnHeaderCell17.Value = "期間"
        '
        'ColumnHeaderCell18
        '
        Me.ColumnHeaderCell18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell18.Location = New System.Drawing.Point(219, 0)
        Me.ColumnHeaderCell18.Name = "ColumnHeaderCell18"
        Me.ColumnHeaderCell18.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Both
        Me.ColumnHeaderCell18.Size = New System.Drawing.Size(61, 63)
        CellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.DiagonalDown = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle7.Border = Border7
        CellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ColumnHeaderCell18.Style = CellStyle7
        Me.ColumnHeaderCell18.TabIndex = 17
        Me.ColumnHeaderCell18.Value = "　　内容" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "種類"
        '
        'ColumnHeaderCell19
        '
        Me.ColumnHeaderCell19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell19.Location = New System.Drawing.Point(280, 21)
        Me.ColumnHeaderCell19.Name = "ColumnHeaderCell19"
        Me.ColumnHeaderCell19.Size = New System.Drawing.Size(50, 42)
        CellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle8.Border = Border8
        CellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell19.Style = CellStyle8
        Me.ColumnHeaderCell19.TabIndex = 18
        Me.ColumnHeaderCell19.Value = "件数"
        '
        'ColumnHeaderCell20
        '
        Me.ColumnHeaderCell20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell20.Location = New System.Drawing.Point(330, 21)
        Me.ColumnHeaderCell20.Name = "ColumnHeaderCell20"
        Me.ColumnHeaderCell20.Size = New System.Drawing.Size(80, 42)
        CellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border9.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle9.Border = Border9
        CellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell20.Style = CellStyle9
        Me.ColumnHeaderCell20.TabIndex = 19
        Me.ColumnHeaderCell20.Value = "価格" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（千円）"
        '
        'ColumnHeaderCell21
        '
        Me.ColumnHeaderCell21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell21.Location = New System.Drawing.Point(410, 21)
        Me.ColumnHeaderCell21.Name = "ColumnHeaderCell21"
        Me.ColumnHeaderCell21.Size = New System.Drawing.Size(70, 42)
        CellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border10.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle10.Border = Border10
        CellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell21.Style = CellStyle10
        Me.ColumnHeaderCell21.TabIndex = 20
        Me.ColumnHeaderCell21.Value = "手数料" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（千円）"
        '
        'CornerHeaderCell1
        '
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(22, 63)
        Me.CornerHeaderCell1.TabIndex = 45
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(480, 21)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(50, 42)
        CellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border11.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border11.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border11.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border11.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle11.Border = Border11
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell1.Style = CellStyle11
        Me.ColumnHeaderCell1.TabIndex = 46
        Me.ColumnHeaderCell1.Value = "件数"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(530, 21)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(80, 42)
        CellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border12.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border12.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border12.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border12.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle12.Border = Border12
        CellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell2.Style = CellStyle12
        Me.ColumnHeaderCell2.TabIndex = 47
        Me.ColumnHeaderCell2.Value = "価格" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（千円）"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(610, 21)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(70, 42)
        CellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border13.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border13.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border13.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border13.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle13.Border = Border13
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell4.Style = CellStyle13
        Me.ColumnHeaderCell4.TabIndex = 48
        Me.ColumnHeaderCell4.Value = "手数料" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（千円）"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(680, 21)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(50, 42)
        CellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border14.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border14.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border14.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border14.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle14.Border = Border14
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell6.Style = CellStyle14
        Me.ColumnHeaderCell6.TabIndex = 49
        Me.ColumnHeaderCell6.Value = "件数"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(730, 21)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(80, 42)
        CellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border15.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border15.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border15.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border15.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle15.Border = Border15
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell7.Style = CellStyle15
        Me.ColumnHeaderCell7.TabIndex = 50
        Me.ColumnHeaderCell7.Value = "価格" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（千円）"
        '
        'ColumnHeaderCell9
        '
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(810, 21)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(70, 42)
        CellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border16.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border16.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border16.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border16.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle16.Border = Border16
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell9.Style = CellStyle16
        Me.ColumnHeaderCell9.TabIndex = 51
        Me.ColumnHeaderCell9.Value = "手数料" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（千円）"
        '
        'ColumnHeaderCell10
        '
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(880, 21)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(63, 42)
        CellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border17.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border17.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border17.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border17.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle17.Border = Border17
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell10.Style = CellStyle17
        Me.ColumnHeaderCell10.TabIndex = 52
        Me.ColumnHeaderCell10.Value = "件数"
        '
        'ColumnHeaderCell12
        '
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(943, 21)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(89, 42)
        CellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border18.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border18.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border18.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border18.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle18.Border = Border18
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell12.Style = CellStyle18
        Me.ColumnHeaderCell12.TabIndex = 53
        Me.ColumnHeaderCell12.Value = "価格" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（千円）"
        '
        'ColumnHeaderCell13
        '
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(1032, 21)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(88, 42)
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border19.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border19.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border19.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border19.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle19.Border = Border19
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell13.Style = CellStyle19
        Me.ColumnHeaderCell13.TabIndex = 54
        Me.ColumnHeaderCell13.Value = "手数料" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（千円）"
        '
        'PeriodFrom
        '
        Me.PeriodFrom.DataField = "PeriodFrom"
        Me.PeriodFrom.Location = New System.Drawing.Point(49, 0)
        Me.PeriodFrom.Name = "PeriodFrom"
        Me.PeriodFrom.Size = New System.Drawing.Size(136, 21)
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.Format = "ggyy""年""MM""月""dd""日"""
        Me.PeriodFrom.Style = CellStyle20
        Me.PeriodFrom.TabIndex = 1
        Me.PeriodFrom.Visible = False
        '
        'txtLandNumberTrade
        '
        Me.txtLandNumberTrade.DataField = "LandNumberTrade"
        Me.txtLandNumberTrade.Location = New System.Drawing.Point(280, 0)
        Me.txtLandNumberTrade.Name = "txtLandNumberTrade"
        Me.txtLandNumberTrade.Size = New System.Drawing.Size(50, 21)
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandNumberTrade.Style = CellStyle21
        Me.txtLandNumberTrade.TabIndex = 7
        '
        'txtLandPrice
        '
        Me.txtLandPrice.DataField = "LandPrice"
        Me.txtLandPrice.Location = New System.Drawing.Point(330, 0)
        Me.txtLandPrice.Name = "txtLandPrice"
        Me.txtLandPrice.Size = New System.Drawing.Size(80, 42)
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.Format = "N0"
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandPrice.Style = CellStyle22
        Me.txtLandPrice.TabIndex = 10
        '
        'txtLandFeeTrade
        '
        Me.txtLandFeeTrade.DataField = "LandFeeTrade"
        Me.txtLandFeeTrade.Location = New System.Drawing.Point(410, 0)
        Me.txtLandFeeTrade.Name = "txtLandFeeTrade"
        Me.txtLandFeeTrade.Size = New System.Drawing.Size(70, 21)
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.Format = "N0"
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandFeeTrade.Style = CellStyle23
        Me.txtLandFeeTrade.TabIndex = 11
        '
        'txtBuildNumberTrade
        '
        Me.txtBuildNumberTrade.DataField = "BuildNumberTrade"
        Me.txtBuildNumberTrade.Location = New System.Drawing.Point(480, 0)
        Me.txtBuildNumberTrade.Name = "txtBuildNumberTrade"
        Me.txtBuildNumberTrade.Size = New System.Drawing.Size(50, 21)
        CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtBuildNumberTrade.Style = CellStyle24
        Me.txtBuildNumberTrade.TabIndex = 14
        '
        'txtBuildPrice
        '
        Me.txtBuildPrice.DataField = "BuildPrice"
        Me.txtBuildPrice.Location = New System.Drawing.Point(530, 0)
        Me.txtBuildPrice.Name = "txtBuildPrice"
        Me.txtBuildPrice.Size = New System.Drawing.Size(80, 42)
        CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle25.Format = "N0"
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtBuildPrice.Style = CellStyle25
        Me.txtBuildPrice.TabIndex = 17
        '
        'txtBuildFeeTrade
        '
        Me.txtBuildFeeTrade.DataField = "BuildFeeTrade"
        Me.txtBuildFeeTrade.Location = New System.Drawing.Point(610, 0)
        Me.txtBuildFeeTrade.Name = "txtBuildFeeTrade"
        Me.txtBuildFeeTrade.Size = New System.Drawing.Size(70, 21)
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.Format = "N0"
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtBuildFeeTrade.Style = CellStyle26
        Me.txtBuildFeeTrade.TabIndex = 18
        '
        'txtLandBuildNumberTrade
        '
        Me.txtLandBuildNumberTrade.DataField = "LandBuildNumberTrade"
        Me.txtLandBuildNumberTrade.Location = New System.Drawing.Point(680, 0)
        Me.txtLandBuildNumberTrade.Name = "txtLandBuildNumberTrade"
        Me.txtLandBuildNumberTrade.Size = New System.Drawing.Size(50, 21)
        CellStyle27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandBuildNumberTrade.Style = CellStyle27
        Me.txtLandBuildNumberTrade.TabIndex = 21
        '
        'txtLandBuildPrice
        '
        Me.txtLandBuildPrice.DataField = "LandBuildPrice"
        Me.txtLandBuildPrice.Location = New System.Drawing.Point(730, 0)
        Me.txtLandBuildPrice.Name = "txtLandBuildPrice"
        Me.txtLandBuildPrice.Size = New System.Drawing.Size(80, 42)
        CellStyle28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle28.Format = "N0"
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandBuildPrice.Style = CellStyle28
        Me.txtLandBuildPrice.TabIndex = 24
        '
        'txtLandBuildFeeTrade
        '
        Me.txtLandBuildFeeTrade.DataField = "LandBuildFeeTrade"
        Me.txtLandBuildFeeTrade.Location = New System.Drawing.Point(810, 0)
        Me.txtLandBuildFeeTrade.Name = "txtLandBuildFeeTrade"
        Me.txtLandBuildFeeTrade.Size = New System.Drawing.Size(70, 21)
        CellStyle29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle29.Format = "N0"
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandBuildFeeTrade.Style = CellStyle29
        Me.txtLandBuildFeeTrade.TabIndex = 25
        '
        'txtOrder
        '
        Me.txtOrder.DataField = "Order"
        Me.txtOrder.Location = New System.Drawing.Point(22, 0)
        Me.txtOrder.Name = "txtOrder"
        Me.txtOrder.Size = New System.Drawing.Size(27, 63)
        Border20.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border20.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border20.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border20.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle30.Border = Border20
        CellStyle30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.txtOrder.Style = CellStyle30
        Me.txtOrder.TabIndex = 0
        '
        'PeriodTo
        '
        Me.PeriodTo.DataField = "PeriodTo"
        Me.PeriodTo.Location = New System.Drawing.Point(49, 21)
        Me.PeriodTo.Name = "PeriodTo"
        Me.PeriodTo.Size = New System.Drawing.Size(136, 21)
        CellStyle31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle31.Format = "ggyy""年""MM""月""dd""日"""
        Me.PeriodTo.Style = CellStyle31
        Me.PeriodTo.TabIndex = 2
        Me.PeriodTo.Visible = False
        '
        'txtLandNumberExchange
        '
        Me.txtLandNumberExchange.DataField = "LandNumberExchange"
        Me.txtLandNumberExchange.Location = New System.Drawing.Point(280, 21)
        Me.txtLandNumberExchange.Name = "txtLandNumberExchange"
        Me.txtLandNumberExchange.Size = New System.Drawing.Size(50, 21)
        CellStyle32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandNumberExchange.Style = CellStyle32
        Me.txtLandNumberExchange.TabIndex = 8
        '
        'txtLandFeeExchange
        '
        Me.txtLandFeeExchange.DataField = "LandFeeExchange"
        Me.txtLandFeeExchange.Location = New System.Drawing.Point(410, 21)
        Me.txtLandFeeExchange.Name = "txtLandFeeExchange"
        Me.txtLandFeeExchange.Size = New System.Drawing.Size(70, 21)
        CellStyle33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle33.Format = "N0"
        CellStyle33.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandFeeExchange.Style = CellStyle33
        Me.txtLandFeeExchange.TabIndex = 12
        '
        'txtBuildNumberExchange
        '
        Me.txtBuildNumberExchange.DataField = "BuildNumberExchange"
        Me.txtBuildNumberExchange.Location = New System.Drawing.Point(480, 21)
        Me.txtBuildNumberExchange.Name = "txtBuildNumberExchange"
        Me.txtBuildNumberExchange.Size = New System.Drawing.Size(50, 21)
        CellStyle34.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle34.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtBuildNumberExchange.Style = CellStyle34
        Me.txtBuildNumberExchange.TabIndex = 15
        '
        'txtBuildFeeExchange
        '
        Me.txtBuildFeeExchange.DataField = "BuildFeeExchange"
        Me.txtBuildFeeExchange.Location = New System.Drawing.Point(610, 21)
        Me.txtBuildFeeExchange.Name = "txtBuildFeeExchange"
        Me.txtBuildFeeExchange.Size = New System.Drawing.Size(70, 21)
        CellStyle35.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle35.Format = "N0"
        CellStyle35.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtBuildFeeExchange.Style = CellStyle35
        Me.txtBuildFeeExchange.TabIndex = 19
        '
        'txtLandBuildNumberExchange
        '
        Me.txtLandBuildNumberExchange.DataField = "LandBuildNumberExchange"
        Me.txtLandBuildNumberExchange.Location = New System.Drawing.Point(680, 21)
        Me.txtLandBuildNumberExchange.Name = "txtLandBuildNumberExchange"
        Me.txtLandBuildNumberExchange.Size = New System.Drawing.Size(50, 21)
        CellStyle36.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle36.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandBuildNumberExchange.Style = CellStyle36
        Me.txtLandBuildNumberExchange.TabIndex = 22
        '
        'txtLandBuildFeeExchange
        '
        Me.txtLandBuildFeeExchange.DataField = "LandBuildFeeExchange"
        Me.txtLandBuildFeeExchange.Location = New System.Drawing.Point(810, 21)
        Me.txtLandBuildFeeExchange.Name = "txtLandBuildFeeExchange"
        Me.txtLandBuildFeeExchange.Size = New System.Drawing.Size(70, 21)
        CellStyle37.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle37.Format = "N0"
        CellStyle37.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandBuildFeeExchange.Style = CellStyle37
        Me.txtLandBuildFeeExchange.TabIndex = 26
        '
        'TextBoxCell32
        '
        Me.TextBoxCell32.Location = New System.Drawing.Point(49, 42)
        Me.TextBoxCell32.Name = "TextBoxCell32"
        Me.TextBoxCell32.ReadOnly = True
        Me.TextBoxCell32.Size = New System.Drawing.Size(170, 21)
        Border21.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border21.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border21.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border21.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle38.Border = Border21
        CellStyle38.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle38.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.TextBoxCell32.Style = CellStyle38
        Me.TextBoxCell32.TabIndex = 31
        Me.TextBoxCell32.TabStop = False
        Me.TextBoxCell32.Value = "の1年間"
        '
        'txtLandNumberLendBorrow
        '
        Me.txtLandNumberLendBorrow.DataField = "LandNumberLendBorrow"
        Me.txtLandNumberLendBorrow.Location = New System.Drawing.Point(280, 42)
        Me.txtLandNumberLendBorrow.Name = "txtLandNumberLendBorrow"
        Me.txtLandNumberLendBorrow.Size = New System.Drawing.Size(50, 21)
        Border22.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border22.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border22.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border22.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle39.Border = Border22
        CellStyle39.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle39.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandNumberLendBorrow.Style = CellStyle39
        Me.txtLandNumberLendBorrow.TabIndex = 9
        '
        'TextBoxCell35
        '
        Me.TextBoxCell35.Location = New System.Drawing.Point(330, 42)
        Me.TextBoxCell35.Name = "TextBoxCell35"
        Me.TextBoxCell35.ReadOnly = True
        Border23.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border23.DiagonalDown = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border23.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border23.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border23.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle40.Border = Border23
        CellStyle40.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxCell35.Style = CellStyle40
        Me.TextBoxCell35.TabIndex = 34
        Me.TextBoxCell35.TabStop = False
        '
        'txtLandFeeLendBorrow
        '
        Me.txtLandFeeLendBorrow.DataField = "LandFeeLendBorrow"
        Me.txtLandFeeLendBorrow.Location = New System.Drawing.Point(410, 42)
        Me.txtLandFeeLendBorrow.Name = "txtLandFeeLendBorrow"
        Me.txtLandFeeLendBorrow.Size = New System.Drawing.Size(70, 21)
        Border24.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border24.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border24.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border24.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle41.Border = Border24
        CellStyle41.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle41.Format = "N0"
        CellStyle41.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandFeeLendBorrow.Style = CellStyle41
        Me.txtLandFeeLendBorrow.TabIndex = 13
        '
        'txtBuildNumberLendBorrow
        '
        Me.txtBuildNumberLendBorrow.DataField = "BuildNumberLendBorrow"
        Me.txtBuildNumberLendBorrow.Location = New System.Drawing.Point(480, 42)
        Me.txtBuildNumberLendBorrow.Name = "txtBuildNumberLendBorrow"
        Me.txtBuildNumberLendBorrow.Size = New System.Drawing.Size(50, 21)
        Border25.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border25.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border25.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border25.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle42.Border = Border25
        CellStyle42.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle42.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtBuildNumberLendBorrow.Style = CellStyle42
        Me.txtBuildNumberLendBorrow.TabIndex = 16
        '
        'TextBoxCell38
        '
        Me.TextBoxCell38.Location = New System.Drawing.Point(530, 42)
        Me.TextBoxCell38.Name = "TextBoxCell38"
        Me.TextBoxCell38.ReadOnly = True
        Border26.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border26.DiagonalDown = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border26.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border26.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border26.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle43.Border = Border26
        CellStyle43.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxCell38.Style = CellStyle43
        Me.TextBoxCell38.TabIndex = 37
        Me.TextBoxCell38.TabStop = False
        '
        'txtBuildFeeLendBorrow
        '
        Me.txtBuildFeeLendBorrow.DataField = "BuildFeeLendBorrow"
        Me.txtBuildFeeLendBorrow.Location = New System.Drawing.Point(610, 42)
        Me.txtBuildFeeLendBorrow.Name = "txtBuildFeeLendBorrow"
        Me.txtBuildFeeLendBorrow.Size = New System.Drawing.Size(70, 21)
        Border27.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border27.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border27.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border27.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle44.Border = Border27
        CellStyle44.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle44.Format = "N0"
        CellStyle44.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtBuildFeeLendBorrow.Style = CellStyle44
        Me.txtBuildFeeLendBorrow.TabIndex = 20
        '
        'txtLandBuildNumberLendBorrow
        '
        Me.txtLandBuildNumberLendBorrow.DataField = "LandBuildNumberLendBorrow"
        Me.txtLandBuildNumberLendBorrow.Location = New System.Drawing.Point(680, 42)
        Me.txtLandBuildNumberLendBorrow.Name = "txtLandBuildNumberLendBorrow"
        Me.txtLandBuildNumberLendBorrow.Size = New System.Drawing.Size(50, 21)
        Border28.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border28.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border28.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border28.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle45.Border = Border28
        CellStyle45.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle45.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandBuildNumberLendBorrow.Style = CellStyle45
        Me.txtLandBuildNumberLendBorrow.TabIndex = 23
        '
        'TextBoxCell41
        '
        Me.TextBoxCell41.Location = New System.Drawing.Point(730, 42)
        Me.TextBoxCell41.Name = "TextBoxCell41"
        Me.TextBoxCell41.ReadOnly = True
        Border29.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border29.DiagonalDown = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border29.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border29.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border29.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle46.Border = Border29
        CellStyle46.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxCell41.Style = CellStyle46
        Me.TextBoxCell41.TabIndex = 40
        Me.TextBoxCell41.TabStop = False
        '
        'txtLandBuildFeeLendBorrow
        '
        Me.txtLandBuildFeeLendBorrow.DataField = "LandBuildFeeLendBorrow"
        Me.txtLandBuildFeeLendBorrow.Location = New System.Drawing.Point(810, 42)
        Me.txtLandBuildFeeLendBorrow.Name = "txtLandBuildFeeLendBorrow"
        Me.txtLandBuildFeeLendBorrow.Size = New System.Drawing.Size(70, 21)
        Border30.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border30.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border30.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border30.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle47.Border = Border30
        CellStyle47.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle47.Format = "N0"
        CellStyle47.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtLandBuildFeeLendBorrow.Style = CellStyle47
        Me.txtLandBuildFeeLendBorrow.TabIndex = 27
        '
        'TextBoxCell44
        '
        Me.TextBoxCell44.Location = New System.Drawing.Point(943, 42)
        Me.TextBoxCell44.Name = "TextBoxCell44"
        Me.TextBoxCell44.ReadOnly = True
        Me.TextBoxCell44.Size = New System.Drawing.Size(89, 21)
        Border31.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border31.DiagonalDown = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border31.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border31.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border31.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle48.Border = Border31
        CellStyle48.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxCell44.Style = CellStyle48
        Me.TextBoxCell44.TabIndex = 43
        Me.TextBoxCell44.TabStop = False
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.Size = New System.Drawing.Size(22, 63)
        CellStyle49.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border32.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border32.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border32.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border32.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle49.Border = Border32
        CellStyle49.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RowHeaderCell1.Style = CellStyle49
        Me.RowHeaderCell1.TabIndex = 45
        '
        'HeaderCell1
        '
        Me.HeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HeaderCell1.Location = New System.Drawing.Point(219, 0)
        Me.HeaderCell1.Name = "HeaderCell1"
        Me.HeaderCell1.ReadOnly = False
        Me.HeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Both
        Me.HeaderCell1.Size = New System.Drawing.Size(61, 21)
        CellStyle50.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border33.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border33.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border33.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border33.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle50.Border = Border33
        CellStyle50.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle50.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.HeaderCell1.Style = CellStyle50
        Me.HeaderCell1.TabIndex = 2
        Me.HeaderCell1.TabStop = False
        Me.HeaderCell1.Value = "売上"
        '
        'HeaderCell2
        '
        Me.HeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HeaderCell2.Location = New System.Drawing.Point(219, 21)
        Me.HeaderCell2.Name = "HeaderCell2"
        Me.HeaderCell2.ReadOnly = False
        Me.HeaderCell2.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Both
        Me.HeaderCell2.Size = New System.Drawing.Size(61, 21)
        CellStyle51.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border34.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border34.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border34.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border34.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle51.Border = Border34
        CellStyle51.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle51.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.HeaderCell2.Style = CellStyle51
        Me.HeaderCell2.TabIndex = 17
        Me.HeaderCell2.TabStop = False
        Me.HeaderCell2.Value = "交換"
        '
        'HeaderCell3
        '
        Me.HeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HeaderCell3.Location = New System.Drawing.Point(219, 42)
        Me.HeaderCell3.Name = "HeaderCell3"
        Me.HeaderCell3.ReadOnly = False
        Me.HeaderCell3.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Both
        Me.HeaderCell3.Size = New System.Drawing.Size(61, 21)
        CellStyle52.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border35.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border35.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border35.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border35.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle52.Border = Border35
        CellStyle52.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle52.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.HeaderCell3.Style = CellStyle52
        Me.HeaderCell3.TabIndex = 32
        Me.HeaderCell3.TabStop = False
        Me.HeaderCell3.Value = "貸借"
        '
        'ID
        '
        Me.ID.DataField = "ID"
        Me.ID.Location = New System.Drawing.Point(0, 0)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(22, 21)
        CellStyle53.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ID.Style = CellStyle53
        Me.ID.TabIndex = 49
        Me.ID.Visible = False
        '
        'HeaderCell4
        '
        Me.HeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HeaderCell4.Location = New System.Drawing.Point(191, 0)
        Me.HeaderCell4.Name = "HeaderCell4"
        Me.HeaderCell4.ReadOnly = False
        Me.HeaderCell4.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Both
        Me.HeaderCell4.Size = New System.Drawing.Size(28, 21)
        CellStyle54.BackColor = System.Drawing.Color.White
        CellStyle54.Border = Border36
        CellStyle54.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle54.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.HeaderCell4.Style = CellStyle54
        Me.HeaderCell4.TabIndex = 47
        Me.HeaderCell4.Value = "から"
        '
        'HeaderCell5
        '
        Me.HeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HeaderCell5.Location = New System.Drawing.Point(191, 21)
        Me.HeaderCell5.Name = "HeaderCell5"
        Me.HeaderCell5.ReadOnly = False
        Me.HeaderCell5.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.Both
        Me.HeaderCell5.Size = New System.Drawing.Size(28, 21)
        CellStyle55.BackColor = System.Drawing.Color.White
        CellStyle55.Border = Border37
        CellStyle55.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle55.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.HeaderCell5.Style = CellStyle55
        Me.HeaderCell5.TabIndex = 48
        Me.HeaderCell5.Value = "まで"
        '
        'txtNumberTrade
        '
        Expression1.ExpressionString = "txtLandNumberTrade + txtBuildNumberTrade + txtLandBuildNumberTrade"
        Me.txtNumberTrade.Calculation = Expression1
        Me.txtNumberTrade.DataField = "NumberTrade"
        Me.txtNumberTrade.Location = New System.Drawing.Point(880, 0)
        Me.txtNumberTrade.Name = "txtNumberTrade"
        Me.txtNumberTrade.ReadOnly = False
        Me.txtNumberTrade.Size = New System.Drawing.Size(63, 21)
        CellStyle56.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle56.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle56.Format = "N0"
        CellStyle56.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtNumberTrade.Style = CellStyle56
        Me.txtNumberTrade.TabIndex = 28
        Me.txtNumberTrade.TabStop = False
        '
        'txtPrice
        '
        Expression2.ExpressionString = "txtLandPrice + txtBuildPrice + txtLandBuildPrice"
        Me.txtPrice.Calculation = Expression2
        Me.txtPrice.DataField = "Price"
        Me.txtPrice.Location = New System.Drawing.Point(943, 0)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.ReadOnly = False
        Me.txtPrice.Size = New System.Drawing.Size(89, 42)
        CellStyle57.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle57.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle57.Format = "N0"
        CellStyle57.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtPrice.Style = CellStyle57
        Me.txtPrice.TabIndex = 31
        Me.txtPrice.TabStop = False
        '
        'txtFeeTrade
        '
        Expression3.ExpressionString = "txtLandFeeTrade + txtBuildFeeTrade + txtLandBuildFeeTrade"
        Me.txtFeeTrade.Calculation = Expression3
        Me.txtFeeTrade.DataField = "FeeTrade"
        Me.txtFeeTrade.Location = New System.Drawing.Point(1032, 0)
        Me.txtFeeTrade.Name = "txtFeeTrade"
        Me.txtFeeTrade.ReadOnly = False
        Me.txtFeeTrade.Size = New System.Drawing.Size(88, 21)
        CellStyle58.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle58.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle58.Format = "N0"
        CellStyle58.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtFeeTrade.Style = CellStyle58
        Me.txtFeeTrade.TabIndex = 32
        Me.txtFeeTrade.TabStop = False
        '
        'txtNumberExchange
        '
        Expression4.ExpressionString = "txtLandNumberExchange + txtBuildNumberExchange + txtLandBuildNumberExchange"
        Me.txtNumberExchange.Calculation = Expression4
        Me.txtNumberExchange.DataField = "NumberExchange"
        Me.txtNumberExchange.Location = New System.Drawing.Point(880, 21)
        Me.txtNumberExchange.Name = "txtNumberExchange"
        Me.txtNumberExchange.ReadOnly = False
        Me.txtNumberExchange.Size = New System.Drawing.Size(63, 21)
        CellStyle59.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle59.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle59.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtNumberExchange.Style = CellStyle59
        Me.txtNumberExchange.TabIndex = 29
        Me.txtNumberExchange.TabStop = False
        '
        'txtFeeExchange
        '
        Expression5.ExpressionString = "txtLandFeeExchange + txtBuildFeeExchange + txtLandBuildFeeExchange"
        Me.txtFeeExchange.Calculation = Expression5
        Me.txtFeeExchange.DataField = "FeeExchange"
        Me.txtFeeExchange.Location = New System.Drawing.Point(1032, 21)
        Me.txtFeeExchange.Name = "txtFeeExchange"
        Me.txtFeeExchange.ReadOnly = False
        Me.txtFeeExchange.Size = New System.Drawing.Size(88, 21)
        CellStyle60.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle60.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle60.Format = "N0"
        CellStyle60.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtFeeExchange.Style = CellStyle60
        Me.txtFeeExchange.TabIndex = 33
        Me.txtFeeExchange.TabStop = False
        '
        'txtNumberLendBorrow
        '
        Expression6.ExpressionString = "txtLandNumberLendBorrow + txtBuildNumberLendBorrow + txtLandBuildNumberLendBorrow"
        Me.txtNumberLendBorrow.Calculation = Expression6
        Me.txtNumberLendBorrow.DataField = "NumberLendBorrow"
        Me.txtNumberLendBorrow.Location = New System.Drawing.Point(880, 42)
        Me.txtNumberLendBorrow.Name = "txtNumberLendBorrow"
        Me.txtNumberLendBorrow.ReadOnly = False
        Me.txtNumberLendBorrow.Size = New System.Drawing.Size(63, 21)
        CellStyle61.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Border38.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border38.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border38.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border38.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle61.Border = Border38
        CellStyle61.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle61.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtNumberLendBorrow.Style = CellStyle61
        Me.txtNumberLendBorrow.TabIndex = 30
        Me.txtNumberLendBorrow.TabStop = False
        '
        'txtFeeLendBorrow
        '
        Expression7.ExpressionString = "txtLandFeeLendBorrow + txtBuildFeeLendBorrow + txtLandBuildFeeLendBorrow"
        Me.txtFeeLendBorrow.Calculation = Expression7
        Me.txtFeeLendBorrow.DataField = "FeeLendBorrow"
        Me.txtFeeLendBorrow.Location = New System.Drawing.Point(1032, 42)
        Me.txtFeeLendBorrow.Name = "txtFeeLendBorrow"
        Me.txtFeeLendBorrow.ReadOnly = False
        Me.txtFeeLendBorrow.Size = New System.Drawing.Size(88, 21)
        CellStyle62.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Border39.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border39.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border39.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border39.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle62.Border = Border39
        CellStyle62.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle62.Format = "N0"
        CellStyle62.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtFeeLendBorrow.Style = CellStyle62
        Me.txtFeeLendBorrow.TabIndex = 34
        Me.txtFeeLendBorrow.TabStop = False
        '
        'cmbPeriodFromNengo
        '
        Me.cmbPeriodFromNengo.DataField = "PeriodFromNengo"
        Me.cmbPeriodFromNengo.DropDownStyle = GrapeCity.Win.MultiRow.MultiRowComboBoxStyle.DropDownList
        Me.cmbPeriodFromNengo.Items.AddRange(New Object() {"令和", "平成", "昭和", "大正"})
        Me.cmbPeriodFromNengo.Location = New System.Drawing.Point(49, 0)
        Me.cmbPeriodFromNengo.Name = "cmbPeriodFromNengo"
        Me.cmbPeriodFromNengo.Size = New System.Drawing.Size(50, 21)
        CellStyle63.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle63.SelectionForeColor = System.Drawing.Color.Black
        Me.cmbPeriodFromNengo.Style = CellStyle63
        Me.cmbPeriodFromNengo.TabIndex = 50
        Me.cmbPeriodFromNengo.Visible = False
        '
        'txtPeriodYear1
        '
        Me.txtPeriodYear1.DataField = "PeriodYear1"
        Me.txtPeriodYear1.Location = New System.Drawing.Point(49, 0)
        Me.txtPeriodYear1.MaxLength = 50
        Me.txtPeriodYear1.Name = "txtPeriodYear1"
        Me.txtPeriodYear1.Size = New System.Drawing.Size(26, 21)
        CellStyle64.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle64.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodYear1.Style = CellStyle64
        Me.txtPeriodYear1.TabIndex = 1
        '
        'LabelCell1
        '
        Me.LabelCell1.Location = New System.Drawing.Point(75, 0)
        Me.LabelCell1.Name = "LabelCell1"
        Me.LabelCell1.Selectable = False
        Me.LabelCell1.Size = New System.Drawing.Size(20, 21)
        CellStyle65.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle65.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell1.Style = CellStyle65
        Me.LabelCell1.TabIndex = 52
        Me.LabelCell1.TabStop = False
        Me.LabelCell1.Value = "年"
        '
        'txtPeriodMonth1
        '
        Me.txtPeriodMonth1.DataField = "PeriodMonth1"
        Me.txtPeriodMonth1.Location = New System.Drawing.Point(95, 0)
        Me.txtPeriodMonth1.MaxLength = 50
        Me.txtPeriodMonth1.Name = "txtPeriodMonth1"
        Me.txtPeriodMonth1.Size = New System.Drawing.Size(26, 21)
        CellStyle66.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle66.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodMonth1.Style = CellStyle66
        Me.txtPeriodMonth1.TabIndex = 2
        '
        'LabelCell2
        '
        Me.LabelCell2.Location = New System.Drawing.Point(121, 0)
        Me.LabelCell2.Name = "LabelCell2"
        Me.LabelCell2.Selectable = False
        Me.LabelCell2.Size = New System.Drawing.Size(20, 21)
        CellStyle67.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle67.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell2.Style = CellStyle67
        Me.LabelCell2.TabIndex = 54
        Me.LabelCell2.TabStop = False
        Me.LabelCell2.Value = "月"
        '
        'txtPeriodDay1
        '
        Me.txtPeriodDay1.DataField = "PeriodDay1"
        Me.txtPeriodDay1.Location = New System.Drawing.Point(141, 0)
        Me.txtPeriodDay1.MaxLength = 50
        Me.txtPeriodDay1.Name = "txtPeriodDay1"
        Me.txtPeriodDay1.Size = New System.Drawing.Size(26, 21)
        CellStyle68.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle68.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodDay1.Style = CellStyle68
        Me.txtPeriodDay1.TabIndex = 3
        '
        'LabelCell3
        '
        Me.LabelCell3.Location = New System.Drawing.Point(167, 0)
        Me.LabelCell3.Name = "LabelCell3"
        Me.LabelCell3.Selectable = False
        Me.LabelCell3.Size = New System.Drawing.Size(20, 21)
        CellStyle69.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle69.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell3.Style = CellStyle69
        Me.LabelCell3.TabIndex = 56
        Me.LabelCell3.TabStop = False
        Me.LabelCell3.Value = "日"
        '
        'cmbPeriodToNengo
        '
        Me.cmbPeriodToNengo.DataField = "PeriodToNengo"
        Me.cmbPeriodToNengo.DropDownStyle = GrapeCity.Win.MultiRow.MultiRowComboBoxStyle.DropDownList
        Me.cmbPeriodToNengo.Items.AddRange(New Object() {"令和", "平成", "昭和", "大正"})
        Me.cmbPeriodToNengo.Location = New System.Drawing.Point(49, 21)
        Me.cmbPeriodToNengo.Name = "cmbPeriodToNengo"
        Me.cmbPeriodToNengo.Size = New System.Drawing.Size(50, 21)
        CellStyle70.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        CellStyle70.SelectionForeColor = System.Drawing.Color.Black
        Me.cmbPeriodToNengo.Style = CellStyle70
        Me.cmbPeriodToNengo.TabIndex = 57
        Me.cmbPeriodToNengo.Visible = False
        '
        'txtPeriodYear2
        '
        Me.txtPeriodYear2.DataField = "PeriodYear2"
        Me.txtPeriodYear2.Location = New System.Drawing.Point(49, 21)
        Me.txtPeriodYear2.MaxLength = 50
        Me.txtPeriodYear2.Name = "txtPeriodYear2"
        Me.txtPeriodYear2.Size = New System.Drawing.Size(26, 21)
        CellStyle71.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle71.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodYear2.Style = CellStyle71
        Me.txtPeriodYear2.TabIndex = 4
        '
        'LabelCell4
        '
        Me.LabelCell4.Location = New System.Drawing.Point(75, 21)
        Me.LabelCell4.Name = "LabelCell4"
        Me.LabelCell4.Selectable = False
        Me.LabelCell4.Size = New System.Drawing.Size(20, 21)
        CellStyle72.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle72.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell4.Style = CellStyle72
        Me.LabelCell4.TabIndex = 59
        Me.LabelCell4.TabStop = False
        Me.LabelCell4.Value = "年"
        '
        'txtPeriodMonth2
        '
        Me.txtPeriodMonth2.DataField = "PeriodMonth2"
        Me.txtPeriodMonth2.Location = New System.Drawing.Point(95, 21)
        Me.txtPeriodMonth2.MaxLength = 50
        Me.txtPeriodMonth2.Name = "txtPeriodMonth2"
        Me.txtPeriodMonth2.Size = New System.Drawing.Size(26, 21)
        CellStyle73.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle73.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodMonth2.Style = CellStyle73
        Me.txtPeriodMonth2.TabIndex = 5
        '
        'LabelCell5
        '
        Me.LabelCell5.Location = New System.Drawing.Point(121, 21)
        Me.LabelCell5.Name = "LabelCell5"
        Me.LabelCell5.Selectable = False
        Me.LabelCell5.Size = New System.Drawing.Size(20, 21)
        CellStyle74.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle74.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell5.Style = CellStyle74
        Me.LabelCell5.TabIndex = 61
        Me.LabelCell5.TabStop = False
        Me.LabelCell5.Value = "月"
        '
        'txtPeriodDay2
        '
        Me.txtPeriodDay2.DataField = "PeriodDay2"
        Me.txtPeriodDay2.Location = New System.Drawing.Point(141, 21)
        Me.txtPeriodDay2.MaxLength = 50
        Me.txtPeriodDay2.Name = "txtPeriodDay2"
        Me.txtPeriodDay2.Size = New System.Drawing.Size(26, 21)
        CellStyle75.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle75.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodDay2.Style = CellStyle75
        Me.txtPeriodDay2.TabIndex = 6
        '
        'LabelCell6
        '
        Me.LabelCell6.Location = New System.Drawing.Point(167, 21)
        Me.LabelCell6.Name = "LabelCell6"
        Me.LabelCell6.Selectable = False
        Me.LabelCell6.Size = New System.Drawing.Size(20, 21)
        CellStyle76.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle76.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell6.Style = CellStyle76
        Me.LabelCell6.TabIndex = 63
        Me.LabelCell6.TabStop = False
        Me.LabelCell6.Value = "日"
        '
        'mrowAddAgentPerformance
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 126
        Me.Width = 1120

    End Sub

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell16 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell17 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell18 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell19 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell20 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell21 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Private PeriodFrom As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandNumberTrade As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandFeeTrade As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtBuildNumberTrade As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtBuildPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtBuildFeeTrade As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandBuildNumberTrade As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandBuildPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandBuildFeeTrade As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtOrder As GrapeCity.Win.MultiRow.TextBoxCell
    Private PeriodTo As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandNumberExchange As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandFeeExchange As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtBuildNumberExchange As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtBuildFeeExchange As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandBuildNumberExchange As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandBuildFeeExchange As GrapeCity.Win.MultiRow.TextBoxCell
    Private TextBoxCell32 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandNumberLendBorrow As GrapeCity.Win.MultiRow.TextBoxCell
    Private TextBoxCell35 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandFeeLendBorrow As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtBuildNumberLendBorrow As GrapeCity.Win.MultiRow.TextBoxCell
    Private TextBoxCell38 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtBuildFeeLendBorrow As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandBuildNumberLendBorrow As GrapeCity.Win.MultiRow.TextBoxCell
    Private TextBoxCell41 As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtLandBuildFeeLendBorrow As GrapeCity.Win.MultiRow.TextBoxCell
    Private TextBoxCell44 As GrapeCity.Win.MultiRow.TextBoxCell
    Private RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Private WithEvents HeaderCell1 As GrapeCity.Win.MultiRow.HeaderCell
    Private WithEvents HeaderCell2 As GrapeCity.Win.MultiRow.HeaderCell
    Private WithEvents HeaderCell3 As GrapeCity.Win.MultiRow.HeaderCell
    Private WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ID As GrapeCity.Win.MultiRow.TextBoxCell
    Private WithEvents HeaderCell4 As GrapeCity.Win.MultiRow.HeaderCell
    Private WithEvents HeaderCell5 As GrapeCity.Win.MultiRow.HeaderCell
    Private WithEvents txtNumberTrade As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents txtPrice As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents txtFeeTrade As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents txtNumberExchange As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents txtFeeExchange As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents txtNumberLendBorrow As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents txtFeeLendBorrow As GrapeCity.Win.MultiRow.SummaryCell
    Friend WithEvents cmbPeriodFromNengo As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents txtPeriodYear1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell1 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents txtPeriodMonth1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell2 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents txtPeriodDay1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell3 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents cmbPeriodToNengo As GrapeCity.Win.MultiRow.ComboBoxCell
    Friend WithEvents txtPeriodYear2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell4 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents txtPeriodMonth2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell5 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents txtPeriodDay2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell6 As GrapeCity.Win.MultiRow.LabelCell
End Class
