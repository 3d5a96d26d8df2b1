''' <summary>
''' 宅地建物取引士資格登録簿変更登録申請の書類選択（Entry 3）。書類は申請者（StaffCD を DescribedBelow）ごと。
''' </summary>
Public Class frmSelectChiefChangeNotice

    Public Sub New()
        ' Entry 3 picks this notice's documents. OpenSub sets the entry form's pStaffCD property
        ' by name to the current document's DescribedBelow, so that form must have a pStaffCD
        ' property.
        MyBase.New(3, "pStaffCD")
        InitializeComponent()
    End Sub

    Protected Overrides Function NewDocForm() As Form
        Return New frmEditChiefChangeNoticeDocName
    End Function

    ''' <summary>34 業務に従事する宅地建物取引業者に関する事項</summary>
    Protected Overrides Function NewSubForm(ByVal intModType As Integer) As Form
        ' Any ModType other than 34 gives Nothing, which OpenSub reports as bad data.
        Return If(intModType = 34, New frmEditChiefChangeNoticeMatters, Nothing)
    End Function

    Protected Overrides Function NewPrintForm() As Form
        Return New frmPrintChiefChangeNotification
    End Function

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdMatters.Click
        cmdAddSub_Click(sender, e)
    End Sub
End Class
