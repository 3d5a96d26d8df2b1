''' <summary>
''' Serves as the main work menu. Most buttons hide this form, open one document-list or application
''' form modally, dispose it when it closes and then show the menu again, so only one of the two
''' screens is visible at a time. Three buttons instead open the shared company editor on a chosen
''' page, one prints the office map directly through the print helper held in mclsCP, and two links
''' pass the update history page or the update file to xdg-open. The current company in gCompanyInfo
''' supplies the window title at load time and the company code for printing and editing.
''' </summary>
Public Class frmMenuWorkSelect
    Private Const NEW_INFO As String = "免許申請書の" & vbCr & "・新規" & vbCr & "・許可換え新規" & vbCr & "・更新" & vbCr & "手続き選択画面に移動します。"
    Private Const CHANGE_INFO As String = "・宅地建物取引業者名簿登載事項変更届出書" & vbCr & "・従業員変更届" & vbCr & "・宅地建物取引士資格登録簿変更登録申請書" & _
        vbCr & "・宅地建物取引業者免許証書換え交付申請書" & vbCr & "選択画面に移動します。"
    Private Const OTHER_INFO As String = "・宅地建物取引士死亡等届出書" & vbCr & "・廃業届出書" & vbCr & "・（第十四条の三関係）誓約書" & vbCr & "・委任状" & vbCr & "・営業保証金供託済届出書" & vbCr & "選択画面に移動します。"

    ''' <summary>
    ''' Print helper used only by cmdOfficeMap_Click; one instance lives for as long as the menu
    ''' does.
    ''' </summary>
    Private mclsCP As New clsCommonProc

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        'フォームの表示終了
        Me.Close()

        'オブジェクトを破棄
        Me.Dispose()

    End Sub

    Private Sub frmMenuWorkSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The application object is created and disposed at once, so only its constructor and
        ' Dispose have any effect here.
        Using clsApp As New clsApplication
        End Using

        Me.lblVersion.Text = "Ver" & Space(1) & "2019.05.28.2"
        ' The designer's Me.Text is used as a format string, so it must contain a {0} placeholder
        ' for gCompanyInfo.strTRN; any other brace in the title would make String.Format throw.
        Me.Text = String.Format(Me.Text, gCompanyInfo.strTRN)
    End Sub

    Private Sub cmdMenuNo1_Click(sender As Object, e As EventArgs) Handles cmdMenuNo1.Click

        Try
            ' Hiding first and showing again after ShowDialog returns keeps a single window on
            ' screen; ShowDialog blocks until the child form closes, so Show runs only after that.
            Me.Hide()

            Dim frm As New frmPrintLicenseApplicationForm
            frm.ShowDialog()

            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' explicitly before the menu reappears.
            frm.Dispose()

            ' If anything above throws after Hide, this Show is skipped and what happens next is
            ' left to gErrMsg in errResumeNext mode.
            Me.Show()

        Catch ex As Exception
            '例外が発生した時の処理
            Call gErrMsg("frmMenuLicenseApply - cmdMenuNo1_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try


    End Sub

    ''' <summary>
    ''' Same hide, modal show, dispose and show sequence as cmdMenuNo1_Click, but errors are passed
    ''' to gErrMsg with errStop instead of errResumeNext.
    ''' </summary>
    Private Sub cmdNewModModDocList_Click(sender As Object, e As EventArgs) Handles cmdNewModModDocList.Click
        ''変更後の
        ''２　名簿登載事項変更届
        ''を作成する画面
        Try
            '顧客操作メニューへ移行
            Me.Hide()

            Dim frm As New frmNewModDoc
            frm.ShowDialog()

            '顧客操作メニュー終了後、表示
            frm.Dispose()

            Me.Show()
        Catch ex As Exception
            '例外が発生した時の処理
            Call gErrMsg("frmMenuWorkSelect - cmdNewModModDocList_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try


    End Sub

    ''' <summary>
    ''' Opens the employee change notice selection in the same way; errors are reported with
    ''' errStop.
    ''' </summary>
    Private Sub cmdNewModFullTimeEngineerList_Click(sender As Object, e As EventArgs) Handles cmdNewModFullTimeEngineerList.Click
        ''変更後の
        ''３　従業員変更届
        ''を作成する画面
        Try
            '顧客操作メニューへ移行
            Me.Hide()

            Dim frm As New frmSelectEmployeeChangeNotice
            frm.ShowDialog()

            '顧客操作メニュー終了後、表示
            frm.Dispose()

            Me.Show()
        Catch ex As Exception
            '例外が発生した時の処理
            Call gErrMsg("frmMenuWorkSelect - cmdNewModFullTimeEngineerList_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try


    End Sub

    ''' <summary>
    ''' Opens the chief change notice selection in the same way, with errStop on error.
    ''' </summary>
    Private Sub cmdNewModNationalQuali_Click(sender As Object, e As EventArgs) Handles cmdNewModNationalQuali.Click
        ''変更後の
        ''４　宅建国家資格登録簿～変更届
        ''を作成する画面
        Try
            '顧客操作メニューへ移行
            Me.Hide()

            Dim frm As New frmSelectChiefChangeNotice
            frm.ShowDialog()

            '顧客操作メニュー終了後、表示
            frm.Dispose()

            Me.Show()
        Catch ex As Exception
            '例外が発生した時の処理
            Call gErrMsg("frmMenuWorkSelect - cmdNewModNationalQuali_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the licence rewrite selection in the same way; the error label passed to gErrMsg names
    ''' another form, so it is the text to search for when tracing this handler.
    ''' </summary>
    Private Sub cmdModManegeAdminModAdd_Click(sender As Object, e As EventArgs) Handles cmdModManegeAdminModAdd.Click
        ''変更後の
        ''１　免許証書き換え交付申請書
        ''を作成する画面
        Try
            '顧客操作メニューへ移行
            Me.Hide()

            Dim frm As New frmSelectRewriteLicense
            frm.ShowDialog()

            '顧客操作メニュー終了後、表示
            frm.Dispose()

            Me.Show()
        Catch ex As Exception
            '例外が発生した時の処理
            Call gErrMsg("frmMenuEtcDoc - cmdModManegeAdminModAdd_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the proxy list with the same sequence and errStop handling.
    ''' </summary>
    Private Sub cmdProxyList_Click(sender As Object, e As EventArgs) Handles cmdProxyList.Click
        Try
            Me.Hide()

            Dim frm As New frmProxyList
            frm.ShowDialog()

            '顧客操作メニュー終了後、表示
            frm.Dispose()

            Me.Show()
        Catch ex As Exception
            '例外が発生した時の処理
            Call gErrMsg("frmMenuEtcDoc - cmdNext_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Sub cmdDeathList_Click(sender As Object, e As EventArgs) Handles cmdDeathList.Click
        ''死亡等の届出
        Try
            Me.Hide()

            Dim frm As New frmEditOtherDocDeathList
            frm.ShowDialog()

            '顧客操作メニュー終了後、表示
            frm.Dispose()

            Me.Show()
        Catch ex As Exception
            '例外が発生した時の処理
            Call gErrMsg("frmMenuWorkSelect - cmdNext_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    ''' <summary>
    ''' This handler and the plain list handlers below it, apart from cmdOfficeMap_Click, have no
    ''' Try block. An exception from the child form therefore leaves the click handler unhandled,
    ''' and Me.Show is never reached.
    ''' </summary>
    Private Sub cmdEtcDocCertificate_Click(sender As Object, e As EventArgs) Handles cmdEtcDocCertificate.Click
        ''廃業等の届出
        Me.Hide()

        Dim frm As New frmEditOtherDocClosedList
        frm.ShowDialog()

        '顧客操作メニュー終了後、表示
        frm.Dispose()

        Me.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '保証金供託済み
        Me.Hide()

        Dim frm As New frmEditOtherDocDepositList
        frm.ShowDialog()

        '顧客操作メニュー終了後、表示
        frm.Dispose()

        Me.Show()
    End Sub

    Private Sub cmdNotRegistryCert_Click(sender As Object, e As EventArgs) Handles cmdNotRegistryCert.Click
        ''免許を受けない者に関する機動右席の代表者に係わる誓約書
        Me.Hide()

        Dim frm As New frmEditOtherDocCommitList
        frm.ShowDialog()

        '顧客操作メニュー終了後、表示
        frm.Dispose()

        Me.Show()


    End Sub

    Private Sub cmdSendCnfirmDocs_Click(sender As Object, e As EventArgs) Handles cmdSendCnfirmDocs.Click
        ''始末書
        Me.Hide()

        Dim frm As New frmEditOtherDocManuscriptList
        frm.ShowDialog()

        '顧客操作メニュー終了後、表示
        frm.Dispose()

        Me.Show()

    End Sub

    Private Sub cmdOfficeMap_Click(sender As Object, e As EventArgs) Handles cmdOfficeMap.Click
        ''事務所案内図印刷
        'すぐに印刷
        Try
            ' The print helper takes a DataRow, so a throwaway table supplies the Form and DocName
            ' columns the row needs. The row is never added to the table; it is only filled in and
            ' passed on.
            Dim tableTemp As New DataTable("table")
            Dim rowTemp As DataRow = Nothing

            'テーブルの列(抽出項目)設定
            tableTemp.Columns.Add("Form")
            tableTemp.Columns.Add("DocName")

            '行設定
            rowTemp = tableTemp.NewRow
            rowTemp("Form") = "Z03"
            rowTemp("DocName") = "事務所の案内図"

            '印刷Excel出力
            If (mclsCP.OpenPrintOption(3003, rowTemp, True)) Then
                mclsCP.ExecPrint(rowTemp, gCompanyInfo.lngCompanyCD, "", False, Nothing, 0)
            End If

        Catch ex As Exception
            '例外が発生した時の処理
            Call gErrMsg("frmMenuWorkSelect - cmdOfficeMap_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    Private Sub cmdPhoto_Click(sender As Object, e As EventArgs)
        ''事務所外観写真
    End Sub

    Private Sub cmdRegain_Click(sender As Object, e As EventArgs) Handles cmdRegain.Click
        ''営業保証金 取戻済届
        Me.Hide()

        Dim frm As New frmBusinessGuaranteeBackList
        frm.ShowDialog()

        '顧客操作メニュー終了後、表示
        frm.Dispose()

        Me.Show()

    End Sub

    Private Sub cmdNoOffer_Click(sender As Object, e As EventArgs) Handles cmdNoOffer.Click
        ''債権の申し出のない届
        Me.Hide()

        Dim frm As New frmNoLoanOfferList
        frm.ShowDialog()

        '顧客操作メニュー終了後、表示
        frm.Dispose()

        Me.Show()

    End Sub

    Private Sub cmdReissue_Click(sender As Object, e As EventArgs) Handles cmdReissue.Click
        ''再交付申請
        Me.Hide()

        Dim frm As New frmReissueList
        frm.ShowDialog()

        '顧客操作メニュー終了後、表示
        frm.Dispose()

        Me.Show()

    End Sub

    Private Sub cmd502_Click(sender As Object, e As EventArgs) Handles cmd502.Click
        ''宅建業法第５０条２項届出
        Me.Hide()

        Dim frm As New frm502List
        frm.ShowDialog()

        '顧客操作メニュー終了後、表示
        frm.Dispose()

        Me.Show()

    End Sub

    Private Sub lblHistory_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblHistory.LinkClicked
        ' gstrUpdateSite is joined straight to a relative path, so it must end with a slash.
        ' xdg-open opens the address in the default browser (Mono's shell execute finds none for a URL).
        Process.Start("xdg-open", gstrUpdateSite & "verup/aldevoupdatehistory.html")
    End Sub

    Private Sub lblVerupFile_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblVerupFile.LinkClicked
        If MsgBox("最新のバージョンアップファイルをダウンロードします。" & vbCrLf &
                  "よろしいですか？", vbQuestion + vbYesNo, "確認") = vbYes Then

            ' This line is reached only after the user answers Yes; answering No closes the prompt
            ' and does nothing else.
            Process.Start("xdg-open", gstrVersionUpFile)
        End If

    End Sub

    ''' <summary>
    ''' Menu buttons 2 to 4 map to editor pages 1 to 3; for example, cmdMenuNo3 passes page 2.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles cmdMenuNo2.Click
        'メニュー２：顧客情報編集
        Go_FormEdit(Int(1))

    End Sub

    Private Sub cmdMenuNo3_Click(sender As Object, e As EventArgs) Handles cmdMenuNo3.Click
        'メニュー３：事務所情報編集
        Go_FormEdit(Int(2))

    End Sub

    Private Sub cmdMenuNo4_Click(sender As Object, e As EventArgs) Handles cmdMenuNo4.Click
        'メニュー４：職員情報編集
        Go_FormEdit(Int(3))

    End Sub

    ''' <summary>
    ''' Opens frmCompanyInfo in edit mode on the given page for the current company. Unlike the list
    ''' handlers, this path does not hide the menu, which stays behind the modal editor. If the
    ''' editor throws during ShowDialog, Dispose is skipped and the error goes to gErrMsg with
    ''' errResumeNext.
    ''' </summary>
    Private Sub Go_FormEdit(ByVal intPageNo As Integer)
        '目的：指定されたページの編集フォームを呼び出す
        Try
            Dim frmEdit As New frmCompanyInfo       'インスタンス生成
            frmEdit.btnEvent = clsCommon.enmBtnEvent._Edit          'プロパティに値を設定 
            frmEdit.PageNo = intPageNo
            ' The company code is read from gCompanyInfo each time the editor opens, so the editor
            ' always works on the company that is current at that moment.
            frmEdit.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            frmEdit.ShowDialog()                             'フォームの表示
            frmEdit.Dispose()                               'オブジェクトを破棄

        Catch ex As Exception
            '例外が発生した時の処理
            Call gErrMsg("frmCompanyInfoList - Go_FormEdit", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub
End Class
