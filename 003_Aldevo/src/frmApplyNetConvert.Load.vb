' Loads two company lists from the database into the form's data sets, shows each list in its own
' grid, and binds the detail text boxes to the first list. The load handler runs its steps in a
' fixed order. The sort combo is set first because both queries append its selected value, and the
' first data set is filled before the bindings read its table. The load flag is cleared last, so
' the sort handler ignores changes made while loading. The fill and binding helpers log their own
' errors and throw CompanyInfoListException, which the load handler treats as already reported.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports Aldevo.clsLogic
Partial Public Class frmApplyNetConvert
	Inherits System.Windows.Forms.Form

	Private Sub frmCompanyInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim objColumn As DataGridViewColumn

		Try
			' The application object is created and disposed at once, before any other setup step
			' runs.
			Using objApp As New clsApplication()
			End Using

			'Combo box の設定をする.
			Set_ComboBox_Sort()

			'全件のレコードを取得
			Call Set_AllData()

			' Fills mdsBulld18, which feeds only the second grid.
			Call Set_AllDataAldevo()

			'データをTextBoxにバインドする
			Call Set_Bindings()

			'column の sort を利用しない設定をする
			dgvCompanyInfo.AutoGenerateColumns = False
			' The grid and the text boxes bind to the same table, so they share one binding
			' position and the selected row drives the shown detail.
			dgvCompanyInfo.DataSource = mds.Tables(0)
			For Each objColumn In dgvCompanyInfo.Columns
				objColumn.SortMode = DataGridViewColumnSortMode.NotSortable
			Next

			'dgv の行数があれば...

			If dgvCompanyInfo.RowCount > 0 Then
				' A company code above zero, such as 12, selects that company's row; zero or less
				' falls back to the first row.
				If gCompanyInfo.lngCompanyCD > 0 Then
					'選択されている行のデータをset する
					Call Set_SelectDataGridView(gCompanyInfo.lngCompanyCD)
				Else
					dgvCompanyInfo.Rows(0).Selected = True
				End If
			End If


			dgvAldevoCompanyInfo.AutoGenerateColumns = False
			dgvAldevoCompanyInfo.DataSource = mdsBulld18.Tables(0)
			For Each objColumn In dgvAldevoCompanyInfo.Columns
				objColumn.SortMode = DataGridViewColumnSortMode.NotSortable
			Next

			' Until this line cmbSort_SelectedIndexChanged returns at once, so setting the combo
			' during load does not start a search.
			mblnLoad = False   'フラグをFalseにする

		Catch exx As CompanyInfoListException
			' The helper that threw has already shown its error, so the form closes without a
			' second message.
			Me.Close()
		Catch ex As Exception
			Call gErrMsg("frmCompanyInfoList - frmCompanyInfo_Load", ex.StackTrace)
			Me.Close()

		End Try

	End Sub

	Private Sub dgvCompanyInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvCompanyInfo.KeyDown
		'dgv の enterで 選択行が変わってしまうのを回避する

		Try
			' Swallowing Enter stops the grid from moving down a row, which would also change the
			' bound detail.
			If e.KeyData = Keys.Enter Then
				e.Handled = True
			End If

		Catch ex As Exception
			Call gErrMsg("frmCompanyInfoList - dgvCompanyInfo_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
		End Try
	End Sub

	Private Sub dgvCompanyInfo_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCompanyInfo.SelectionChanged

		Call Set_OriginalDisp()

	End Sub

	Private Sub cmbSort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		If mblnLoad = True Then Exit Sub

		Call Set_SerachData()

	End Sub

	Private Sub cmdSearchClear_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim ctl As Object

		Try
			'-----------------------------------------------
			'すべてtext項目をクリアする
			For Each ctl In panSearch.Controls
				' Only controls with a non-empty Tag are cleared; the Text access is late bound
				' because ctl is Object.
				If ctl.Tag <> String.Empty Then
					ctl.text = String.Empty
				End If
			Next

			'viewを更新
			Call Set_SerachData()

		Catch ex As Exception
			Call gErrMsg("frmCompanyInfoList - cmdSearchClear_Click", ex.StackTrace, enmErrMsg.errResumeNext)
		End Try

	End Sub

	Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
		' An OK-only box can only return OK, so this button always exits the whole application.
		If MsgBox("インポート終了後は、【宅建業】.NETを再起動してください。", vbOKOnly, "終了") = vbOK Then
			Application.Exit()
		End If
	End Sub

	Private Sub Set_AllData()
		Dim cn As New OleDbConnection
		Dim da As New OleDbDataAdapter

		Try
			cn.ConnectionString = gstrCon

			'SQL文の設定
			da.SelectCommand = New OleDbCommand(mstrCpmpanyInfoSQL & mstrCpmpanyInfoOrderby & cmbSort.SelectedValue, cn)

			'データをDataSetで保存
			da.Fill(mds)

		Catch ex As Exception
			Call gErrMsg("frmCompanyInfoList - Set_AllData", ex.StackTrace)

			' Throws a marker exception after logging, so the load handler closes the form instead
			' of continuing with missing data.
			Throw New CompanyInfoListException()
		Finally
			'DB ConnectionClose
			cn.Dispose()
			da.Dispose()
		End Try

	End Sub

	Private Sub Set_AllDataAldevo()
		Dim cn As New OleDbConnection
		Dim da As New OleDbDataAdapter

		Try
			cn.ConnectionString = gstrCon

			'SQL文の設定
			da.SelectCommand = New OleDbCommand(mstrAldevoCpmpanyInfoSQL & mstrAldevoCpmpanyInfoOrderby & cmbSort.SelectedValue, cn)

			'データをDataSetで保存
			da.Fill(mdsBulld18)

		Catch ex As Exception
			Call gErrMsg("frmCompanyInfoList - Set_AllDataAldevo", ex.StackTrace)

			Throw New CompanyInfoListException()
		Finally
			'DB ConnectionClose
			cn.Dispose()
			da.Dispose()
		End Try

	End Sub

	Private Sub Set_Bindings()

		Try

			' With no rows, nothing is bound and the text boxes keep their designer text.
			If mds.Tables(0).Rows.Count > 0 Then
				txtCompanyCD.DataBindings.Add("Text", mds.Tables(0), "CompanyCD")
				txtTRNKana.DataBindings.Add("Text", mds.Tables(0), "TRNKana")
				txtShortNM_TRN.DataBindings.Add("Text", mds.Tables(0), "TRN")
				txtDaihyouNM.DataBindings.Add("Text", mds.Tables(0), "DaihyouNM")
				txtZipCD.DataBindings.Add("Text", mds.Tables(0), "ZipCD")
				txtAddress1.DataBindings.Add("Text", mds.Tables(0), "Address1")
				txtAddress2.DataBindings.Add("Text", mds.Tables(0), "Address2")
				txtTEL.DataBindings.Add("Text", mds.Tables(0), "TEL")
				txtFAX.DataBindings.Add("Text", mds.Tables(0), "FAX")
				' Formatting is on and the source is never updated from these boxes; "M" shows
				' only month and day, and "N0" shows 1234567 as 1,234,567.
				txtKessanDate.DataBindings.Add("Text", mds.Tables(0), "KessanDate", True, DataSourceUpdateMode.Never, Nothing, "M")
				txtShihonkin.DataBindings.Add("Text", mds.Tables(0), "Shihonkin", True, DataSourceUpdateMode.Never, Nothing, "N0")

			End If

		Catch ex As Exception
			Call gErrMsg("frmCompanyInfoList - Set_Binding", ex.StackTrace)
			Throw New CompanyInfoListException()
		End Try

	End Sub
End Class
