<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class mrowAddTradePerformance
    Inherits GrapeCity.Win.MultiRow.Template

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Private ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Private ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell17 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell18 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell19 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private ColumnHeaderCell20 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Private CornerHeaderCell1 As GrapeCity.Win.MultiRow.CornerHeaderCell
    Private txtOrder As GrapeCity.Win.MultiRow.TextBoxCell
    Private PeriodFrom As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtSaleLandNumber As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtSaleBuildNumber As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtSaleLandBuildNumber As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtPurchaseLandNumber As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtPurchaseBuildNumber As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtPurchaseLandBuildNumber As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtExchangeLandNumber As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtExchangeBuildNumber As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtExchangeLandBuildNumber As GrapeCity.Win.MultiRow.TextBoxCell
    Private PeriodTo As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtSaleLandPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtSaleBuildPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtSaleLandBuildPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtPurchaseLandPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtPurchaseBuildPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtPurchaseLandBuildPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtExchangeLandPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtExchangeBuildPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private txtExchangeLandBuildPrice As GrapeCity.Win.MultiRow.TextBoxCell
    Private RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents txtPeriodYear1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents txtPeriodYear2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell1 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell4 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents txtPeriodMonth1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents txtPeriodMonth2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell2 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell5 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents txtPeriodDay1 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents txtPeriodDay2 As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents LabelCell3 As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents LabelCell6 As GrapeCity.Win.MultiRow.LabelCell
End Class
