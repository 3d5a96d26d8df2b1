''' <summary>
''' 従業員変更届の書類選択（Entry 2）。書類は事務所（OfficeCD を DescribedBelow）ごと。
''' </summary>
Public Class frmSelectEmployeeChangeNotice

    Public Sub New()
        ' Entry 2 picks this notice's documents. OpenSub sets the entry form's pOfficeCD property
        ' by name to the current document's DescribedBelow, and OpenDoc passes that value as
        ' pDocCD when a document is edited.
        MyBase.New(2, "pOfficeCD")
        InitializeComponent()
    End Sub

    Protected Overrides Function NewDocForm() As Form
        Return New frmEditEmployeeChangeNoticeDocName
    End Function

    ''' <summary>21 新たに従事する者, 22 従事しなくなった者, 23 氏名変更, 24 転勤した者</summary>
    Protected Overrides Function NewSubForm(ByVal intModType As Integer) As Form
        ' Any other ModType falls through to Nothing, and OpenSub then shows an error instead of
        ' opening a form.
        Select Case intModType
            Case 21 : Return New frmAddEmployeeChangeNoticeEmployee
            Case 22 : Return New frmDeleteEmployeeChangeNoticeEmployee
            Case 23 : Return New frmEditEmployeeChangeNoticeName
            Case 24 : Return New frmEditEmployeeChangeNoticeRelocation
        End Select
        Return Nothing
    End Function

    Protected Overrides Function NewPrintForm() As Form
        Return New frmPrintEmployeeChangeNotification
    End Function

    ''' <summary>
    ''' The Tags of these four buttons must hold 21 to 24, so that cmdAddSub_Click opens the
    ''' matching entry form.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAddEmployee.Click, cmdDeleteEmployee.Click, cmdName.Click, cmdRelocation.Click
        cmdAddSub_Click(sender, e)
    End Sub
End Class
