''' <summary>
''' 宅地建物取引業者名簿登載事項変更届出書の書類選択（Entry 1）
''' </summary>
Public Class frmNewModDoc

    Public Sub New()
        ' Entry 1 limits the document list to TB_NewModModDocMain rows whose Entry is 1. Passing
        ' Nothing as the property name means the entry forms are given no DescribedBelow value,
        ' and the document dialog gets no pDocCD when a document is edited.
        MyBase.New(1, Nothing)
        InitializeComponent()
    End Sub

    Protected Overrides Function NewDocForm() As Form
        Return New frmNewModDocAdd
    End Function

    ''' <summary>
    ''' 1 商号, 2 役員の就退任, 3 代表者, 4 氏名, 7 事務所の名称, 9 政令第2条の2の使用人, 10 専任の取引士
    ''' </summary>
    Protected Overrides Function NewSubForm(ByVal intModType As Integer) As Form
        ' ModTypes 5, 6 and 8 have no case here, so they return Nothing and OpenSub shows its
        ' ModType error instead of opening a form.
        Select Case intModType
            Case 1 : Return New frmNewModDocSubTRN
            Case 2 : Return New frmNewModDocSubExecutive
            Case 3 : Return New frmNewModDocSubDaihyou
            Case 4 : Return New frmNewModDocNM
            Case 7 : Return New frmNewModDocSubOfficeNM
            Case 9 : Return New frmNewModDocSubEmployee
            Case 10 : Return New frmNewModDocSubTrading
        End Select
        Return Nothing
    End Function

    Protected Overrides Function NewPrintForm() As Form
        Return New frmPrintMeiboChangeNotification
    End Function

    ''' <summary>
    ''' All seven content buttons share this handler. Each button's Tag must hold its ModType,
    ''' because cmdAddSub_Click reads the ModType from the Tag.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdTRN.Click, cmdExecutive.Click, cmdDaihyou.Click, cmdNM.Click, cmdOfficeNM.Click, cmdEmployee.Click, cmdTrading.Click
        cmdAddSub_Click(sender, e)
    End Sub
End Class
