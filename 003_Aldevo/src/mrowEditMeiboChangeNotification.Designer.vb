<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class mrowEditMeiboChangeNotification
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
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        Me.GcLabelCell1 = New GrapeCity.Win.MultiRow.PlusPak.GcLabelCell()
        Me.GcLabelCell2 = New GrapeCity.Win.MultiRow.PlusPak.GcLabelCell()
        Me.GcLabelCell3 = New GrapeCity.Win.MultiRow.PlusPak.GcLabelCell()
        Me.GcLabelCell4 = New GrapeCity.Win.MultiRow.PlusPak.GcLabelCell()
        Me.GcLabelCell5 = New GrapeCity.Win.MultiRow.PlusPak.GcLabelCell()
        Me.GcLabelCell6 = New GrapeCity.Win.MultiRow.PlusPak.GcLabelCell()
        '
        'Row
        '
        Me.Row.Height = 231
        CType(Me.Row, GrapeCity.Win.MultiRow.Section).Width = 611
        '
        'ColumnHeaderSection1
        '
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.GcLabelCell1)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.GcLabelCell2)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.GcLabelCell3)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.GcLabelCell4)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.GcLabelCell5)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Cells.Add(Me.GcLabelCell6)
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Height = 63
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        CType(Me.ColumnHeaderSection1, GrapeCity.Win.MultiRow.Section).Width = 611
        '
        'GcLabelCell1
        '
        Me.GcLabelCell1.Location = New System.Drawing.Point(30, 0)
        Me.GcLabelCell1.Name = "GcLabelCell1"
        Me.GcLabelCell1.Size = New System.Drawing.Size(121, 21)
        Me.GcLabelCell1.TabIndex = 0
        Me.GcLabelCell1.Value = "商号又は名称の変更"
        '
        'GcLabelCell2
        '
        Me.GcLabelCell2.Location = New System.Drawing.Point(30, 21)
        Me.GcLabelCell2.Name = "GcLabelCell2"
        Me.GcLabelCell2.Size = New System.Drawing.Size(21, 21)
        Me.GcLabelCell2.TabIndex = 1
        Me.GcLabelCell2.Value = "旧"
        '
        'GcLabelCell3
        '
        Me.GcLabelCell3.Location = New System.Drawing.Point(30, 42)
        Me.GcLabelCell3.Name = "GcLabelCell3"
        Me.GcLabelCell3.Size = New System.Drawing.Size(21, 21)
        Me.GcLabelCell3.TabIndex = 2
        Me.GcLabelCell3.Value = "新"
        '
        'GcLabelCell4
        '
        Me.GcLabelCell4.Location = New System.Drawing.Point(151, 0)
        Me.GcLabelCell4.Name = "GcLabelCell4"
        Me.GcLabelCell4.Size = New System.Drawing.Size(127, 21)
        Me.GcLabelCell4.TabIndex = 3
        Me.GcLabelCell4.Value = "代表又は個人の就退任"
        '
        'GcLabelCell5
        '
        Me.GcLabelCell5.Location = New System.Drawing.Point(278, 0)
        Me.GcLabelCell5.Name = "GcLabelCell5"
        Me.GcLabelCell5.Size = New System.Drawing.Size(142, 21)
        Me.GcLabelCell5.TabIndex = 4
        Me.GcLabelCell5.Value = "代表又は個人の氏名変更"
        '
        'GcLabelCell6
        '
        Me.GcLabelCell6.Location = New System.Drawing.Point(420, 0)
        Me.GcLabelCell6.Name = "GcLabelCell6"
        Me.GcLabelCell6.Size = New System.Drawing.Size(142, 21)
        Me.GcLabelCell6.TabIndex = 5
        Me.GcLabelCell6.Value = "代表又は個人の氏名変更"
        '
        'Me
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Height = 294
        Me.Width = 611

    End Sub
    Friend WithEvents ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents GcLabelCell1 As GrapeCity.Win.MultiRow.PlusPak.GcLabelCell
    Friend WithEvents GcLabelCell2 As GrapeCity.Win.MultiRow.PlusPak.GcLabelCell
    Friend WithEvents GcLabelCell3 As GrapeCity.Win.MultiRow.PlusPak.GcLabelCell
    Friend WithEvents GcLabelCell4 As GrapeCity.Win.MultiRow.PlusPak.GcLabelCell
    Friend WithEvents GcLabelCell5 As GrapeCity.Win.MultiRow.PlusPak.GcLabelCell
    Friend WithEvents GcLabelCell6 As GrapeCity.Win.MultiRow.PlusPak.GcLabelCell

End Class
