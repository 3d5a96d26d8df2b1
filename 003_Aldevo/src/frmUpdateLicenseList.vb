' Lists companies whose licences are due for renewal, lets the user narrow the list by a range of
' renewal dates, and hands the rows shown to printing. On load, Set_AllData fills the shared
' DataSet mds with open companies whose ExpirationDate falls on or before four months from today.
' The grid is then bound to that DataSet's first table, and a row template and a custom Escape
' action are installed. The search button rebuilds the SQL text in mstrCpmpanyInfoSQL, clears mds
' and refills it, so the bound grid shows the new rows. The print button copies every grid row
' into a new table, prints it, exposes it through PrintList and closes the form.
Imports System.Data.SqlClient
Imports System.Security
Imports GrapeCity.Win.MultiRow
Imports Aldevo.clsDatabase
Imports Aldevo.mdlMassage
Imports System.Globalization

Public Class frmUpdateLicenseList
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase
    ''' <summary>
    ''' Holds the query result. The grid binds to its first table, so a search refills this same
    ''' DataSet instead of replacing it.
    ''' </summary>
    Dim mds As New DataSet
    Dim mrmds As New DataSet
    ''' <summary>
    ''' Base SELECT shared by load and search. ExpDate is ExpirationDate plus five years minus one
    ''' day, so an ExpirationDate of April 1 in year N gives March 31 in year N+5. Address
    ''' concatenates prefecture, city and the two address lines of the office flagged
    ''' CentralOfficeFlg = 1, with ISNULL turning missing parts into empty text. Set_AllData appends
    ''' its WHERE to this field, so the field must hold the bare SELECT when that method runs.
    ''' </summary>
    Dim mstrCpmpanyInfoSQL As String = "SELECT ClosedFlg,ExpirationDate,DateAdd(day,-1,DateAdd(year,5,ExpirationDate)) AS ExpDate,TRN,DaihyouNM,(ISNULL(TB_City.PrefName1,'') + ISNULL(TB_City.CityName,'') + ISNULL(TB_OfficeMst.Address1,'') + ISNULL(TB_OfficeMst.Address2,'')) AS Address , LicenseNumber1,LicenseNumber2,LicenseNumber3,LicenseHoldersCD,TB_OfficeMst.Tel,TB_OfficeMst.FAX,T_PrefMst.PrefNM,TB_City.PrefName1 AS PN,TB_City.CityName AS CN From TB_CompanyInfo LEFT JOIN T_PrefMst ON TB_CompanyInfo.LicenseNumber1 = T_PrefMst.PrefCD LEFT JOIN TB_OfficeMst On TB_CompanyInfo.CompanyCD = TB_OfficeMst.BelongCompanyCD And TB_OfficeMst.CentralOfficeFlg = 1 Left JOIN TB_City On TB_OfficeMst.CityCD = TB_City.CityCode "
    ''' <summary>
    ''' Used only by Set_AllData; search appends its own ORDER BY.
    ''' </summary>
    Dim mstrCpmpanyInfoOrderby As String = " ORDER BY ExpirationDate ASC"
    Dim mlngCompanyCD As Long
    Dim mdsPrintList As DataTable

    ''' <summary>
    ''' 会社コードの設定
    ''' </summary>
    ''' <value>会社コード</value>
    ''' <remarks></remarks>
    WriteOnly Property CompanyCDInfo As Long
        Set(value As Long)
            mlngCompanyCD = value
        End Set
    End Property

    ''' <summary>
    ''' 印刷リストの返り値
    ''' </summary>
    ''' <value></value>
    ''' <returns>印刷リスト</returns>
    ''' <remarks></remarks>
    Property PrintList As DataTable
        Get
            ' Set_PrintData assigns the printed table just before closing the form, so a caller
            ' reads it after the form has closed.
            Return mdsPrintList
        End Get
        Set(value As DataTable)
            mdsPrintList = value
        End Set
    End Property

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmUpdateLicenseList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'データの取得
            Set_AllData()
            ' Binding must follow Set_AllData, whose Fill creates the first table in mds. If the
            ' fill fails, the exception skips this line.
            mrowUpdateLicense.DataSource = mds.Tables(0)
            '行テンプレートの設定
            Set_TemplateControl()

            '明細行のESCキー無効
            mrowUpdateLicense.ShortcutKeyManager.Unregister(Keys.Escape)
            '明細行のESCキー有効
            mrowUpdateLicense.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)
            '常にフォーカスを受け取る
            Me.KeyPreview = True

        Catch ex As UpdateLicenseListException
            ' Set_AllData and Set_TemplateControl report the error before throwing this, so the
            ' form only closes here.
            Me.Close()

        Catch ex As Exception
            gErrMsg("frmUpdateLicenseList - frmUpdateLicenseList_Load", ex.StackTrace)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' データを設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_AllData()

        Dim cnn As New OleDb.OleDbConnection
        Dim adp As New OleDb.OleDbDataAdapter

        Dim prmToDay As OleDb.OleDbParameter
        Dim myDate As Date
        ' False ignores user overrides of the culture, and the calendar is set to Gregorian, so
        ' the year in endDate is written in Gregorian form.
        Dim ci As New CultureInfo("ja-JP", False)
        myDate = Date.Today
        ' The cutoff is four months ahead of today. A run on January 10 lists every open company
        ' whose ExpirationDate is on or before May 10.
        myDate = myDate.AddMonths(4)
        ci.DateTimeFormat.Calendar = New GregorianCalendar()
        Dim endDate As String = CStr(myDate.ToString("yyyy-MM-dd 00:mm:ss.fff", ci))

        Try

            cnn.ConnectionString = gstrCon
            adp.SelectCommand = New OleDb.OleDbCommand(mstrCpmpanyInfoSQL + " WHERE DelFlg=0 AND ClosedFlg=0 AND ExpirationDate <=?" + mstrCpmpanyInfoOrderby, cnn)
            ' OleDb binds ? placeholders by position, so the parameter name is only a label; this
            ' single parameter fills the one ? in the WHERE clause.
            prmToDay = New OleDb.OleDbParameter("@ExpirationDate", endDate)
            adp.SelectCommand.Parameters.Add(prmToDay)
            ' When mds is empty, Fill creates the table the grid binds to. On a later call the
            ' rows are added to that table, which is why search clears mds first.
            adp.Fill(mds)

        Catch ex As Exception

            gErrMsg("frmUpdateLicenseList - Set_AllData", ex.StackTrace)
            ' Rethrowing as UpdateLicenseListException lets callers tell a failure already
            ' reported apart from an unexpected one.
            Throw New UpdateLicenseListException

        Finally

            ' Runs on success and failure alike, so the connection and adapter are released either
            ' way.
            cnn.Dispose()
            adp.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' スペースキーの入力でテキストボックス中に日付を表示するロジック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmUpdateLicenseList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try
            'スペースキーの入力でテキストボックス中にカレンダーを表示
            If e.KeyCode = Keys.Space And txtPeriodFrom.Focused Then

                ' Space in a focused period box opens the date builder on that box in Japanese
                ' date-string mode. KeyPreview lets the form see the key before the box does.
                e.Handled = True
                mclsCP.Set_DateBuilder(
                txtPeriodFrom,
                clsCommon.DateBuilderModeEnum._DateBox,
                clsCommon.enmObjectType._TextBox,
                False,
                clsCommon.enmCalendarType._JpDateStr
                )

            ElseIf e.KeyCode = Keys.Space And txtPeriodTo.Focused Then

                e.Handled = True
                mclsCP.Set_DateBuilder(
                txtPeriodTo,
                clsCommon.DateBuilderModeEnum._DateBox,
                clsCommon.enmObjectType._TextBox,
                False,
                clsCommon.enmCalendarType._JpDateStr
                )

            End If

            'EnterキーをTabキーと同じ動作にする
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                ' Enter is sent on as a Tab keystroke, so focus moves to the next control in tab
                ' order.
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception

            gErrMsg("frmUpdateLicenseList - frmUpdateLicenseList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)

        End Try

    End Sub

    ''' <summary>
    ''' MultiRowデータエラー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrowAddTradePerformance_DataError(sender As Object, e As GrapeCity.Win.MultiRow.DataErrorEventArgs) Handles mrowUpdateLicense.DataError

        If e.Exception IsNot Nothing Then
            ' Any grid data error is shown to the user as a stop message carrying the exception
            ' text.
            gMsgbox(enmMsgbox.msgStop, e.Exception.Message, "")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' 日付入力のショートカット
    ''' テキストボックスのクリックでカレンダーを表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DateBuilder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodFrom.Click, txtPeriodTo.Click

        Try

            ' Both period boxes share this handler. sender is the box that was clicked, so the
            ' date builder fills whichever one it was.
            mclsCP.Set_DateBuilder(
                sender,
                clsCommon.DateBuilderModeEnum._DateBox,
                clsCommon.enmObjectType._TextBox,
                False,
                clsCommon.enmCalendarType._JpDateStr
                )

        Catch ex As Exception

            gErrMsg("frmUpdateLicenseList - DateBuilder_Click", ex.StackTrace, enmErrMsg.errResumeNext)
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' 明細行のテンプレート
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_TemplateControl()

        Try

            ' Set_PrintData reads cells such as txtCompanyCD and txtExpDate by name, so those
            ' names must exist in this template.
            Dim Mrow As mrowUpdateLicenseList = New mrowUpdateLicenseList()
            mrowUpdateLicense.Template = Mrow

        Catch ex As Exception

            gErrMsg("frmUpdateLicenseList - Set_TemplateControl", ex.StackTrace)
            Throw New UpdateLicenseListException

        End Try

    End Sub

    ''' <summary>
    ''' 検索ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click

        Dim cnn As New OleDb.OleDbConnection
        Dim adp As New OleDb.OleDbDataAdapter
        Dim ci As New CultureInfo("ja-JP", False)
        ci.DateTimeFormat.Calendar = New GregorianCalendar()
        ' Resets the SQL to the bare SELECT on every search, because the branches below append
        ' WHERE and ORDER BY with +=. Without the reset, a previous search's clauses would remain.
        mstrCpmpanyInfoSQL = "SELECT ClosedFlg,ExpirationDate,DateAdd(day,-1,DateAdd(year,5,ExpirationDate)) AS ExpDate,TRN,DaihyouNM,(ISNULL(TB_City.PrefName1,'') + ISNULL(TB_City.CityName,'') + ISNULL(TB_OfficeMst.Address1,'') + ISNULL(TB_OfficeMst.Address2,'')) AS Address , LicenseNumber1,LicenseNumber2,LicenseNumber3,LicenseHoldersCD,TB_OfficeMst.Tel,TB_OfficeMst.FAX,T_PrefMst.PrefNM,TB_City.PrefName1 AS PN,TB_City.CityName AS CN From TB_CompanyInfo LEFT JOIN T_PrefMst ON TB_CompanyInfo.LicenseNumber1 = T_PrefMst.PrefCD LEFT JOIN TB_OfficeMst On TB_CompanyInfo.CompanyCD = TB_OfficeMst.BelongCompanyCD And TB_OfficeMst.CentralOfficeFlg = 1 Left JOIN TB_City On TB_OfficeMst.CityCD = TB_City.CityCode "
        ' Emptying mds keeps the grid bound to the same table while Fill below adds only the new
        ' result. If parsing or the query fails afterwards, the grid stays empty.
        mds.Clear()

        Try

            ' With both boxes empty, the load-time list is restored, using the four-month
            ' ExpirationDate cutoff instead of a renewal-date range. The reset gives Set_AllData
            ' the bare SELECT it appends to.
            If txtPeriodFrom.Text = String.Empty And txtPeriodTo.Text = String.Empty Then
                mstrCpmpanyInfoSQL = "SELECT ClosedFlg,ExpirationDate,DateAdd(day,-1,DateAdd(year,5,ExpirationDate)) AS ExpDate,TRN,DaihyouNM,(ISNULL(TB_City.PrefName1,'') + ISNULL(TB_City.CityName,'') + ISNULL(TB_OfficeMst.Address1,'') + ISNULL(TB_OfficeMst.Address2,'')) AS Address , LicenseNumber1,LicenseNumber2,LicenseNumber3,LicenseHoldersCD,TB_OfficeMst.Tel,TB_OfficeMst.FAX,T_PrefMst.PrefNM,TB_City.PrefName1 AS PN,TB_City.CityName AS CN From TB_CompanyInfo LEFT JOIN T_PrefMst ON TB_CompanyInfo.LicenseNumber1 = T_PrefMst.PrefCD LEFT JOIN TB_OfficeMst On TB_CompanyInfo.CompanyCD = TB_OfficeMst.BelongCompanyCD And TB_OfficeMst.CentralOfficeFlg = 1 Left JOIN TB_City On TB_OfficeMst.CityCD = TB_City.CityCode "
                Set_AllData()
                Exit Sub
            ElseIf txtPeriodTo.Text = String.Empty Then
                ' Filters on the computed renewal date, not on ExpirationDate. Date.Parse uses the
                ' current culture and throws on text it cannot read, which lands in the Catch
                ' below.
                Dim fromDate As Date = Date.Parse(txtPeriodFrom.Text)
                mstrCpmpanyInfoSQL += " WHERE DelFlg=0 AND ClosedFlg=0 AND DateAdd(day,-1,DATEADD(YEAR, 5, ExpirationDate)) >= '" + fromDate.ToString("yyyy-MM-dd 00:mm:ss.fff", ci) + "'"
            ElseIf txtPeriodFrom.Text = String.Empty Then
                Dim toDate As Date = Date.Parse(txtPeriodTo.Text)
                mstrCpmpanyInfoSQL += " WHERE DelFlg=0 AND ClosedFlg=0 AND DateAdd(day,-1,DATEADD(YEAR, 5, ExpirationDate)) <= '" + toDate.ToString("yyyy-MM-dd 00:mm:ss.fff", ci) + "'"
            Else
                Dim fromDate As Date = Date.Parse(txtPeriodFrom.Text)
                Dim toDate As Date = Date.Parse(txtPeriodTo.Text)
                ' With both dates given, the range includes each end: a renewal date equal to
                ' fromDate or toDate is listed.
                mstrCpmpanyInfoSQL += " WHERE DelFlg=0 AND ClosedFlg=0 AND DateAdd(day,-1,DATEADD(YEAR, 5, ExpirationDate)) >= '" + fromDate.ToString("yyyy-MM-dd 00:mm:ss.fff", ci) + "' AND DateAdd(day,-1,DATEADD(YEAR, 5, ExpirationDate)) <= '" + toDate.ToString("yyyy-MM-dd 00:mm:ss.fff", ci) + "'"
            End If

            ' Same ordering as the load-time list, earliest ExpirationDate first.
            mstrCpmpanyInfoSQL += " ORDER BY ExpirationDate ASC"
            cnn.ConnectionString = gstrCon
            adp.SelectCommand = New OleDb.OleDbCommand(mstrCpmpanyInfoSQL, cnn)

            adp.Fill(mds)

        Catch ex As Exception

            ' A search error is reported and the form stays open.
            gErrMsg("frmUpdateLicenseList - Set_SerachData", ex.StackTrace, enmErrMsg.errResumeNext)
            Exit Sub

        Finally

            cnn.Dispose()
            adp.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' 閉じる処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        Dim stb As enmMsgbox
        Dim msg As String
        Dim cap As String

        Try

            stb = enmMsgbox.msgQuestion
            msg = gstrCancelClose
            cap = gstrCancelCloseTitle

            ' The form closes only when the confirmation returns True; otherwise it stays open
            ' with its data.
            Dim blnResult As Boolean = gMsgbox(stb, msg, cap)

            gstrCancelCloseTitle = cap
            gstrCancelClose = msg

            If blnResult Then
                Me.Close()
            End If

        Catch ex As Exception

            cap = "frmUpdateLicenseList - cmdCancel_Click"
            gErrMsg(cap, ex.StackTrace, enmErrMsg.errResumeNext)

        End Try

    End Sub

    ''' <summary>
    ''' 印刷ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click

        Try
            ' Set_PrintData reports its own errors before throwing, so the exception is absorbed
            ' here and the form stays open.
            Set_PrintData()
        Catch ex As UpdateLicenseListException
        End Try

    End Sub

    ''' <summary>
    ''' 印刷するデータを設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_PrintData()

        Try

            Dim ModFg As Boolean = False
            'ローカルテーブルを用意する
            Dim dt As New DataTable("table")
            Dim rowLocal As DataRow = Nothing

            'ローカルテーブルのカラムを定義する
            dt.Columns.Add("Form")
            dt.Columns.Add("DocName")
            dt.Columns.Add("CompanyCD")
            dt.Columns.Add("ExpDate")
            dt.Columns.Add("TRN")
            dt.Columns.Add("Address")
            dt.Columns.Add("Address1")
            dt.Columns.Add("Address2")
            dt.Columns.Add("Tel")
            dt.Columns.Add("FAX")
            dt.Columns.Add("PrefNM")
            dt.Columns.Add("LicenseNumber2")
            dt.Columns.Add("LicenseNumber3")
            dt.Columns.Add("DaihyouNM")


            ' One print row is made for each grid row, in grid order, whether or not the row is
            ' selected.
            For RowCount As Integer = 0 To mrowUpdateLicense.Rows.Count - 1
                'ローカルテーブルの行バッファを確保する
                rowLocal = dt.NewRow

                'データを設定する
                rowLocal.Item("CompanyCD") = mrowUpdateLicense.Rows(RowCount).Cells("txtCompanyCD").Value
                ' ExpDate takes DisplayText, so the date prints as formatted in the grid, while
                ' the other cells copy their raw Value.
                rowLocal.Item("ExpDate") = mrowUpdateLicense.Rows(RowCount).Cells("txtExpDate").DisplayText
                rowLocal.Item("TRN") = mrowUpdateLicense.Rows(RowCount).Cells("txtTRN").Value
                rowLocal.Item("Address") = mrowUpdateLicense.Rows(RowCount).Cells("txtAddress").Value
                rowLocal.Item("Address1") = mrowUpdateLicense.Rows(RowCount).Cells("txtadd1").Value
                rowLocal.Item("Address2") = mrowUpdateLicense.Rows(RowCount).Cells("txtadd2").Value
                rowLocal.Item("Tel") = mrowUpdateLicense.Rows(RowCount).Cells("txtTel").Value
                rowLocal.Item("FAX") = mrowUpdateLicense.Rows(RowCount).Cells("txtFAX").Value
                rowLocal.Item("PrefNM") = mrowUpdateLicense.Rows(RowCount).Cells("txtPrefNM").Value
                rowLocal.Item("LicenseNumber2") = mrowUpdateLicense.Rows(RowCount).Cells("txtLicenseNumber2").Value
                rowLocal.Item("LicenseNumber3") = mrowUpdateLicense.Rows(RowCount).Cells("txtLicenseNumber3").Value
                rowLocal.Item("DaihyouNM") = mrowUpdateLicense.Rows(RowCount).Cells("txtDaihyouNM").Value
                ' Every row carries the same form code and document title, which the print routine
                ' receives with the table.
                rowLocal.Item("Form") = "Z02"
                rowLocal.Item("DocName") = "免許更新対象者リスト"

                'データをテーブルに追加する
                dt.Rows.Add(rowLocal)
                'データの変更フラグをON
                ModFg = True

            Next RowCount


            'データがない場合
            If Not ModFg Then
                ' Reached only when the grid has no rows at all.
                MsgBox("印刷対象が選択されていません。", MsgBoxStyle.Question, "確認")
                Exit Sub
            End If

            ' rowLocal is the last row added, and the whole table is passed as well.
            mclsCP.ExecPrint(rowLocal, 0, "", False, dt, 0)


            ' PrintList is set only after a print call that did not throw. The form then closes so
            ' the caller can pick the table up.
            mdsPrintList = dt
            Me.Close()

        Catch ex As Exception

            gErrMsg("frmUpdateLicenseList - Set_PrintData", ex.StackTrace)
            ' Rethrown so cmdPrint_Click knows the error has already been reported.
            Throw New UpdateLicenseListException

        End Try

    End Sub

    ''' <summary>
    ''' ESCキー無効
    ''' </summary>
    ''' <remarks>マルチロウを参照</remarks>
    Private Class CustomCancelAction
        Implements GrapeCity.Win.MultiRow.IAction

        ' アクション名を返します。 セルメニューに表示されます。
        Public ReadOnly Property DisplayName As String Implements GrapeCity.Win.MultiRow.IAction.DisplayName
            Get
                ' Returns the type name, since ToString is not overridden in this class.
                Return Me.ToString()
            End Get
        End Property

        ' アクションが実行できる時にtrueを返します。
        Public Function CanExecute(ByVal target As GrapeCity.Win.MultiRow.GcMultiRow) As Boolean Implements GrapeCity.Win.MultiRow.IAction.CanExecute
            ' Always executable, so Escape in the grid always reaches Execute.
            Return True
        End Function

        ' アクションを実行する場合に呼ばれます。
        Public Sub Execute(ByVal target As GrapeCity.Win.MultiRow.GcMultiRow) Implements GrapeCity.Win.MultiRow.IAction.Execute
            ' セルがインライン編集中 かつ セルの値が変更されている場合に処理を行います。
            If target.IsCurrentCellInEditMode AndAlso target.IsCurrentCellDirty Then
                ' Only an edit in progress whose value has changed is cancelled, restoring the
                ' value from before editing; in any other state Escape does nothing in the grid.
                GrapeCity.Win.MultiRow.EditingActions.CancelEdit.Execute(target)
            End If
        End Sub
    End Class

End Class
