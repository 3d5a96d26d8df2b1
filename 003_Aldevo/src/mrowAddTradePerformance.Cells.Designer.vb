Partial Public Class mrowAddTradePerformance
    Inherits GrapeCity.Win.MultiRow.Template

    Private WithEvents ColumnHeaderCell33 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell34 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell35 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell36 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell37 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell38 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell39 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell40 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell41 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell42 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell43 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell44 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell45 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell46 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell47 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell48 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell49 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell50 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell51 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell52 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell53 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell54 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell55 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell56 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell21 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell22 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell23 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell24 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell25 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell26 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell27 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents ColumnHeaderCell28 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private WithEvents SaleNumber As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents PurchaseNumber As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents ExchangeNumber As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents SalePrice As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents PurchasePrice As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents ExchangePrice As GrapeCity.Win.MultiRow.SummaryCell
    Private WithEvents ID As GrapeCity.Win.MultiRow.TextBoxCell
End Class
