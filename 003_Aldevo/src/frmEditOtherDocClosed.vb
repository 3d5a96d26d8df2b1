Imports System.Data.SqlClient
Imports Aldevo.Extensions

''' <summary>
''' 廃業等届出（TB_Closed）の編集。届出理由と届出者の続柄は死亡等届出と同じマスタから選ぶ。
''' </summary>
Public Class frmEditOtherDocClosed
    ''' <summary>
    ''' Holds the reason master rows behind cmbReason. Set_ComboBox fills it and puts a blank row at
    ''' the top.
    ''' </summary>
    Private mdsReason As New DataSet
    ''' <summary>
    ''' Holds the relationship master rows behind cmbRelation, filled the same way as the reason
    ''' set.
    ''' </summary>
    Private mdsRelationship As New DataSet

    Private Sub frmEditOtherDocClosed_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both date boxes are registered in mtxtDates. The load fills their text in long date
            ' format, and cmdSaveClose_Click reads that text back with IsDate.
            mtxtDates = {txtAddDate, txtNotificationDate}
            ' Only reason rows marked Visible are listed, in code order. ReasonCD is the combo
            ' value and NM is the shown text.
            Set_ComboBox(cmbReason, mdsReason, "Select * FROM TB_NotificationReason WHERE Visible = 'True' ORDER BY ReasonCD", "ReasonCD")
            Set_ComboBox(cmbRelation, mdsRelationship, "Select * FROM TB_Relationship WHERE Visible = 'True' ORDER BY RelationshipCD", "RelationshipCD")

            Using clsApp As New clsApplication
                ' Edit mode loads the saved TB_Closed row chosen by mlngSelectID, and any other
                ' event value starts a new record from the customer's data. If the lookup returns
                ' no row, dv(0) throws, and the Catch below reports it and closes the form.
                If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    Dim dv As DataView = clsApp.GetClosedData(mlngSelectID)
                    txtTitle.Text = mclsCP.gvarNullToEmpty(dv(0)("Title"))
                    If Not IsDBNull(dv(0)("AddDate")) Then txtAddDate.Text = CDate(dv(0)("AddDate")).ToLongDateString
                    If Not IsDBNull(dv(0)("NotificationDate")) Then txtNotificationDate.Text = CDate(dv(0)("NotificationDate")).ToLongDateString
                    ' A NULL code becomes 0, which selects the blank first row that Set_ComboBox
                    ' inserted, so a record saved with no reason shows an empty combo.
                    cmbReason.SelectedValue = CInt(mclsCP.gvarNullToZero(dv(0)("NotificationReason")))
                    cmbRelation.SelectedValue = CInt(mclsCP.gvarNullToZero(dv(0)("Relationship")))
                    txtNotificationPersonAddress.Text = mclsCP.gvarNullToEmpty(dv(0)("NotificationPersonAddress"))
                    txtNotificationPersonExecutiveNM.Text = mclsCP.gvarNullToEmpty(dv(0)("NotificationPersonExecutiveNM"))
                    txtNotificationPersonName.Text = mclsCP.gvarNullToEmpty(dv(0)("NotificationPersonName"))
                    txtTRN.Text = mclsCP.gvarNullToEmpty(dv(0)("TRN"))
                    txtRepresentativeName.Text = mclsCP.gvarNullToEmpty(dv(0)("RepresentativeName"))
                    txtAddress.Text = mclsCP.gvarNullToEmpty(dv(0)("Address"))
                Else
                    '新規は顧客の商号・代表者・所在地を初期値にする
                    Dim dv As DataView = clsApp.GetCompanyData(gCompanyInfo.lngCompanyCD)
                    ' In new mode both dates default to today, and the notifying person's fields
                    ' start empty.
                    txtAddDate.Text = Date.Today.ToLongDateString
                    txtNotificationDate.Text = Date.Today.ToLongDateString
                    txtTRN.Text = mclsCP.gvarNullToEmpty(dv(0)("TRN"))
                    txtRepresentativeName.Text = mclsCP.gvarNullToEmpty(dv(0)("DaihyouNM"))
                    ' The customer address is two fields joined into one string; for example,
                    ' Address1 "A" and Address2 "B" give "AB".
                    txtAddress.Text = mclsCP.gvarNullToEmpty(dv(0)("Address1")) & mclsCP.gvarNullToEmpty(dv(0)("Address2"))
                End If
            End Using
        Catch ex As Exception
            ' Any load error stops the form: the message is shown and the dialog closes with no
            ' record open.
            Call gErrMsg("frmEditOtherDocClosed - frmEditOtherDocClosed_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Call Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills ds from strSQL over a short-lived OleDb connection, then binds the first table to cmb.
    ''' The query must return a column named strValue and one named NM. The inserted row holds value
    ''' 0 and empty text and sits at index 0, so it is the entry for nothing chosen.
    ''' </summary>
    Private Sub Set_ComboBox(ByVal cmb As ComboBox, ByVal ds As DataSet, ByVal strSQL As String, ByVal strValue As String)
        Using cn As New OleDb.OleDbConnection(gstrCon), da As New OleDb.OleDbDataAdapter(strSQL, cn)
            ' Fill adds to ds, and each combo gets its own DataSet, so Tables(0) is always the
            ' table just filled.
            da.Fill(ds)
        End Using
        Dim dt As DataTable = ds.Tables(0)
        Dim newRow As DataRow = dt.NewRow()
        newRow.Item(strValue) = 0
        newRow.Item("NM") = ""
        dt.Rows.InsertAt(newRow, 0)
        cmb.DataSource = dt
        cmb.ValueMember = strValue
        cmb.DisplayMember = "NM"
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        CloseWithConfirm()
    End Sub

    ''' <summary>
    ''' Builds one parameter per field and passes them, with the table name, to SaveRow. The form
    ''' closes only if SaveRow returns without throwing; otherwise the error is shown and the dialog
    ''' stays open with the typed text.
    ''' </summary>
    Private Sub cmdSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try
            Dim Parameter As New List(Of SqlParameter)
            Parameter.AddSqlParameter(New SqlParameter("@Title", SqlDbType.NVarChar)).Value = txtTitle.Text
            ' An empty or unreadable add date is stored as the current time, while an unreadable
            ' notification date is stored as NULL; for example, a cleared notification date box
            ' saves NULL.
            Parameter.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtAddDate.Text), txtAddDate.Text, Date.Now)
            Parameter.AddSqlParameter(New SqlParameter("@NotificationDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtNotificationDate.Text), txtNotificationDate.Text, DBNull.Value)
            ' SelectedValue is the code column of the bound row, so leaving the blank top row
            ' chosen saves 0.
            Parameter.AddSqlParameter(New SqlParameter("@NotificationReason", SqlDbType.NVarChar)).Value = cmbReason.SelectedValue
            Parameter.AddSqlParameter(New SqlParameter("@Relationship", SqlDbType.Int)).Value = cmbRelation.SelectedValue
            Parameter.AddSqlParameter(New SqlParameter("@NotificationPersonAddress", SqlDbType.NVarChar)).Value = txtNotificationPersonAddress.Text
            Parameter.AddSqlParameter(New SqlParameter("@NotificationPersonExecutiveNM", SqlDbType.NVarChar)).Value = txtNotificationPersonExecutiveNM.Text
            Parameter.AddSqlParameter(New SqlParameter("@NotificationPersonName", SqlDbType.NVarChar)).Value = txtNotificationPersonName.Text
            Parameter.AddSqlParameter(New SqlParameter("@TRN", SqlDbType.NVarChar)).Value = txtTRN.Text
            Parameter.AddSqlParameter(New SqlParameter("@RepresentativeName", SqlDbType.NVarChar)).Value = txtRepresentativeName.Text
            Parameter.AddSqlParameter(New SqlParameter("@Address", SqlDbType.NVarChar)).Value = txtAddress.Text
            ' The record is tied to the logged-in customer through gCompanyInfo.lngCompanyCD, not
            ' through anything on the form.
            Parameter.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
            SaveRow("TB_Closed", Parameter)

            Call Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocClosed - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub
End Class
