' Button handlers for the customer list grid dgvCompanyInfo, whose current row supplies the
' company code for add and delete. Add asks for confirmation, opens the company-info dialog in add
' mode, then rebuilds the grid and reselects a company. Edit switches to the wait cursor and hands
' off to Go_FormEdit. Delete asks for confirmation, sets DelFlg on the current row's company in
' T_CompanyInfo, then rebuilds the grid. Failures are passed to gErrMsg with errResumeNext and are
' not rethrown.
Imports Aldevo.Extensions
Imports Aldevo.mdlMassage
Imports System.Data.SqlClient

Partial Public Class frmApplyNetConvert
    Inherits System.Windows.Forms.Form

#Region "【登録】登録ボタンをクリックした場合に発生するイベント"
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim enmMsgbox As enmMsgbox
        Dim msg As String
        Dim vbresult As String
        Dim CompanyCodeNo As Long

        Try

            'YesNoメッセージを表示
            enmMsgbox = enmMsgbox.msgQuestion
            msg = "顧客データを新規登録します。よろしいですか？"
            vbresult = ""

            ' Work continues only when gMsgbox returns True; otherwise nothing changes.
            If gMsgbox(enmMsgbox, msg, vbresult) Then

                ' CurrentRow is read only when rows exist; on an empty grid CompanyCodeNo keeps
                ' its default of 0.
                If dgvCompanyInfo.RowCount > 0 Then
                    CompanyCodeNo = CLng(dgvCompanyInfo.CurrentRow.Cells("CompanyCD").Value)
                End If

                Dim frmCompanyInfo As New frmCompanyInfo
                'ボタンイベント属性設定
                frmCompanyInfo.btnEvent = clsCommon.enmBtnEvent._Add
                frmCompanyInfo.ShowDialog()
                '会社コードを取得
                If frmCompanyInfo.CompanyCDInfo <> 0 Then
                    ' A nonzero code from the dialog replaces the earlier one, so the new company
                    ' is selected. Example: the current row holds 120; if the dialog returns 0,
                    ' row 120 is reselected, and if it returns 305, row 305 is selected.
                    CompanyCodeNo = frmCompanyInfo.CompanyCDInfo
                End If
                ' The code is read before Dispose, because a form shown with ShowDialog is not
                ' disposed when it closes.
                frmCompanyInfo.Dispose()

                'データグリッドを作成
                Set_SerachData()

                'データグリッド選択処理
                Set_SelectDataGridView(CompanyCodeNo)

            End If

        Catch ex As Exception
            'エラー処理
            vbresult = "frmCompanyInfoList - Go_FormEdit"
            gErrMsg(vbresult, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub
#End Region

#Region "【編集・閲覧】編集・閲覧ボタンをクリックした場合に発生するイベント"
    ''' <summary>
    ''' The wait cursor is set before Go_FormEdit so it shows while the edit screen loads.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' 砂時計カーソル(待機中)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        'データ編集画面へ遷移
        Go_FormEdit(Int(1))
    End Sub
#End Region

#Region "【顧客】顧客削除ボタンクリックイベント"
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim enmMsgbox As enmMsgbox
        Dim msg As String
        Dim vbresult As String

        Try
            '削除確認
            If dgvCompanyInfo.RowCount > 0 Then

                'YesNoメッセージを表示
                enmMsgbox = enmMsgbox.msgWarning
                msg = "この顧客を削除しますか？"
                vbresult = ""
                ' Exec_CompanyInfoDelFlgUpdate handles its own errors, so the grid is rebuilt even
                ' when the update fails.
                If gMsgbox(enmMsgbox, msg, vbresult) Then
                    '顧客テーブル更新
                    Exec_CompanyInfoDelFlgUpdate()
                    'データグリッドを作成
                    Set_SerachData()
                End If

            End If

        Catch ex As Exception
            vbresult = "frmCompanyInfoList - Go_FormEdit"
            gErrMsg(vbresult, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    ''' <summary>
    ''' The company row is kept and only marked deleted. The code comes from the grid's current row,
    ''' so this must run before Set_SerachData rebuilds the grid.
    ''' </summary>
    Private Sub Exec_CompanyInfoDelFlgUpdate()

        Dim Db As clsDatabase
        Dim sql As String
        Dim ParaList As List(Of SqlParameter)

        Try
            Db = New clsDatabase

            sql = "update T_CompanyInfo " &
                  "Set DelFlg=@DelFlg " &
                  "where CompanyCD =@CompanyCD"

            ParaList = New List(Of SqlParameter)
            ParaList.AddSqlParameter(New SqlParameter("@DelFlg", SqlDbType.Bit)).Value = True
            ParaList.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.NVarChar)).Value = dgvCompanyInfo.CurrentRow.Cells("CompanyCD").Value

            ' The update runs through ExecuteScalar, and the returned value is not used.
            Db.ExecuteScalar(sql, ParaList)

        Catch ex As DBConcurrencyException
            Dim msg As String = "frmCompanyInfoList - Exec_CompanyInfoDelFlgUpdate"
            ' Concurrency failures add the gstrDBConcurrencyException text in front of the stack
            ' trace.
            gErrMsg(msg, gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errResumeNext, "")
        Catch ex As Exception
            Dim msg As String = "frmCompanyInfoList - Exec_CompanyInfoDelFlgUpdate"
            gErrMsg(msg, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub
#End Region

#Region "【終了】終了ボタンをクリックした場合に発生するイベント"

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'フォームクローズ
        Me.Close()
    End Sub
#End Region

#Region "【顧客】一括チェックOFFボタンをクリックした場合に発生するイベント"
    Private Sub cmdCheckFalse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckFalse.Click
        Try
            Dim i As Integer

            ' Sets the first column of every row; on an empty grid the loop body never runs.
            For i = 0 To dgvCompanyInfo.RowCount - 1
                dgvCompanyInfo(0, i).Value = False
            Next

        Catch ex As Exception
            Dim vbresult As String = "frmMdbConv - cmdCheckFalse_Click"
            gErrMsg(vbresult, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub
#End Region

#Region "【顧客】一括チェックONボタンをクリックした場合に発生するイベント"
    Private Sub cmdCheckTrue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckTrue.Click
        Try
            Dim i As Integer

            ' Same loop as the OFF button, setting the first column of each row to True.
            For i = 0 To dgvCompanyInfo.RowCount - 1
                dgvCompanyInfo(0, i).Value = True
            Next

        Catch ex As Exception

            Dim vbresult As String = "frmMdbConv - cmdCheckTrue_Click"
            gErrMsg(vbresult, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub
#End Region

End Class
