Imports VB = Microsoft.VisualBasic
Imports Aldevo.Extensions

''' <summary>
''' 免許証書換え交付申請：主たる事務所の所在地の変更（ModType 43）。変更後は Yobi1 郵便番号、
''' Yobi2 市区町村コード、AftMod/Yobi7 所在地（市区町村より後）、Yobi3 その全体、Yobi4 電話、
''' Yobi5 FAX。変更前の所在地は BefMod と Yobi6、変更日は EntryDate。
''' </summary>
Public Class frmEditRewriteLicenseAddress
    Private Sub frmEditRewriteLicenseAddress_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' txtModDate is the only date box. It is filled in long date format and passed as text
            ' to Save_SubRow, which parses it.
            mtxtDates = {txtModDate}
            Using clsApp As New clsApplication
                If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    ' The change row is read through the name-change form's shared Get_SubRow,
                    ' which throws into the Catch if the ID has no row.
                    Dim dr As DataRow = frmEditRewriteLicenseName.Get_SubRow(mlngSelectID)
                    txtBeforeAddress.Text = mclsCP.gvarNullToEmpty(dr("BefMod"))
                    txtZipCD.Text = mclsCP.gvarNullToEmpty(dr("Yobi1"))
                    txtCityCD.Text = mclsCP.gvarNullToEmpty(dr("Yobi2"))
                    ' AftMod holds only the first address field and Yobi7 the second. Yobi3, with
                    ' the joined text, is written on save but not read back here.
                    txtAddress1.Text = mclsCP.gvarNullToEmpty(dr("AftMod"))
                    txtAddress2.Text = mclsCP.gvarNullToEmpty(dr("Yobi7"))
                    txtTel.Text = mclsCP.gvarNullToEmpty(dr("Yobi4"))
                    txtFax.Text = mclsCP.gvarNullToEmpty(dr("Yobi5"))
                    If Not IsDBNull(dr("EntryDate")) Then txtModDate.Text = CDate(dr("EntryDate")).ToLongDateString
                    ' The city name is not stored in the row. It is looked up from the Yobi2 code,
                    ' with NULL becoming 0, and shown only when the lookup finds a row; for
                    ' example, prefecture "P" and city "C" show "PC".
                    Dim dvCity As DataView = clsApp.GetCityCDData(CInt(mclsCP.gvarNullToZero(dr("Yobi2"))))
                    If dvCity.Count > 0 Then txtCityNM.Text = mclsCP.gvarNullToEmpty(dvCity(0)("PrefName1")) & mclsCP.gvarNullToEmpty(dvCity(0)("CityName"))
                Else
                    '変更前は現在の主たる事務所
                    Dim dv As DataView = clsApp.GetCentralOfficeData(gCompanyInfo.lngCompanyCD)
                    ' With no head office row, the before address, phone and fax stay empty, and
                    ' only the date is preset.
                    If dv.Count > 0 Then
                        txtBeforeAddress.Text = mclsCP.gvarNullToEmpty(dv(0)("PrefName1")) & mclsCP.gvarNullToEmpty(dv(0)("CityName")) &
                                                mclsCP.gvarNullToEmpty(dv(0)("Address1")) & mclsCP.gvarNullToEmpty(dv(0)("Address2"))
                        txtTel.Text = mclsCP.gvarNullToEmpty(dv(0)("Tel"))
                        txtFax.Text = mclsCP.gvarNullToEmpty(dv(0)("Fax"))
                    End If
                    txtModDate.Text = DateTime.Now.ToLongDateString
                End If
            End Using
        Catch ex As Exception
            ' A load error is reported and the form closes without a change open.
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseAddress - frmEditRewriteLicenseAddress_Load", ex.StackTrace)
            Me.Close()
        End Try
    End Sub

    ''' <summary>市区町村選択</summary>
    Private Sub cmdCity_Click(sender As Object, e As EventArgs) Handles cmdCity.Click, txtCityCD.DoubleClick
        ' Opens the city picker preset with the current code and name. Its IniCityCD and IniCityNM
        ' are copied back after the dialog closes, however it was closed, so the picker decides
        ' what a cancel leaves.
        Dim frmSelect As New frmMapCitySelect
        frmSelect.IniCityCD = txtCityCD.Text
        frmSelect.IniCityNM = txtCityNM.Text
        frmSelect.ShowDialog()
        txtCityCD.Text = frmSelect.IniCityCD
        txtCityNM.Text = frmSelect.IniCityNM
        frmSelect.Dispose()
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        CloseWithConfirm()
    End Sub

    ''' <summary>
    ''' Yes saves the change and also writes the new address into the head office, No saves only the
    ''' change, Cancel keeps the dialog open (as the trade-name change does).
    ''' </summary>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            ' Cancel returns before anything is written. Both Yes and No save the change row
            ' first.
            Dim intMsgResult As Integer = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", VB.MsgBoxStyle.YesNoCancel + VB.MsgBoxStyle.Question, "確認")
            If intMsgResult = vbCancel Then Exit Sub
            ' Seven extra values follow the entry date, so Save_SubRow writes Yobi1 through Yobi7
            ' in that order.
            frmEditRewriteLicenseName.Save_SubRow(mlngSelectID, mlngAttachCD, 43, "主たる事務所の所在地の変更", txtBeforeAddress.Text, txtAddress1.Text, txtModDate.Text,
                                                  txtZipCD.Text, txtCityCD.Text, txtAddress1.Text & txtAddress2.Text, txtTel.Text, txtFax.Text, txtBeforeAddress.Text, txtAddress2.Text)
            ' Yes then copies the new address, phone and fax into this customer's office rows
            ' flagged CentralOfficeFlg 'True'. The change row is already saved when this runs, so
            ' an error here leaves it saved, shows the message and keeps the dialog open.
            If intMsgResult = vbYes Then
                Dim prms As New List(Of SqlClient.SqlParameter)
                prms.AddSqlParameter(New SqlClient.SqlParameter("@ZipCD", SqlDbType.NVarChar)).Value = txtZipCD.Text
                ' The city code text goes through gvarNullToZero before it fills the Int
                ' parameter.
                prms.AddSqlParameter(New SqlClient.SqlParameter("@CityCD", SqlDbType.Int)).Value = mclsCP.gvarNullToZero(txtCityCD.Text)
                prms.AddSqlParameter(New SqlClient.SqlParameter("@Address1", SqlDbType.NVarChar)).Value = txtAddress1.Text
                prms.AddSqlParameter(New SqlClient.SqlParameter("@Address2", SqlDbType.NVarChar)).Value = txtAddress2.Text
                prms.AddSqlParameter(New SqlClient.SqlParameter("@Tel", SqlDbType.NVarChar)).Value = txtTel.Text
                prms.AddSqlParameter(New SqlClient.SqlParameter("@Fax", SqlDbType.NVarChar)).Value = txtFax.Text
                prms.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                Call New clsDatabase().ExecuteScalar("update TB_OfficeMst set ZipCD=@ZipCD,CityCD=@CityCD,Address1=@Address1,Address2=@Address2,Tel=@Tel,Fax=@Fax where BelongCompanyCD=@BelongCompanyCD AND CentralOfficeFlg='True'", prms)
            End If
            Me.Close()
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseAddress - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
End Class
