Partial Class mrowAddTradePerformance
    Inherits GrapeCity.Win.MultiRow.Template


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border14 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border15 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle20 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle21 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle22 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border22 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle23 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border23 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle24 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border24 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle25 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border25 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle26 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border26 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle27 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border27 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle28 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border28 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle29 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border29 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle30 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border30 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle31 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border31 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle32 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border32 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle33 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border33 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle34 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border34 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle35 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border35 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle36 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border36 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle37 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border37 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle38 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border38 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle39 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border39 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle40 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border40 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle41 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border41 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle42 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border42 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim CellStyle43 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle44 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle45 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle46 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle47 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle48 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle49 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle50 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle51 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle52 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle53 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle54 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle55 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle56 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle57 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle58 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle59 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle60 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle61 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle62 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle63 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle64 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border43 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim Expression1 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression
        Dim CellStyle65 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Expression2 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression
        Dim CellStyle66 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Expression3 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression
        Dim CellStyle67 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Expression4 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression
        Dim CellStyle68 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Expression5 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression
        Dim CellStyle69 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Expression6 As GrapeCity.Win.MultiRow.Expression = New GrapeCity.Win.MultiRow.Expression
        Dim CellStyle70 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle71 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle72 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle73 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle74 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle75 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle76 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle77 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle78 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle79 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle80 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle81 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle82 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim CellStyle83 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell17 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell18 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell19 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell20 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.CornerHeaderCell1 = New GrapeCity.Win.MultiRow.CornerHeaderCell
        Me.ColumnHeaderCell33 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell34 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell35 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell36 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell37 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell38 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell39 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell40 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell41 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell42 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell43 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell44 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell45 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell46 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell47 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell48 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell49 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell50 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell51 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell52 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell53 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell54 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell55 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell56 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell21 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell22 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell23 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell24 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell25 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell26 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell27 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell28 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.txtOrder = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.PeriodFrom = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtSaleLandNumber = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtSaleBuildNumber = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtSaleLandBuildNumber = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtPurchaseLandNumber = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtPurchaseBuildNumber = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtPurchaseLandBuildNumber = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtExchangeLandNumber = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtExchangeBuildNumber = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtExchangeLandBuildNumber = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.PeriodTo = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtSaleLandPrice = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtSaleBuildPrice = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtSaleLandBuildPrice = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtPurchaseLandPrice = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtPurchaseBuildPrice = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtPurchaseLandBuildPrice = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtExchangeLandPrice = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtExchangeBuildPrice = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtExchangeLandBuildPrice = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell
        Me.SaleNumber = New GrapeCity.Win.MultiRow.SummaryCell
        Me.PurchaseNumber = New GrapeCity.Win.MultiRow.SummaryCell
        Me.ExchangeNumber = New GrapeCity.Win.MultiRow.SummaryCell
        Me.SalePrice = New GrapeCity.Win.MultiRow.SummaryCell
        Me.PurchasePrice = New GrapeCity.Win.MultiRow.SummaryCell
        Me.ExchangePrice = New GrapeCity.Win.MultiRow.SummaryCell
        Me.ID = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtPeriodYear1 = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtPeriodYear2 = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LabelCell1 = New GrapeCity.Win.MultiRow.LabelCell
        Me.LabelCell4 = New GrapeCity.Win.MultiRow.LabelCell
        Me.txtPeriodMonth1 = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtPeriodMonth2 = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LabelCell2 = New GrapeCity.Win.MultiRow.LabelCell
        Me.LabelCell5 = New GrapeCity.Win.MultiRow.LabelCell
        Me.txtPeriodDay1 = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.txtPeriodDay2 = New GrapeCity.Win.MultiRow.TextBoxCell
        Me.LabelCell3 = New GrapeCity.Win.MultiRow.LabelCell
        Me.LabelCell6 = New GrapeCity.Win.MultiRow.LabelCell
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Cells.Add(Me.ID)
        Me.Row.Cells.Add(Me.txtOrder)
        Me.Row.Cells.Add(Me.txtPeriodYear1)
        Me.Row.Cells.Add(Me.txtPeriodYear2)
        Me.Row.Cells.Add(Me.PeriodFrom)
        Me.Row.Cells.Add(Me.PeriodTo)
        Me.Row.Cells.Add(Me.LabelCell1)
        Me.Row.Cells.Add(Me.LabelCell4)
        Me.Row.Cells.Add(Me.txtPeriodMonth1)
        Me.Row.Cells.Add(Me.txtPeriodMonth2)
        Me.Row.Cells.Add(Me.LabelCell2)
        Me.Row.Cells.Add(Me.LabelCell5)
        Me.Row.Cells.Add(Me.txtPeriodDay1)
        Me.Row.Cells.Add(Me.txtPeriodDay2)
        Me.Row.Cells.Add(Me.LabelCell3)
        Me.Row.Cells.Add(Me.LabelCell6)
        Me.Row.Cells.Add(Me.txtSaleLandNumber)
        Me.Row.Cells.Add(Me.txtSaleLandPrice)
        Me.Row.Cells.Add(Me.txtSaleBuildNumber)
        Me.Row.Cells.Add(Me.txtSaleBuildPrice)
        Me.Row.Cells.Add(Me.txtSaleLandBuildNumber)
        Me.Row.Cells.Add(Me.txtSaleLandBuildPrice)
        Me.Row.Cells.Add(Me.SaleNumber)
        Me.Row.Cells.Add(Me.SalePrice)
        Me.Row.Cells.Add(Me.txtPurchaseLandNumber)
        Me.Row.Cells.Add(Me.txtPurchaseLandPrice)
        Me.Row.Cells.Add(Me.txtPurchaseBuildNumber)
        Me.Row.Cells.Add(Me.txtPurchaseBuildPrice)
        Me.Row.Cells.Add(Me.txtPurchaseLandBuildNumber)
        Me.Row.Cells.Add(Me.txtPurchaseLandBuildPrice)
        Me.Row.Cells.Add(Me.PurchaseNumber)
        Me.Row.Cells.Add(Me.PurchasePrice)
        Me.Row.Cells.Add(Me.txtExchangeLandNumber)
        Me.Row.Cells.Add(Me.txtExchangeLandPrice)
        Me.Row.Cells.Add(Me.txtExchangeBuildNumber)
        Me.Row.Cells.Add(Me.txtExchangeBuildPrice)
        Me.Row.Cells.Add(Me.txtExchangeLandBuildNumber)
        Me.Row.Cells.Add(Me.txtExchangeLandBuildPrice)
        Me.Row.Cells.Add(Me.ExchangeNumber)
        Me.Row.Cells.Add(Me.ExchangePrice)
        Me.Row.Height = 42
        Me.Row.Width = 1267
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell17)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell18)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell19)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell20)
        Me.ColumnHeaderSection1.Cells.Add(Me.CornerHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell33)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell34)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell35)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell36)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell37)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell38)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell39)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell40)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell41)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell42)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell43)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell44)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell45)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell46)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell47)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell48)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell49)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell50)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell51)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell52)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell53)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell54)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell55)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell56)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell21)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell22)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell23)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell24)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell25)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell26)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell27)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell28)
        Me.ColumnHeaderSection1.Height = 84
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        Me.ColumnHeaderSection1.Width = 1267
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(22, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(27, 84)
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
        Me.ColumnHeaderCell1.Value = "順番"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(49, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(138, 84)
        CellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.DiagonalDown = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle2.Border = Border2
        CellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        Me.ColumnHeaderCell2.Style = CellStyle2
        Me.ColumnHeaderCell2.TabIndex = 1
        Me.ColumnHeaderCell2.Value = "　　　　　　　　種類" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　期間"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(187, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(360, 21)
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
        Me.ColumnHeaderCell3.Value = "売　　　　　　却"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(547, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(360, 21)
        CellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border4.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle4.Border = Border4
        CellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell7.Style = CellStyle4
        Me.ColumnHeaderCell7.TabIndex = 6
        Me.ColumnHeaderCell7.Value = "購　　　　　入"
        '
        'ColumnHeaderCell11
        '
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(907, 0)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(360, 21)
        CellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border5.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle5.Border = Border5
        CellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell11.Style = CellStyle5
        Me.ColumnHeaderCell11.TabIndex = 10
        Me.ColumnHeaderCell11.Value = "交　　　　　　換"
        '
        'ColumnHeaderCell17
        '
        Me.ColumnHeaderCell17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell17.Location = New System.Drawing.Point(187, 21)
        Me.ColumnHeaderCell17.Name = "ColumnHeaderCell17"
        Me.ColumnHeaderCell17.Size = New System.Drawing.Size(90, 21)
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
        Me.ColumnHeaderCell17.Value = "宅地"
        '
        'ColumnHeaderCell18
        '
        Me.ColumnHeaderCell18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell18.Location = New System.Drawing.Point(277, 21)
        Me.ColumnHeaderCell18.Name = "ColumnHeaderCell18"
        Me.ColumnHeaderCell18.Size = New System.Drawing.Size(90, 21)
        CellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle7.Border = Border7
        CellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell18.Style = CellStyle7
        Me.ColumnHeaderCell18.TabIndex = 17
        Me.ColumnHeaderCell18.Value = "建物"
        '
        'ColumnHeaderCell19
        '
        Me.ColumnHeaderCell19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell19.Location = New System.Drawing.Point(367, 21)
        Me.ColumnHeaderCell19.Name = "ColumnHeaderCell19"
        Me.ColumnHeaderCell19.Size = New System.Drawing.Size(90, 21)
        CellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle8.Border = Border8
        CellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell19.Style = CellStyle8
        Me.ColumnHeaderCell19.TabIndex = 18
        Me.ColumnHeaderCell19.Value = "宅地及び建物"
        '
        'ColumnHeaderCell20
        '
        Me.ColumnHeaderCell20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell20.Location = New System.Drawing.Point(457, 21)
        Me.ColumnHeaderCell20.Name = "ColumnHeaderCell20"
        Me.ColumnHeaderCell20.Size = New System.Drawing.Size(90, 21)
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
        Me.ColumnHeaderCell20.Value = "合計"
        '
        'CornerHeaderCell1
        '
        Me.CornerHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CornerHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.CornerHeaderCell1.Name = "CornerHeaderCell1"
        Me.CornerHeaderCell1.Size = New System.Drawing.Size(22, 84)
        CellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border10.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border10.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border10.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border10.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle10.Border = Border10
        Me.CornerHeaderCell1.Style = CellStyle10
        Me.CornerHeaderCell1.TabIndex = 28
        '
        'ColumnHeaderCell33
        '
        Me.ColumnHeaderCell33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell33.Location = New System.Drawing.Point(187, 42)
        Me.ColumnHeaderCell33.Name = "ColumnHeaderCell33"
        Me.ColumnHeaderCell33.Size = New System.Drawing.Size(90, 21)
        CellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border11.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border11.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border11.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border11.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle11.Border = Border11
        CellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell33.Style = CellStyle11
        Me.ColumnHeaderCell33.TabIndex = 33
        Me.ColumnHeaderCell33.Value = "件数"
        '
        'ColumnHeaderCell34
        '
        Me.ColumnHeaderCell34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell34.Location = New System.Drawing.Point(187, 63)
        Me.ColumnHeaderCell34.Name = "ColumnHeaderCell34"
        Me.ColumnHeaderCell34.Size = New System.Drawing.Size(90, 21)
        CellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border12.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border12.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border12.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border12.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle12.Border = Border12
        CellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell34.Style = CellStyle12
        Me.ColumnHeaderCell34.TabIndex = 34
        Me.ColumnHeaderCell34.Value = "価額(千円)"
        '
        'ColumnHeaderCell35
        '
        Me.ColumnHeaderCell35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell35.Location = New System.Drawing.Point(277, 42)
        Me.ColumnHeaderCell35.Name = "ColumnHeaderCell35"
        Me.ColumnHeaderCell35.Size = New System.Drawing.Size(90, 21)
        CellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border13.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border13.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border13.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border13.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle13.Border = Border13
        CellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell35.Style = CellStyle13
        Me.ColumnHeaderCell35.TabIndex = 35
        Me.ColumnHeaderCell35.Value = "件数"
        '
        'ColumnHeaderCell36
        '
        Me.ColumnHeaderCell36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell36.Location = New System.Drawing.Point(277, 63)
        Me.ColumnHeaderCell36.Name = "ColumnHeaderCell36"
        Me.ColumnHeaderCell36.Size = New System.Drawing.Size(90, 21)
        CellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border14.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border14.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border14.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border14.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle14.Border = Border14
        CellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell36.Style = CellStyle14
        Me.ColumnHeaderCell36.TabIndex = 36
        Me.ColumnHeaderCell36.Value = "価額(千円)"
        '
        'ColumnHeaderCell37
        '
        Me.ColumnHeaderCell37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell37.Location = New System.Drawing.Point(367, 42)
        Me.ColumnHeaderCell37.Name = "ColumnHeaderCell37"
        Me.ColumnHeaderCell37.Size = New System.Drawing.Size(90, 21)
        CellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border15.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border15.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border15.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border15.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle15.Border = Border15
        CellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell37.Style = CellStyle15
        Me.ColumnHeaderCell37.TabIndex = 37
        Me.ColumnHeaderCell37.Value = "件数"
        '
        'ColumnHeaderCell38
        '
        Me.ColumnHeaderCell38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell38.Location = New System.Drawing.Point(367, 63)
        Me.ColumnHeaderCell38.Name = "ColumnHeaderCell38"
        Me.ColumnHeaderCell38.Size = New System.Drawing.Size(90, 21)
        CellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border16.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border16.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border16.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border16.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle16.Border = Border16
        CellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell38.Style = CellStyle16
        Me.ColumnHeaderCell38.TabIndex = 38
        Me.ColumnHeaderCell38.Value = "価額(千円)"
        '
        'ColumnHeaderCell39
        '
        Me.ColumnHeaderCell39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell39.Location = New System.Drawing.Point(457, 42)
        Me.ColumnHeaderCell39.Name = "ColumnHeaderCell39"
        Me.ColumnHeaderCell39.Size = New System.Drawing.Size(90, 21)
        CellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border17.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border17.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border17.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border17.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle17.Border = Border17
        CellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell39.Style = CellStyle17
        Me.ColumnHeaderCell39.TabIndex = 39
        Me.ColumnHeaderCell39.Value = "件数"
        '
        'ColumnHeaderCell40
        '
        Me.ColumnHeaderCell40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell40.Location = New System.Drawing.Point(457, 63)
        Me.ColumnHeaderCell40.Name = "ColumnHeaderCell40"
        Me.ColumnHeaderCell40.Size = New System.Drawing.Size(90, 21)
        CellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border18.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border18.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border18.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border18.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle18.Border = Border18
        CellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell40.Style = CellStyle18
        Me.ColumnHeaderCell40.TabIndex = 40
        Me.ColumnHeaderCell40.Value = "価額(千円)"
        '
        'ColumnHeaderCell41
        '
        Me.ColumnHeaderCell41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell41.Location = New System.Drawing.Point(547, 42)
        Me.ColumnHeaderCell41.Name = "ColumnHeaderCell41"
        Me.ColumnHeaderCell41.Size = New System.Drawing.Size(90, 21)
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border19.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border19.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border19.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border19.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle19.Border = Border19
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell41.Style = CellStyle19
        Me.ColumnHeaderCell41.TabIndex = 41
        Me.ColumnHeaderCell41.Value = "件数"
        '
        'ColumnHeaderCell42
        '
        Me.ColumnHeaderCell42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell42.Location = New System.Drawing.Point(547, 63)
        Me.ColumnHeaderCell42.Name = "ColumnHeaderCell42"
        Me.ColumnHeaderCell42.Size = New System.Drawing.Size(90, 21)
        CellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border20.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border20.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border20.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border20.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle20.Border = Border20
        CellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle20.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell42.Style = CellStyle20
        Me.ColumnHeaderCell42.TabIndex = 42
        Me.ColumnHeaderCell42.Value = "価額(千円)"
        '
        'ColumnHeaderCell43
        '
        Me.ColumnHeaderCell43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell43.Location = New System.Drawing.Point(637, 42)
        Me.ColumnHeaderCell43.Name = "ColumnHeaderCell43"
        Me.ColumnHeaderCell43.Size = New System.Drawing.Size(90, 21)
        CellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border21.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border21.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border21.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border21.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle21.Border = Border21
        CellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle21.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell43.Style = CellStyle21
        Me.ColumnHeaderCell43.TabIndex = 43
        Me.ColumnHeaderCell43.Value = "件数"
        '
        'ColumnHeaderCell44
        '
        Me.ColumnHeaderCell44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell44.Location = New System.Drawing.Point(637, 63)
        Me.ColumnHeaderCell44.Name = "ColumnHeaderCell44"
        Me.ColumnHeaderCell44.Size = New System.Drawing.Size(90, 21)
        CellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border22.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border22.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border22.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border22.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle22.Border = Border22
        CellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle22.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell44.Style = CellStyle22
        Me.ColumnHeaderCell44.TabIndex = 44
        Me.ColumnHeaderCell44.Value = "価額(千円)"
        '
        'ColumnHeaderCell45
        '
        Me.ColumnHeaderCell45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell45.Location = New System.Drawing.Point(727, 42)
        Me.ColumnHeaderCell45.Name = "ColumnHeaderCell45"
        Me.ColumnHeaderCell45.Size = New System.Drawing.Size(90, 21)
        CellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border23.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border23.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border23.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border23.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle23.Border = Border23
        CellStyle23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle23.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell45.Style = CellStyle23
        Me.ColumnHeaderCell45.TabIndex = 45
        Me.ColumnHeaderCell45.Value = "件数"
        '
        'ColumnHeaderCell46
        '
        Me.ColumnHeaderCell46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell46.Location = New System.Drawing.Point(727, 63)
        Me.ColumnHeaderCell46.Name = "ColumnHeaderCell46"
        Me.ColumnHeaderCell46.Size = New System.Drawing.Size(90, 21)
        CellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border24.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border24.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border24.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border24.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle24.Border = Border24
        CellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle24.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell46.Style = CellStyle24
        Me.ColumnHeaderCell46.TabIndex = 46
        Me.ColumnHeaderCell46.Value = "価額(千円)"
        '
        'ColumnHeaderCell47
        '
        Me.ColumnHeaderCell47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell47.Location = New System.Drawing.Point(817, 42)
        Me.ColumnHeaderCell47.Name = "ColumnHeaderCell47"
        Me.ColumnHeaderCell47.Size = New System.Drawing.Size(90, 21)
        CellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border25.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border25.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border25.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border25.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle25.Border = Border25
        CellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle25.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell47.Style = CellStyle25
        Me.ColumnHeaderCell47.TabIndex = 47
        Me.ColumnHeaderCell47.Value = "件数"
        '
        'ColumnHeaderCell48
        '
        Me.ColumnHeaderCell48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell48.Location = New System.Drawing.Point(817, 63)
        Me.ColumnHeaderCell48.Name = "ColumnHeaderCell48"
        Me.ColumnHeaderCell48.Size = New System.Drawing.Size(90, 21)
        CellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border26.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border26.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border26.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border26.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle26.Border = Border26
        CellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle26.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell48.Style = CellStyle26
        Me.ColumnHeaderCell48.TabIndex = 48
        Me.ColumnHeaderCell48.Value = "価額(千円)"
        '
        'ColumnHeaderCell49
        '
        Me.ColumnHeaderCell49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell49.Location = New System.Drawing.Point(907, 42)
        Me.ColumnHeaderCell49.Name = "ColumnHeaderCell49"
        Me.ColumnHeaderCell49.Size = New System.Drawing.Size(90, 21)
        CellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border27.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border27.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border27.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border27.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle27.Border = Border27
        CellStyle27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle27.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell49.Style = CellStyle27
        Me.ColumnHeaderCell49.TabIndex = 49
        Me.ColumnHeaderCell49.Value = "件数"
        '
        'ColumnHeaderCell50
        '
        Me.ColumnHeaderCell50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell50.Location = New System.Drawing.Point(907, 63)
        Me.ColumnHeaderCell50.Name = "ColumnHeaderCell50"
        Me.ColumnHeaderCell50.Size = New System.Drawing.Size(90, 21)
        CellStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border28.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border28.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border28.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border28.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle28.Border = Border28
        CellStyle28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle28.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell50.Style = CellStyle28
        Me.ColumnHeaderCell50.TabIndex = 50
        Me.ColumnHeaderCell50.Value = "価額(千円)"
        '
        'ColumnHeaderCell51
        '
        Me.ColumnHeaderCell51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell51.Location = New System.Drawing.Point(997, 42)
        Me.ColumnHeaderCell51.Name = "ColumnHeaderCell51"
        Me.ColumnHeaderCell51.Size = New System.Drawing.Size(90, 21)
        CellStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border29.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border29.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border29.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border29.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle29.Border = Border29
        CellStyle29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle29.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell51.Style = CellStyle29
        Me.ColumnHeaderCell51.TabIndex = 51
        Me.ColumnHeaderCell51.Value = "件数"
        '
        'ColumnHeaderCell52
        '
        Me.ColumnHeaderCell52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell52.Location = New System.Drawing.Point(997, 63)
        Me.ColumnHeaderCell52.Name = "ColumnHeaderCell52"
        Me.ColumnHeaderCell52.Size = New System.Drawing.Size(90, 21)
        CellStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border30.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border30.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border30.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border30.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle30.Border = Border30
        CellStyle30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle30.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell52.Style = CellStyle30
        Me.ColumnHeaderCell52.TabIndex = 52
        Me.ColumnHeaderCell52.Value = "価額(千円)"
        '
        'ColumnHeaderCell53
        '
        Me.ColumnHeaderCell53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell53.Location = New System.Drawing.Point(1087, 42)
        Me.ColumnHeaderCell53.Name = "ColumnHeaderCell53"
        Me.ColumnHeaderCell53.Size = New System.Drawing.Size(90, 21)
        CellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border31.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border31.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border31.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border31.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle31.Border = Border31
        CellStyle31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle31.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell53.Style = CellStyle31
        Me.ColumnHeaderCell53.TabIndex = 53
        Me.ColumnHeaderCell53.Value = "件数"
        '
        'ColumnHeaderCell54
        '
        Me.ColumnHeaderCell54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell54.Location = New System.Drawing.Point(1087, 63)
        Me.ColumnHeaderCell54.Name = "ColumnHeaderCell54"
        Me.ColumnHeaderCell54.Size = New System.Drawing.Size(90, 21)
        CellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border32.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border32.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border32.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border32.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle32.Border = Border32
        CellStyle32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle32.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell54.Style = CellStyle32
        Me.ColumnHeaderCell54.TabIndex = 54
        Me.ColumnHeaderCell54.Value = "価額(千円)"
        '
        'ColumnHeaderCell55
        '
        Me.ColumnHeaderCell55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell55.Location = New System.Drawing.Point(1177, 42)
        Me.ColumnHeaderCell55.Name = "ColumnHeaderCell55"
        Me.ColumnHeaderCell55.Size = New System.Drawing.Size(90, 21)
        CellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border33.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border33.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border33.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border33.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle33.Border = Border33
        CellStyle33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle33.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell55.Style = CellStyle33
        Me.ColumnHeaderCell55.TabIndex = 55
        Me.ColumnHeaderCell55.Value = "件数"
        '
        'ColumnHeaderCell56
        '
        Me.ColumnHeaderCell56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell56.Location = New System.Drawing.Point(1177, 63)
        Me.ColumnHeaderCell56.Name = "ColumnHeaderCell56"
        Me.ColumnHeaderCell56.Size = New System.Drawing.Size(90, 21)
        CellStyle34.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border34.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border34.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border34.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border34.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle34.Border = Border34
        CellStyle34.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle34.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell56.Style = CellStyle34
        Me.ColumnHeaderCell56.TabIndex = 56
        Me.ColumnHeaderCell56.Value = "価額(千円)"
        '
        'ColumnHeaderCell21
        '
        Me.ColumnHeaderCell21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell21.Location = New System.Drawing.Point(547, 21)
        Me.ColumnHeaderCell21.Name = "ColumnHeaderCell21"
        Me.ColumnHeaderCell21.Size = New System.Drawing.Size(90, 21)
        CellStyle35.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border35.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border35.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border35.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border35.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle35.Border = Border35
        CellStyle35.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle35.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell21.Style = CellStyle35
        Me.ColumnHeaderCell21.TabIndex = 57
        Me.ColumnHeaderCell21.Value = "宅地"
        '
        'ColumnHeaderCell22
        '
        Me.ColumnHeaderCell22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell22.Location = New System.Drawing.Point(637, 21)
        Me.ColumnHeaderCell22.Name = "ColumnHeaderCell22"
        Me.ColumnHeaderCell22.Size = New System.Drawing.Size(90, 21)
        CellStyle36.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border36.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border36.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border36.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border36.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle36.Border = Border36
        CellStyle36.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle36.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell22.Style = CellStyle36
        Me.ColumnHeaderCell22.TabIndex = 58
        Me.ColumnHeaderCell22.Value = "建物"
        '
        'ColumnHeaderCell23
        '
        Me.ColumnHeaderCell23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell23.Location = New System.Drawing.Point(727, 21)
        Me.ColumnHeaderCell23.Name = "ColumnHeaderCell23"
        Me.ColumnHeaderCell23.Size = New System.Drawing.Size(90, 21)
        CellStyle37.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border37.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border37.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border37.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border37.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle37.Border = Border37
        CellStyle37.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle37.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell23.Style = CellStyle37
        Me.ColumnHeaderCell23.TabIndex = 59
        Me.ColumnHeaderCell23.Value = "宅地及び建物"
        '
        'ColumnHeaderCell24
        '
        Me.ColumnHeaderCell24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell24.Location = New System.Drawing.Point(817, 21)
        Me.ColumnHeaderCell24.Name = "ColumnHeaderCell24"
        Me.ColumnHeaderCell24.Size = New System.Drawing.Size(90, 21)
        CellStyle38.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border38.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border38.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border38.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border38.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle38.Border = Border38
        CellStyle38.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle38.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell24.Style = CellStyle38
        Me.ColumnHeaderCell24.TabIndex = 60
        Me.ColumnHeaderCell24.Value = "合計"
        '
        'ColumnHeaderCell25
        '
        Me.ColumnHeaderCell25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell25.Location = New System.Drawing.Point(907, 21)
        Me.ColumnHeaderCell25.Name = "ColumnHeaderCell25"
        Me.ColumnHeaderCell25.Size = New System.Drawing.Size(90, 21)
        CellStyle39.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border39.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border39.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border39.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border39.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle39.Border = Border39
        CellStyle39.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle39.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell25.Style = CellStyle39
        Me.ColumnHeaderCell25.TabIndex = 61
        Me.ColumnHeaderCell25.Value = "宅地"
        '
        'ColumnHeaderCell26
        '
        Me.ColumnHeaderCell26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell26.Location = New System.Drawing.Point(997, 21)
        Me.ColumnHeaderCell26.Name = "ColumnHeaderCell26"
        Me.ColumnHeaderCell26.Size = New System.Drawing.Size(90, 21)
        CellStyle40.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border40.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border40.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border40.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border40.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle40.Border = Border40
        CellStyle40.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle40.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell26.Style = CellStyle40
        Me.ColumnHeaderCell26.TabIndex = 62
        Me.ColumnHeaderCell26.Value = "建物"
        '
        'ColumnHeaderCell27
        '
        Me.ColumnHeaderCell27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell27.Location = New System.Drawing.Point(1087, 21)
        Me.ColumnHeaderCell27.Name = "ColumnHeaderCell27"
        Me.ColumnHeaderCell27.Size = New System.Drawing.Size(90, 21)
        CellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border41.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border41.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border41.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border41.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle41.Border = Border41
        CellStyle41.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle41.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell27.Style = CellStyle41
        Me.ColumnHeaderCell27.TabIndex = 63
        Me.ColumnHeaderCell27.Value = "宅地及び建物"
        '
        'ColumnHeaderCell28
        '
        Me.ColumnHeaderCell28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnHeaderCell28.Location = New System.Drawing.Point(1177, 21)
        Me.ColumnHeaderCell28.Name = "ColumnHeaderCell28"
        Me.ColumnHeaderCell28.Size = New System.Drawing.Size(90, 21)
        CellStyle42.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Border42.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border42.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border42.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border42.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle42.Border = Border42
        CellStyle42.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle42.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.ColumnHeaderCell28.Style = CellStyle42
        Me.ColumnHeaderCell28.TabIndex = 64
        Me.ColumnHeaderCell28.Value = "合計"
        '
        'txtOrder
        '
        Me.txtOrder.DataField = "Order"
        Me.txtOrder.Location = New System.Drawing.Point(22, 0)
        Me.txtOrder.Name = "txtOrder"
        Me.txtOrder.Size = New System.Drawing.Size(27, 42)
        CellStyle43.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle43.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        Me.txtOrder.Style = CellStyle43
        Me.txtOrder.TabIndex = 1
        '
        'PeriodFrom
        '
        Me.PeriodFrom.DataField = "PeriodFrom"
        Me.PeriodFrom.Location = New System.Drawing.Point(54, 0)
        Me.PeriodFrom.Name = "PeriodFrom"
        Me.PeriodFrom.Size = New System.Drawing.Size(136, 21)
        CellStyle44.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle44.Format = "ggyy""年""MM""月""dd""日"""
        Me.PeriodFrom.Style = CellStyle44
        Me.PeriodFrom.TabIndex = 2
        Me.PeriodFrom.Visible = False
        '
        'txtSaleLandNumber
        '
        Me.txtSaleLandNumber.DataField = "SaleLandNumber"
        Me.txtSaleLandNumber.Location = New System.Drawing.Point(187, 0)
        Me.txtSaleLandNumber.Name = "txtSaleLandNumber"
        Me.txtSaleLandNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle45.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle45.Format = "N0"
        CellStyle45.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtSaleLandNumber.Style = CellStyle45
        Me.txtSaleLandNumber.TabIndex = 11
        '
        'txtSaleBuildNumber
        '
        Me.txtSaleBuildNumber.DataField = "SaleBuildNumber"
        Me.txtSaleBuildNumber.Location = New System.Drawing.Point(277, 0)
        Me.txtSaleBuildNumber.Name = "txtSaleBuildNumber"
        Me.txtSaleBuildNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle46.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle46.Format = "N0"
        CellStyle46.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtSaleBuildNumber.Style = CellStyle46
        Me.txtSaleBuildNumber.TabIndex = 13
        '
        'txtSaleLandBuildNumber
        '
        Me.txtSaleLandBuildNumber.DataField = "SaleLandBuildNumber"
        Me.txtSaleLandBuildNumber.Location = New System.Drawing.Point(367, 0)
        Me.txtSaleLandBuildNumber.Name = "txtSaleLandBuildNumber"
        Me.txtSaleLandBuildNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle47.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle47.Format = "N0"
        CellStyle47.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtSaleLandBuildNumber.Style = CellStyle47
        Me.txtSaleLandBuildNumber.TabIndex = 15
        '
        'txtPurchaseLandNumber
        '
        Me.txtPurchaseLandNumber.DataField = "PurchaseLandNumber"
        Me.txtPurchaseLandNumber.Location = New System.Drawing.Point(547, 0)
        Me.txtPurchaseLandNumber.Name = "txtPurchaseLandNumber"
        Me.txtPurchaseLandNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle48.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle48.Format = "N0"
        CellStyle48.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtPurchaseLandNumber.Style = CellStyle48
        Me.txtPurchaseLandNumber.TabIndex = 21
        '
        'txtPurchaseBuildNumber
        '
        Me.txtPurchaseBuildNumber.DataField = "PurchaseBuildNumber"
        Me.txtPurchaseBuildNumber.Location = New System.Drawing.Point(637, 0)
        Me.txtPurchaseBuildNumber.Name = "txtPurchaseBuildNumber"
        Me.txtPurchaseBuildNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle49.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle49.Format = "N0"
        CellStyle49.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtPurchaseBuildNumber.Style = CellStyle49
        Me.txtPurchaseBuildNumber.TabIndex = 23
        '
        'txtPurchaseLandBuildNumber
        '
        Me.txtPurchaseLandBuildNumber.DataField = "PurchaseLandBuildNumber"
        Me.txtPurchaseLandBuildNumber.Location = New System.Drawing.Point(727, 0)
        Me.txtPurchaseLandBuildNumber.Name = "txtPurchaseLandBuildNumber"
        Me.txtPurchaseLandBuildNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle50.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle50.Format = "N0"
        CellStyle50.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtPurchaseLandBuildNumber.Style = CellStyle50
        Me.txtPurchaseLandBuildNumber.TabIndex = 25
        '
        'txtExchangeLandNumber
        '
        Me.txtExchangeLandNumber.DataField = "ExchangeLandNumber"
        Me.txtExchangeLandNumber.Location = New System.Drawing.Point(907, 0)
        Me.txtExchangeLandNumber.Name = "txtExchangeLandNumber"
        Me.txtExchangeLandNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle51.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle51.Format = "N0"
        CellStyle51.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtExchangeLandNumber.Style = CellStyle51
        Me.txtExchangeLandNumber.TabIndex = 31
        '
        'txtExchangeBuildNumber
        '
        Me.txtExchangeBuildNumber.DataField = "ExchangeBuildNumber"
        Me.txtExchangeBuildNumber.Location = New System.Drawing.Point(997, 0)
        Me.txtExchangeBuildNumber.Name = "txtExchangeBuildNumber"
        Me.txtExchangeBuildNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle52.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle52.Format = "N0"
        CellStyle52.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtExchangeBuildNumber.Style = CellStyle52
        Me.txtExchangeBuildNumber.TabIndex = 33
        '
        'txtExchangeLandBuildNumber
        '
        Me.txtExchangeLandBuildNumber.DataField = "ExchangeLandBuildNumber"
        Me.txtExchangeLandBuildNumber.Location = New System.Drawing.Point(1087, 0)
        Me.txtExchangeLandBuildNumber.Name = "txtExchangeLandBuildNumber"
        Me.txtExchangeLandBuildNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle53.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle53.Format = "N0"
        CellStyle53.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtExchangeLandBuildNumber.Style = CellStyle53
        Me.txtExchangeLandBuildNumber.TabIndex = 35
        '
        'PeriodTo
        '
        Me.PeriodTo.DataField = "PeriodTo"
        Me.PeriodTo.Location = New System.Drawing.Point(54, 21)
        Me.PeriodTo.Name = "PeriodTo"
        Me.PeriodTo.Size = New System.Drawing.Size(136, 21)
        CellStyle54.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle54.Format = "ggyy""年""MM""月""dd""日"""
        Me.PeriodTo.Style = CellStyle54
        Me.PeriodTo.TabIndex = 3
        Me.PeriodTo.Visible = False
        '
        'txtSaleLandPrice
        '
        Me.txtSaleLandPrice.DataField = "SaleLandPrice"
        Me.txtSaleLandPrice.Location = New System.Drawing.Point(187, 21)
        Me.txtSaleLandPrice.Name = "txtSaleLandPrice"
        Me.txtSaleLandPrice.Size = New System.Drawing.Size(90, 21)
        CellStyle55.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle55.Format = "N0"
        CellStyle55.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtSaleLandPrice.Style = CellStyle55
        Me.txtSaleLandPrice.TabIndex = 12
        '
        'txtSaleBuildPrice
        '
        Me.txtSaleBuildPrice.DataField = "SaleBuildPrice"
        Me.txtSaleBuildPrice.Location = New System.Drawing.Point(277, 21)
        Me.txtSaleBuildPrice.Name = "txtSaleBuildPrice"
        Me.txtSaleBuildPrice.Size = New System.Drawing.Size(90, 21)
        CellStyle56.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle56.Format = "N0"
        CellStyle56.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtSaleBuildPrice.Style = CellStyle56
        Me.txtSaleBuildPrice.TabIndex = 14
        '
        'txtSaleLandBuildPrice
        '
        Me.txtSaleLandBuildPrice.DataField = "SaleLandBuildPrice"
        Me.txtSaleLandBuildPrice.Location = New System.Drawing.Point(367, 21)
        Me.txtSaleLandBuildPrice.Name = "txtSaleLandBuildPrice"
        Me.txtSaleLandBuildPrice.Size = New System.Drawing.Size(90, 21)
        CellStyle57.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle57.Format = "N0"
        CellStyle57.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtSaleLandBuildPrice.Style = CellStyle57
        Me.txtSaleLandBuildPrice.TabIndex = 16
        '
        'txtPurchaseLandPrice
        '
        Me.txtPurchaseLandPrice.DataField = "PurchaseLandPrice"
        Me.txtPurchaseLandPrice.Location = New System.Drawing.Point(547, 21)
        Me.txtPurchaseLandPrice.Name = "txtPurchaseLandPrice"
        Me.txtPurchaseLandPrice.Size = New System.Drawing.Size(90, 21)
        CellStyle58.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle58.Format = "N0"
        CellStyle58.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtPurchaseLandPrice.Style = CellStyle58
        Me.txtPurchaseLandPrice.TabIndex = 22
        '
        'txtPurchaseBuildPrice
        '
        Me.txtPurchaseBuildPrice.DataField = "PurchaseBuildPrice"
        Me.txtPurchaseBuildPrice.Location = New System.Drawing.Point(637, 21)
        Me.txtPurchaseBuildPrice.Name = "txtPurchaseBuildPrice"
        Me.txtPurchaseBuildPrice.Size = New System.Drawing.Size(90, 21)
        CellStyle59.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle59.Format = "N0"
        CellStyle59.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtPurchaseBuildPrice.Style = CellStyle59
        Me.txtPurchaseBuildPrice.TabIndex = 24
        '
        'txtPurchaseLandBuildPrice
        '
        Me.txtPurchaseLandBuildPrice.DataField = "PurchaseLandBuildPrice"
        Me.txtPurchaseLandBuildPrice.Location = New System.Drawing.Point(727, 21)
        Me.txtPurchaseLandBuildPrice.Name = "txtPurchaseLandBuildPrice"
        Me.txtPurchaseLandBuildPrice.Size = New System.Drawing.Size(90, 21)
        CellStyle60.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle60.Format = "N0"
        CellStyle60.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtPurchaseLandBuildPrice.Style = CellStyle60
        Me.txtPurchaseLandBuildPrice.TabIndex = 26
        '
        'txtExchangeLandPrice
        '
        Me.txtExchangeLandPrice.DataField = "ExchangeLandPrice"
        Me.txtExchangeLandPrice.Location = New System.Drawing.Point(907, 21)
        Me.txtExchangeLandPrice.Name = "txtExchangeLandPrice"
        Me.txtExchangeLandPrice.Size = New System.Drawing.Size(90, 21)
        CellStyle61.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle61.Format = "N0"
        CellStyle61.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtExchangeLandPrice.Style = CellStyle61
        Me.txtExchangeLandPrice.TabIndex = 32
        '
        'txtExchangeBuildPrice
        '
        Me.txtExchangeBuildPrice.DataField = "ExchangeBuildPrice"
        Me.txtExchangeBuildPrice.Location = New System.Drawing.Point(997, 21)
        Me.txtExchangeBuildPrice.Name = "txtExchangeBuildPrice"
        Me.txtExchangeBuildPrice.Size = New System.Drawing.Size(90, 21)
        CellStyle62.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle62.Format = "N0"
        CellStyle62.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtExchangeBuildPrice.Style = CellStyle62
        Me.txtExchangeBuildPrice.TabIndex = 34
        '
        'txtExchangeLandBuildPrice
        '
        Me.txtExchangeLandBuildPrice.DataField = "ExchangeLandBuildPrice"
        Me.txtExchangeLandBuildPrice.Location = New System.Drawing.Point(1087, 21)
        Me.txtExchangeLandBuildPrice.Name = "txtExchangeLandBuildPrice"
        Me.txtExchangeLandBuildPrice.Size = New System.Drawing.Size(90, 21)
        CellStyle63.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle63.Format = "N0"
        CellStyle63.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.txtExchangeLandBuildPrice.Style = CellStyle63
        Me.txtExchangeLandBuildPrice.TabIndex = 36
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.Size = New System.Drawing.Size(22, 42)
        Border43.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border43.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border43.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        Border43.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.DimGray)
        CellStyle64.Border = Border43
        Me.RowHeaderCell1.Style = CellStyle64
        Me.RowHeaderCell1.TabIndex = 28
        '
        'SaleNumber
        '
        Expression1.ExpressionString = "txtSaleBuildNumber + txtSaleLandNumber + txtSaleLandBuildNumber"
        Me.SaleNumber.Calculation = Expression1
        Me.SaleNumber.DataField = "SaleNumber"
        Me.SaleNumber.Location = New System.Drawing.Point(457, 0)
        Me.SaleNumber.Name = "SaleNumber"
        Me.SaleNumber.ReadOnly = False
        Me.SaleNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle65.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle65.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle65.Format = "N0"
        CellStyle65.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.SaleNumber.Style = CellStyle65
        Me.SaleNumber.TabIndex = 17
        Me.SaleNumber.TabStop = False
        '
        'PurchaseNumber
        '
        Expression2.ExpressionString = "txtPurchaseBuildNumber + txtPurchaseLandNumber + txtPurchaseLandBuildNumber"
        Me.PurchaseNumber.Calculation = Expression2
        Me.PurchaseNumber.DataField = "PurchaseNumber"
        Me.PurchaseNumber.Location = New System.Drawing.Point(817, 0)
        Me.PurchaseNumber.Name = "PurchaseNumber"
        Me.PurchaseNumber.ReadOnly = False
        Me.PurchaseNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle66.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle66.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle66.Format = "N0"
        CellStyle66.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.PurchaseNumber.Style = CellStyle66
        Me.PurchaseNumber.TabIndex = 27
        Me.PurchaseNumber.TabStop = False
        '
        'ExchangeNumber
        '
        Expression3.ExpressionString = "txtExchangeBuildNumber + txtExchangeLandNumber + txtExchangeLandBuildNumber"
        Me.ExchangeNumber.Calculation = Expression3
        Me.ExchangeNumber.DataField = "ExchangeNumber"
        Me.ExchangeNumber.Location = New System.Drawing.Point(1177, 0)
        Me.ExchangeNumber.Name = "ExchangeNumber"
        Me.ExchangeNumber.ReadOnly = False
        Me.ExchangeNumber.Size = New System.Drawing.Size(90, 21)
        CellStyle67.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle67.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle67.Format = "N0"
        CellStyle67.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.ExchangeNumber.Style = CellStyle67
        Me.ExchangeNumber.TabIndex = 37
        Me.ExchangeNumber.TabStop = False
        '
        'SalePrice
        '
        Expression4.ExpressionString = "txtSaleBuildPrice + txtSaleLandPrice + txtSaleLandBuildPrice"
        Me.SalePrice.Calculation = Expression4
        Me.SalePrice.DataField = "SalePrice"
        Me.SalePrice.Location = New System.Drawing.Point(457, 21)
        Me.SalePrice.Name = "SalePrice"
        Me.SalePrice.ReadOnly = False
        Me.SalePrice.Size = New System.Drawing.Size(90, 21)
        CellStyle68.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle68.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle68.Format = "N0"
        CellStyle68.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.SalePrice.Style = CellStyle68
        Me.SalePrice.TabIndex = 18
        Me.SalePrice.TabStop = False
        '
        'PurchasePrice
        '
        Expression5.ExpressionString = "txtPurchaseBuildPrice + txtPurchaseLandPrice + txtPurchaseLandBuildPrice"
        Me.PurchasePrice.Calculation = Expression5
        Me.PurchasePrice.DataField = "PurchasePrice"
        Me.PurchasePrice.Location = New System.Drawing.Point(817, 21)
        Me.PurchasePrice.Name = "PurchasePrice"
        Me.PurchasePrice.ReadOnly = False
        Me.PurchasePrice.Size = New System.Drawing.Size(90, 21)
        CellStyle69.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle69.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle69.Format = "N0"
        CellStyle69.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.PurchasePrice.Style = CellStyle69
        Me.PurchasePrice.TabIndex = 28
        Me.PurchasePrice.TabStop = False
        '
        'ExchangePrice
        '
        Expression6.ExpressionString = "txtExchangeBuildPrice + txtExchangeLandPrice + txtExchangeLandBuildPrice"
        Me.ExchangePrice.Calculation = Expression6
        Me.ExchangePrice.DataField = "ExchangePrice"
        Me.ExchangePrice.Location = New System.Drawing.Point(1177, 21)
        Me.ExchangePrice.Name = "ExchangePrice"
        Me.ExchangePrice.ReadOnly = False
        Me.ExchangePrice.Size = New System.Drawing.Size(90, 21)
        CellStyle70.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        CellStyle70.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle70.Format = "N0"
        CellStyle70.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.ExchangePrice.Style = CellStyle70
        Me.ExchangePrice.TabIndex = 38
        Me.ExchangePrice.TabStop = False
        '
        'ID
        '
        Me.ID.DataField = "ID"
        Me.ID.Location = New System.Drawing.Point(0, 0)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(21, 21)
        CellStyle71.Format = "N0"
        CellStyle71.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        Me.ID.Style = CellStyle71
        Me.ID.TabIndex = 29
        Me.ID.Visible = False
        '
        'txtPeriodYear1
        '
        Me.txtPeriodYear1.DataField = "PeriodYear1"
        Me.txtPeriodYear1.Location = New System.Drawing.Point(49, 0)
        Me.txtPeriodYear1.MaxLength = 50
        Me.txtPeriodYear1.Name = "txtPeriodYear1"
        Me.txtPeriodYear1.Size = New System.Drawing.Size(26, 21)
        CellStyle72.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle72.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodYear1.Style = CellStyle72
        Me.txtPeriodYear1.TabIndex = 2
        '
        'txtPeriodYear2
        '
        Me.txtPeriodYear2.DataField = "PeriodYear2"
        Me.txtPeriodYear2.Location = New System.Drawing.Point(49, 21)
        Me.txtPeriodYear2.MaxLength = 50
        Me.txtPeriodYear2.Name = "txtPeriodYear2"
        Me.txtPeriodYear2.Size = New System.Drawing.Size(26, 21)
        CellStyle73.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle73.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodYear2.Style = CellStyle73
        Me.txtPeriodYear2.TabIndex = 5
        '
        'LabelCell1
        '
        Me.LabelCell1.Location = New System.Drawing.Point(75, 0)
        Me.LabelCell1.Name = "LabelCell1"
        Me.LabelCell1.Selectable = False
        Me.LabelCell1.Size = New System.Drawing.Size(20, 21)
        CellStyle74.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle74.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell1.Style = CellStyle74
        Me.LabelCell1.TabIndex = 32
        Me.LabelCell1.TabStop = False
        Me.LabelCell1.Value = "年"
        '
        'LabelCell4
        '
        Me.LabelCell4.Location = New System.Drawing.Point(75, 21)
        Me.LabelCell4.Name = "LabelCell4"
        Me.LabelCell4.Selectable = False
        Me.LabelCell4.Size = New System.Drawing.Size(20, 21)
        CellStyle75.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle75.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell4.Style = CellStyle75
        Me.LabelCell4.TabIndex = 33
        Me.LabelCell4.TabStop = False
        Me.LabelCell4.Value = "年"
        '
        'txtPeriodMonth1
        '
        Me.txtPeriodMonth1.DataField = "PeriodMonth1"
        Me.txtPeriodMonth1.Location = New System.Drawing.Point(95, 0)
        Me.txtPeriodMonth1.MaxLength = 50
        Me.txtPeriodMonth1.Name = "txtPeriodMonth1"
        Me.txtPeriodMonth1.Size = New System.Drawing.Size(26, 21)
        CellStyle76.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle76.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodMonth1.Style = CellStyle76
        Me.txtPeriodMonth1.TabIndex = 3
        '
        'txtPeriodMonth2
        '
        Me.txtPeriodMonth2.DataField = "PeriodMonth2"
        Me.txtPeriodMonth2.Location = New System.Drawing.Point(95, 21)
        Me.txtPeriodMonth2.MaxLength = 50
        Me.txtPeriodMonth2.Name = "txtPeriodMonth2"
        Me.txtPeriodMonth2.Size = New System.Drawing.Size(26, 21)
        CellStyle77.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle77.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodMonth2.Style = CellStyle77
        Me.txtPeriodMonth2.TabIndex = 6
        '
        'LabelCell2
        '
        Me.LabelCell2.Location = New System.Drawing.Point(121, 0)
        Me.LabelCell2.Name = "LabelCell2"
        Me.LabelCell2.Selectable = False
        Me.LabelCell2.Size = New System.Drawing.Size(20, 21)
        CellStyle78.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle78.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell2.Style = CellStyle78
        Me.LabelCell2.TabIndex = 36
        Me.LabelCell2.TabStop = False
        Me.LabelCell2.Value = "月"
        '
        'LabelCell5
        '
        Me.LabelCell5.Location = New System.Drawing.Point(121, 21)
        Me.LabelCell5.Name = "LabelCell5"
        Me.LabelCell5.Selectable = False
        Me.LabelCell5.Size = New System.Drawing.Size(20, 21)
        CellStyle79.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle79.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell5.Style = CellStyle79
        Me.LabelCell5.TabIndex = 37
        Me.LabelCell5.TabStop = False
        Me.LabelCell5.Value = "月"
        '
        'txtPeriodDay1
        '
        Me.txtPeriodDay1.DataField = "PeriodDay1"
        Me.txtPeriodDay1.Location = New System.Drawing.Point(141, 0)
        Me.txtPeriodDay1.MaxLength = 50
        Me.txtPeriodDay1.Name = "txtPeriodDay1"
        Me.txtPeriodDay1.Size = New System.Drawing.Size(26, 21)
        CellStyle80.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle80.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodDay1.Style = CellStyle80
        Me.txtPeriodDay1.TabIndex = 4
        '
        'txtPeriodDay2
        '
        Me.txtPeriodDay2.DataField = "PeriodDay2"
        Me.txtPeriodDay2.Location = New System.Drawing.Point(141, 21)
        Me.txtPeriodDay2.MaxLength = 50
        Me.txtPeriodDay2.Name = "txtPeriodDay2"
        Me.txtPeriodDay2.Size = New System.Drawing.Size(26, 21)
        CellStyle81.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle81.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodDay2.Style = CellStyle81
        Me.txtPeriodDay2.TabIndex = 7
        '
        'LabelCell3
        '
        Me.LabelCell3.Location = New System.Drawing.Point(167, 0)
        Me.LabelCell3.Name = "LabelCell3"
        Me.LabelCell3.Selectable = False
        Me.LabelCell3.Size = New System.Drawing.Size(20, 21)
        CellStyle82.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle82.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell3.Style = CellStyle82
        Me.LabelCell3.TabIndex = 40
        Me.LabelCell3.TabStop = False
        Me.LabelCell3.Value = "日"
        '
        'LabelCell6
        '
        Me.LabelCell6.Location = New System.Drawing.Point(167, 21)
        Me.LabelCell6.Name = "LabelCell6"
        Me.LabelCell6.Selectable = False
        Me.LabelCell6.Size = New System.Drawing.Size(20, 21)
        CellStyle83.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle83.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCell6.Style = CellStyle83
        Me.LabelCell6.TabIndex = 41
        Me.LabelCell6.TabStop = False
        Me.LabelCell6.Value = "日"
        '
        'mrowAddTradePerformance
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 126
        Me.Width = 1267

    End Sub
End Class
