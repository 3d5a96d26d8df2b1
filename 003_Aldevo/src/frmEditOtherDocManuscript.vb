Imports System.Data.SqlClient
Imports Aldevo.Extensions

''' <summary>
''' 始末書（TB_Apology）の編集
''' </summary>
Public Class frmEditOtherDocManuscript

    Private Sub frmEditOtherDocManuscript_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The add date and the document date are the form's date boxes. Both are shown in long
            ' date format so the IsDate checks on save can read them back.
            mtxtDates = {txtAddDate, txtDate}
            Using clsApp As New clsApplication
                ' Edit reads the TB_Apology row for mlngSelectID. A missing row makes dv(0) throw
                ' into the Catch, which closes the form.
                If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    Dim dv As DataView = clsApp.GetApologyData(mlngSelectID)
                    txtTitle.Text = mclsCP.gvarNullToEmpty(dv(0)("Title"))
                    If Not IsDBNull(dv(0)("AddDate")) Then txtAddDate.Text = CDate(dv(0)("AddDate")).ToLongDateString
                    If Not IsDBNull(dv(0)("Date")) Then txtDate.Text = CDate(dv(0)("Date")).ToLongDateString
                    txtLicensee.Text = mclsCP.gvarNullToEmpty(dv(0)("Licensee"))
                    txtSentence.Text = mclsCP.gvarNullToEmpty(dv(0)("Sentence"))
                    txtAddress.Text = mclsCP.gvarNullToEmpty(dv(0)("Address"))
                    txtTRN.Text = mclsCP.gvarNullToEmpty(dv(0)("TRN"))
                    txtDaihyouExecutive.Text = mclsCP.gvarNullToEmpty(dv(0)("DaihyouExecutive"))
                    txtName.Text = mclsCP.gvarNullToEmpty(dv(0)("Name"))
                Else
                    '新規は免許権者と顧客の商号・代表者・所在地を初期値にする
                    Dim dvHolder As DataView = clsApp.GetLicenseHolderData(gCompanyInfo.lngCompanyCD)
                    ' A licence holder code of 0 or NULL takes the licensee name from
                    ' RegionalBureauNM, and any other code uses LicenseHoldersNM; for example,
                    ' code 0 shows the bureau name.
                    If mclsCP.gvarNullToZero(dvHolder(0)("LicenseHoldersCD")) = 0 Then
                        txtLicensee.Text = mclsCP.gvarNullToEmpty(dvHolder(0)("RegionalBureauNM"))
                    Else
                        txtLicensee.Text = mclsCP.gvarNullToEmpty(dvHolder(0)("LicenseHoldersNM"))
                    End If
                    Dim dv As DataView = clsApp.GetCompanyData(gCompanyInfo.lngCompanyCD)
                    ' Only the add date is preset. txtDate stays empty in new mode, and if it is
                    ' left empty it is saved as NULL.
                    txtAddDate.Text = Date.Today.ToLongDateString
                    txtTRN.Text = mclsCP.gvarNullToEmpty(dv(0)("TRN"))
                    txtName.Text = mclsCP.gvarNullToEmpty(dv(0)("DaihyouNM"))
                    ' The address is joined from two fields with nothing between them, as on the
                    ' closure form.
                    txtAddress.Text = mclsCP.gvarNullToEmpty(dv(0)("Address1")) & mclsCP.gvarNullToEmpty(dv(0)("Address2"))
                End If
            End Using
        Catch ex As Exception
            ' A load error shows the message and closes the form before any editing.
            Call gErrMsg("frmEditOtherDocManuscript - frmEditOtherDocManuscript_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Call Me.Close()
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        CloseWithConfirm()
    End Sub

    Private Sub cmdSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try
            Dim Parameter As New List(Of SqlParameter)
            Parameter.AddSqlParameter(New SqlParameter("@Title", SqlDbType.NVarChar)).Value = txtTitle.Text
            ' An unreadable add date falls back to now, while an unreadable document date becomes
            ' NULL.
            Parameter.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtAddDate.Text), txtAddDate.Text, Date.Now)
            Parameter.AddSqlParameter(New SqlParameter("@Date", SqlDbType.DateTime)).Value = IIf(IsDate(txtDate.Text), txtDate.Text, DBNull.Value)
            Parameter.AddSqlParameter(New SqlParameter("@Licensee", SqlDbType.NVarChar)).Value = txtLicensee.Text
            Parameter.AddSqlParameter(New SqlParameter("@Sentence", SqlDbType.NVarChar)).Value = txtSentence.Text
            Parameter.AddSqlParameter(New SqlParameter("@Address", SqlDbType.NVarChar)).Value = txtAddress.Text
            Parameter.AddSqlParameter(New SqlParameter("@TRN", SqlDbType.NVarChar)).Value = txtTRN.Text
            Parameter.AddSqlParameter(New SqlParameter("@DaihyouExecutive", SqlDbType.NVarChar)).Value = txtDaihyouExecutive.Text
            Parameter.AddSqlParameter(New SqlParameter("@Name", SqlDbType.NVarChar)).Value = txtName.Text
            ' Unlike the closure form, this table links to the customer through BelongCompanyCD.
            Parameter.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
            ' SaveRow gets the table name and all parameters. Close runs only when it returns, so
            ' a failure keeps the form open with the typed text.
            SaveRow("TB_Apology", Parameter)

            Call Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocManuscript - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub
End Class
