' Lists customers from a database query, lets the user filter and sort them, and opens other forms
' for the chosen customer. Set_ComboBox_Sort fills the sort combo, and Set_SerachData appends the
' combo's value as the sort column when it refills the shared dataset mds; leaving any search box
' re-runs it. Go_FormMenu, Go_FormEdit and cmdAdd_Click pass the customer through the global
' gCompanyInfo or form properties and open a modal form. After that form closes, each of them
' refills the list and reselects by customer code, so the user keeps their place. Three helpers
' work directly on tables with their own connections: one blanks a staff name, one resets stored
' dates to the first of their month, and one records which PC has a customer in use.
Partial Public Class frmCompanyInfoList
    Inherits System.Windows.Forms.Form

    '****************************************
    '*　プライベート変数
    '****************************************

    '共通クラス
    '↓1/10追加分(フリガナを行うため)---------------------------------------
    '↑1/10追加分(フリガナを行うため)---------------------------------------

    '******************************************************
    '*　■顧客一覧でのコンボボックスの設定処理
    '*
    '*　処理概要：顧客一覧画面でソートするカラムを指定し、並び替えを可能にする
    '　　　　    データバインドは手動で行う
    '*
    '******************************************************
    Private Sub Set_ComboBox_Sort()
        ' Builds a two-row table that pairs each ORDER BY column name with its Japanese label by
        ' array index. The loop runs to UBound(strValue), so strName must be at least as long or
        ' the loop throws. The Value column is typed Object, so SelectedValue returns the
        ' column-name string itself.
        Try
            Dim strValue() As Object = New Object() {"TRNKana", "CompanyCD"}
            Dim strName() As String = New String() {"フリガナ", "顧客ｺｰﾄﾞ"}
            Dim dt = New DataTable

            dt.Columns.Add("Value", GetType(Object))
            dt.Columns.Add("Name")

            Dim workrow As DataRow
            For i As Integer = 0 To UBound(strValue)
                workrow = dt.NewRow()
                workrow("Value") = strValue(i)
                workrow("Name") = strName(i)
                dt.Rows.Add(workrow)
            Next

            ' Once bound, the combo selects the first row, TRNKana, so lists sort by that column
            ' until the user picks another.
            cmbSort.DataSource = dt
            cmbSort.ValueMember = dt.Columns(0).ColumnName
            cmbSort.DisplayMember = dt.Columns(1).ColumnName

        Catch ex As Exception
            ' Unlike the other routines here, failures are reported with errStop and then rethrown
            ' as CompanyInfoListException, so the caller must handle them.
            gErrMsg("frmCompanyInfoList - SetCombo_Sort", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New CompanyInfoListException
        End Try
    End Sub

    '******************************************************
    '**　データをセット
    '******************************************************
    Private Sub Set_SerachData()
        ' The query starts from mstrCpmpanyInfoSQL, and mclsCP is then handed the adapter to apply
        ' the tagged controls of panSearch and the kana controls of panS_Kana (column "TRNkana").
        Dim cn = New OleDb.OleDbConnection
        Dim da = New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Try
            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDb.OleDbCommand(mstrCpmpanyInfoSQL, cn)  '2016/03/18
            mclsCP.Set_SearchWhereTextParameter_UseTag(panSearch, da, Me.Name)
            '▼2016/03/18
            mclsCP.Set_SearchWhereTextParameterJapaneseAlphabet_UseTag(panS_Kana, da, "TRNkana")  '2016/01/11
            ' The ORDER BY text is added only after both mclsCP calls, so it ends the statement.
            ' With "フリガナ" selected, the command gains mstrCpmpanyInfoOrderby followed by
            ' "TRNKana".
            da.SelectCommand.CommandText += mstrCpmpanyInfoOrderby & cmbSort.SelectedValue
            '▲2016/03/18


            mds.Clear()
            ' mds is cleared first, so Fill replaces the list rather than adding rows to those
            ' already held.
            da.Fill(mds)

        Catch ex As Exception
            ' The error is logged with errResumeNext and not rethrown, so after a failed Fill the
            ' list stays empty from the Clear.
            gErrMsg("frmCompanyInfoList - Set_SerachData", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
            ' The connection is never opened here; Fill opens and closes it itself, and both
            ' objects are disposed on every path.
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    '******************************************************
    '**　指定されたデータをフォーカスセット
    '******************************************************
    Private Sub Set_SelectDataGridView(ByVal lngCD As Long)
        ' Scans the grid rows in order and selects the first whose CompanyCD cell equals lngCD. It
        ' keeps the current column, then calls Set_OriginalDisp for that row.
        Try
            Dim blnFnd As Boolean = False

            For i As Integer = 0 To dgvCompanyInfo.RowCount - 1
                If dgvCompanyInfo.Rows(i).Cells("CompanyCD").Value = lngCD Then
                    dgvCompanyInfo.Rows(i).Selected = True
                    ' The column index comes from the existing current cell, so the selection
                    ' moves to another row without changing the column.
                    dgvCompanyInfo.CurrentCell = dgvCompanyInfo.Item(dgvCompanyInfo.CurrentCell.ColumnIndex, i)
                    Set_OriginalDisp()
                    blnFnd = True
                    Exit For
                End If
            Next

            ' If no row matched, for example when lngCD is 0 or the customer is filtered out, the
            ' first row is selected instead. An empty grid is left with no selection.
            If dgvCompanyInfo.RowCount > 0 And Not blnFnd Then
                dgvCompanyInfo.Rows(0).Selected = True
                dgvCompanyInfo.CurrentCell = dgvCompanyInfo.Item(dgvCompanyInfo.CurrentCell.ColumnIndex, 0)
                Set_OriginalDisp()
            End If

        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '******************************************************
    '**　次の画面（作業者選択画面）へ
    '******************************************************
    Private Sub Go_FormMenu()

        ' Does nothing when the grid is empty.
        Try

            If dgvCompanyInfo.RowCount > 0 Then

                ' Runs before the fields are copied in. When FirstApplyGovernorCD is DBNull, that
                ' field keeps whatever initCompanyInfo leaves it.
                gCompanyInfo.initCompanyInfo()

                Dim datarow() As DataRow
                ' A grid code of 123 gives the filter "CompanyCD = 123". If no row matches,
                ' datarow(0) throws and the Catch skips the menu entirely.
                datarow = mds.Tables(0).Select("CompanyCD = " & dgvCompanyInfo.CurrentRow.Cells("CompanyCD").Value)
                gCompanyInfo.lngCompanyCD = datarow(0)("CompanyCD")
                gCompanyInfo.strTRN = datarow(0)("TRN").ToString()
                If Not IsDBNull(datarow(0)("FirstApplyGovernorCD")) Then
                    gCompanyInfo.lngFirstApplyGovernorCD = datarow(0)("FirstApplyGovernorCD")
                End If

                '↓高知担当者対応(自動処理)
                gstrCityCD = String.Empty

                ' The list is hidden while the menu form runs modally, and shown again once
                ' ShowDialog returns.
                Me.Hide()

                Dim obj As New frmMenuWorkSelect
                obj.ShowDialog()
                obj.Dispose()

                Me.Show()
                ' The code is read from gCompanyInfo after the menu closes, so the reselection
                ' uses whatever customer the menu left there.
                Dim cd As Long = gCompanyInfo.lngCompanyCD
                Set_SerachData()
                Set_SelectDataGridView(cd)

            End If
        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - Go_FormMenu", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the name of at most one T_StaffMst row, the first returned with StaffCD = 0 and a
    ''' non-empty NM.
    ''' </summary>
    Private Sub mDelStaffMst0()
        Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(gstrCon)
        cn.Open()

        Dim strSQL As String = String.Empty
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim ds As DataSet = New DataSet()

        Try
            Dim dt As DataTable
            Dim dv As DataView
            Dim ID As Long = 0
            strSQL = "SELECT ID,NM FROM T_StaffMst WHERE StaffCD = 0 AND NM <> '';"
            da.SelectCommand = New OleDb.OleDbCommand(strSQL, cn)
            ds.Clear()
            da.Fill(ds)
            dt = ds.Tables(0)
            dv = dt.DefaultView
            If dv.Count > 0 Then
                ' ID stays 0 when no row qualifies, and 0 is the marker that skips the UPDATE
                ' below.
                If (mclsCP.gvarNullToEmpty(dv(0)("NM")) <> "") Then
                    ID = dv(0)("ID")
                End If
            End If
            dt.Clear()
            dv.Dispose()

            If ID <> 0 Then
                strSQL = "UPDATE T_StaffMst SET NM = '' WHERE ID = " & ID & ";"
                ' A non-empty return from gstrDoSQL is treated as failure and only written to
                ' debug output.
                If gstrDoSQL(strSQL, cn) <> String.Empty Then
                    Debug.Print("Error")
                End If
            End If

        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - mDelStaffMst0", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally

            ' The connection is opened before the Try, so a failure in cn.Open reaches the caller
            ' instead of gErrMsg.
            cn.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Rewrites the twelve date columns of the current customer's T_WorkTypeKankoudkMain row so
    ''' each keeps only its year and month, set to day 01. Null columns are written back as Null.
    ''' </summary>
    Private Sub mCorWorkTypeKankoudk()
        Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(gstrCon)
        cn.Open()

        Dim strSQL As String = String.Empty
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim ds As DataSet = New DataSet()

        Try
            Dim dt As DataTable
            Dim dv As DataView
            Dim ID As Long = 0
            Dim KKFrom As DateTime
            Dim KKTo As DateTime
            Dim Zenki1 As DateTime
            Dim Zenki2 As DateTime
            Dim ZZenki1 As DateTime
            Dim ZZenki2 As DateTime
            Dim ZZZenki1 As DateTime
            Dim ZZZenki2 As DateTime
            Dim ZZZZenki1 As DateTime
            Dim ZZZZenki2 As DateTime
            Dim ZZZZZenki1 As DateTime
            Dim ZZZZZenki2 As DateTime
            Dim upKKFrom As String = ""
            Dim upKKTo As String = ""
            Dim upZenki1 As String = ""
            Dim upZenki2 As String = ""
            Dim upZZenki1 As String = ""
            Dim upZZenki2 As String = ""
            Dim upZZZenki1 As String = ""
            Dim upZZZenki2 As String = ""
            Dim upZZZZenki1 As String = ""
            Dim upZZZZenki2 As String = ""
            Dim upZZZZZenki1 As String = ""
            Dim upZZZZZenki2 As String = ""
            ' The filter uses gCompanyInfo.lngCompanyCD, so that global must be set before the
            ' call. Only the first returned row is used.
            strSQL = "SELECT ID,  CompanyCD ,  KKFrom ,  KKTo ,Zenki1, Zenki2 ,ZZenki1, ZZenki2, ZZZenki1, ZZZenki2, ZZZZenki1, ZZZZenki2, ZZZZZenki1, ZZZZZenki2  FROM T_WorkTypeKankoudkMain WHERE CompanyCD = " & gCompanyInfo.lngCompanyCD & ""
            da.SelectCommand = New OleDb.OleDbCommand(strSQL, cn)
            ds.Clear()
            da.Fill(ds)
            dt = ds.Tables(0)
            dv = dt.DefaultView
            If dv.Count > 0 Then
                ID = dv(0)("ID")

                If Not IsDBNull(dv(0)("KKFrom")) Then
                    KKFrom = dv(0)("KKFrom")
                    ' The literal is built without zero padding. A stored value in month 7, day 23
                    ' becomes '<year>/7/01', and the time of day is dropped.
                    upKKFrom = "'" & KKFrom.Year & "/" & KKFrom.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("KKTo")) Then
                    KKTo = dv(0)("KKTo")
                    upKKTo = "'" & KKTo.Year & "/" & KKTo.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("Zenki1")) Then
                    Zenki1 = dv(0)("Zenki1")
                    upZenki1 = "'" & Zenki1.Year & "/" & Zenki1.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("Zenki2")) Then
                    Zenki2 = dv(0)("Zenki2")
                    upZenki2 = "'" & Zenki2.Year & "/" & Zenki2.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("ZZenki1")) Then
                    ZZenki1 = dv(0)("ZZenki1")
                    upZZenki1 = "'" & ZZenki1.Year & "/" & ZZenki1.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("ZZenki2")) Then
                    ZZenki2 = dv(0)("ZZenki2")
                    upZZenki2 = "'" & ZZenki2.Year & "/" & ZZenki2.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("ZZZenki1")) Then
                    ZZZenki1 = dv(0)("ZZZenki1")
                    upZZZenki1 = "'" & ZZZenki1.Year & "/" & ZZZenki1.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("ZZZenki2")) Then
                    ZZZenki2 = dv(0)("ZZZenki2")
                    upZZZenki2 = "'" & ZZZenki2.Year & "/" & ZZZenki2.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("ZZZZenki1")) Then
                    ZZZZenki1 = dv(0)("ZZZZenki1")
                    upZZZZenki1 = "'" & ZZZZenki1.Year & "/" & ZZZZenki1.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("ZZZZenki2")) Then
                    ZZZZenki2 = dv(0)("ZZZZenki2")
                    upZZZZenki2 = "'" & ZZZZenki2.Year & "/" & ZZZZenki2.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("ZZZZZenki1")) Then
                    ZZZZZenki1 = dv(0)("ZZZZZenki1")
                    upZZZZZenki1 = "'" & ZZZZZenki1.Year & "/" & ZZZZZenki1.Month & "/01'"
                End If
                If Not IsDBNull(dv(0)("ZZZZZenki2")) Then
                    ZZZZZenki2 = dv(0)("ZZZZZenki2")
                    upZZZZZenki2 = "'" & ZZZZZenki2.Year & "/" & ZZZZZenki2.Month & "/01'"
                End If
            End If
            dt.Clear()
            dv.Dispose()

            If ID <> 0 Then
                ' An empty up-string marks a DBNull column and is written as Null. The WHERE
                ' matches both the ID read above and the same customer code.
                strSQL = "UPDATE T_WorkTypeKankoudkMain SET KKFrom = " & IIf(upKKFrom = "", "Null", upKKFrom) & "," &
                " KKTo = " & IIf(upKKTo = "", "Null", upKKTo) & "," &
                " Zenki1 = " & IIf(upZenki1 = "", "Null", upZenki1) & "," &
                " Zenki2 = " & IIf(upZenki2 = "", "Null", upZenki2) & "," &
                " ZZenki1 = " & IIf(upZZenki1 = "", "Null", upZZenki1) & "," &
                " ZZenki2 = " & IIf(upZZenki2 = "", "Null", upZZenki2) & "," &
                " ZZZenki1 = " & IIf(upZZZenki1 = "", "Null", upZZZenki1) & "," &
                " ZZZenki2 = " & IIf(upZZZenki2 = "", "Null", upZZZenki2) & "," &
                " ZZZZenki1 = " & IIf(upZZZZenki1 = "", "Null", upZZZZenki1) & "," &
                " ZZZZenki2 = " & IIf(upZZZZenki2 = "", "Null", upZZZZenki2) & "," &
                " ZZZZZenki1 = " & IIf(upZZZZZenki1 = "", "Null", upZZZZZenki1) & "," &
                " ZZZZZenki2 = " & IIf(upZZZZZenki2 = "", "Null", upZZZZZenki2) &
                " WHERE ID = " & ID & " AND CompanyCD = " & gCompanyInfo.lngCompanyCD

                If gstrDoSQL(strSQL, cn) <> String.Empty Then
                    Debug.Print("Error")
                End If
            End If

        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - mCorWorkTypeKankoudk", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally

            cn.Close()

        End Try

    End Sub

    '******************************************************
    '**　利用可能かを調べる
    '******************************************************
    Private Function mblnSetRegCompany() As Boolean
        ' Returns True only when another record already holds this customer and the user answers
        ' No. It returns False when the user forces start-up, when the customer is newly
        ' registered, or when an exception occurs before either branch.
        Dim lngGetCD As Boolean = False

        Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(gstrCon)
        cn.Open()

        Dim strSQL As String = String.Empty
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim ds As DataSet = New DataSet()

        Try
            Dim dt As DataTable
            Dim dv As DataView
            Dim ID As Long = 0
            Dim UsingPC As String = String.Empty

            strSQL = "SELECT ID,  SelectCompanyCD,  PCNameinUse  FROM TB_TDWorkData WHERE SelectCompanyCD = " & gCompanyInfo.lngCompanyCD
            da.SelectCommand = New OleDb.OleDbCommand(strSQL, cn)
            ds.Clear()
            da.Fill(ds)
            dt = ds.Tables(0)
            dv = dt.DefaultView
            If dv.Count > 0 Then
                ID = dv(0)("ID")
                UsingPC = mclsCP.gvarNullToEmpty(dv(0)("PCNameinUse"))
            End If
            dt.Clear()
            dv.Dispose()

            ' PCNameinUse is not compared with this machine's name, so any existing row for the
            ' customer brings up the prompt, even one this PC inserted.
            If ID <> 0 Then
                If MsgBox("「" & UsingPC & "」で使用中の顧客が選択されています。" & vbCrLf & "強制的に起動しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "選択顧客重複チェック") = MsgBoxResult.Yes Then
                    lngGetCD = False
                Else
                    lngGetCD = True
                End If
            Else
                ' Registers the customer as in use under this computer's name. Answering Yes above
                ' inserts nothing.
                strSQL = "INSERT INTO TB_TDWorkData (SelectCompanyCD,PCNameinUse) VALUES (" & gCompanyInfo.lngCompanyCD & ",'" & My.Computer.Name & "')"
                If gstrDoSQL(strSQL, cn) <> String.Empty Then
                    Debug.Print("Error")
                End If
                lngGetCD = False
            End If


        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - mSetRegCompany", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally

            cn.Close()

        End Try

        Return lngGetCD

    End Function

    '******************************************************
    '**　編集・作成画面へ
    '**
    '**　処理概要：新規ならば編集画面で顧客コードをタイトルとして表示
    '　　　　　　編集ならば編集画面でデータをバインドする
    '******************************************************
    Private Sub Go_FormEdit(ByVal intPageNo As Integer)
        ' Opens frmCompanyInfo in edit mode on the given page for the grid's current customer.
        ' Afterwards it refills the list and reselects that code. Nothing happens on an empty
        ' grid.
        Try

            If dgvCompanyInfo.RowCount > 0 Then

                Dim clngCD As Long = dgvCompanyInfo.CurrentRow.Cells("CompanyCD").Value

                gCompanyInfo.lngCompanyCD = clngCD

                Dim obj As New frmCompanyInfo

                obj.btnEvent = clsCommon.enmBtnEvent._Edit
                obj.PageNo = intPageNo
                obj.CompanyCDInfo = clngCD

                obj.ShowDialog()
                obj.Dispose()
                Set_SerachData()
                Set_SelectDataGridView(clngCD)
            End If

        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - Go_FormEdit", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '******************************************************
    '*　検索処理
    '*　全てのテキストボックスでフォーカス消失時に検索を実行する
    '******************************************************
    Private Sub txtS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtS_OfficeCityCD.LostFocus, txtS_CompanyCD.LostFocus, txtS_UserStaffNM.LostFocus, txtS_TEL.LostFocus, txtS_ShortNM.LostFocus, txtS_TRN.LostFocus
        ' Each of the six search boxes re-runs the whole query on losing focus, even when its text
        ' is unchanged.
        Set_SerachData()

    End Sub

    '******************************************************
    '*　次へ
    '*　・データを引き継いでフォームメニューへ
    '******************************************************
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Try
            ' Go_FormMenu handles its own exceptions with errResumeNext, so the errStop path here
            ' is reached rarely.
            Call Go_FormMenu()

        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - cmdNext_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    '******************************************************
    '*　新規
    '*　・新規作成or修正へ
    '******************************************************
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' After confirmation, the current row's code is kept, or 0 on an empty grid, and
        ' frmCompanyInfo opens in add mode. If the form reports a non-zero CompanyCDInfo, that new
        ' code is reselected after the refill; otherwise the earlier row is. A code of 0 falls
        ' back to the first row.
        Try

            Dim intRet As enmMsgbox
            Dim strMsg As String
            Dim strCap As String

            intRet = enmMsgbox.msgQuestion
            strMsg = "顧客データを新規登録します。よろしいですか？"
            strCap = ""

            If gMsgbox(intRet, strMsg, strCap) Then

                Dim clngCD As Long

                If dgvCompanyInfo.RowCount > 0 Then
                    clngCD = dgvCompanyInfo.CurrentRow.Cells("CompanyCD").Value
                End If

                Dim obj As New frmCompanyInfo

                obj.btnEvent = clsCommon.enmBtnEvent._Add

                obj.ShowDialog()

                If obj.CompanyCDInfo <> 0 Then
                    clngCD = obj.CompanyCDInfo
                End If

                obj.Dispose()

                Set_SerachData()
                Set_SelectDataGridView(clngCD)
            End If

        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - Go_FormEdit", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '******************************************************
    '*　編集
    '******************************************************
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Cursor.Current = Cursors.WaitCursor
        ' Opens the edit form on page 1. The wait cursor is set first because the form opens
        ' modally.
        Go_FormEdit(Int(1))
    End Sub


    Private Sub cmdSearchStaffMst_Click(sender As Object, e As EventArgs) Handles cmdSearchStaffMst.Click
        Try
            ' The staff search gets gCompanyInfo.lngCompanyCD, which holds the customer last set
            ' by the menu or edit path. This may not be the grid's current row.
            Dim obj As New frmAddStaffSearch
            obj.FormInfo = clsCommon.enmForm._CompanyInfo_StaffMst
            obj.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            obj.ShowDialog()
            obj.Dispose()

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - cmdSearchStaffMst_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

End Class
