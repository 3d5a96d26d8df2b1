' Saves this form's company information to the database. set_CompanyInfo creates a company's
' starting rows (company, central office, applicant staff) inside a transaction, then switches the
' form to edit mode and rebuilds its staff and office pages. cmdSave_Click runs the per-section
' save routines in a fixed order, SaveBusinessCode among them, and then writes the header fields
' from the controls to TB_CompanyInfo, keyed on mlngCompanyCD. SaveBusinessCode reconciles the
' business-code grid with the rows already loaded into cntmds by inserting, updating and deleting.
' Failures are reported through gErrMsg, and the form is then closed.
Imports Aldevo.Extensions
Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the starting records for a company. In Add mode a new code comes from GetCompanyCD;
    ''' in any other mode the code already held in mlngCompanyCD is used. After the inserts, or at
    ''' once when GetCompanyCD returns 0, control reaches DoEdit, which puts the form in edit mode
    ''' and rebuilds the staff and office pages.
    ''' </summary>
    Private Sub set_CompanyInfo()

        '------------------------
        '会社情報を「作成」，「更新」をする
        '------------------------
        Dim cnt As New OleDb.OleDbConnection
        Dim transaction As OleDb.OleDbTransaction
        cnt.ConnectionString = gstrCon
        mclsDB.dbConnect(cnt)
        ' The transaction is begun before the Try so that both Catch blocks can roll it back.
        transaction = cnt.BeginTransaction
        Try
            Cursor.Current = Cursors.WaitCursor

            If mintEventValue = clsCommon.enmBtnEvent._Add Then
                Dim GetComNo As Long = GetCompanyCD(transaction, cnt)
                If GetComNo = 0 Then
                    ' A zero code means no new company number was obtained, and this jump skips
                    ' every insert. Leaving the Try by GoTo still runs Finally, so the connection
                    ' is already closed when DoEdit runs.
                    GoTo DoEdit
                Else
                    mlngCompanyCD = GetComNo
                End If

            End If


            ' Runs before the inserts so that the bound row view holds the current control values.
            Call Set_ControlToDataRowView()


            Dim cls As New clsDatabase
            Dim cmpystr As String = "INSERT INTO TB_CompanyInfo (CompanyCD,CurUnit,CorporateType,LicenseHoldersCD,AfterLicenseHoldersCD) VALUES (@CompanyCD,@CurUnit,@CorporateType,@LicenseHoldersCD,@AfterLicenseHoldersCD)"
            Dim ofcstr As String = "INSERT INTO TB_OfficeMst (BelongCompanyCD,OfficeCD,OfficeNM,CentralOfficeFlg) VALUES (@BelongCompanyCD,@OfficeCD,@OfficeNM,@CentralOfficeFlg)"
            Dim stfstr As String = "INSERT INTO TB_StaffMst (BelongCompanyCD,StaffCD,NM,ApplicantFlag) VALUES (@BelongCompanyCD,@StaffCD,@NM,@ApplicantFlag)"
            Dim BHID As Long
            BHID = GetBusinessHistoryID(False)
            Dim SQLParams As New List(Of SqlClient.SqlParameter)

            ' The company row is seeded with fixed values: CurUnit "0", CorporateType 1 and both
            ' license-holder codes 0. cmdSave_Click later overwrites these columns from the
            ' controls.
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@CurUnit", SqlDbType.NVarChar)).Value = "0"
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@CorporateType", SqlDbType.Int)).Value = 1
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@LicenseHoldersCD", SqlDbType.Int)).Value = 0
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@AfterLicenseHoldersCD", SqlDbType.Int)).Value = 0

            cls.ExecuteScalar(cmpystr, SQLParams)

            ' One parameter list serves all three statements. Clearing it keeps the office insert
            ' from also receiving the five company parameters.
            SQLParams.Clear()

            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            ' The office row is flagged as the central office, and its code comes from
            ' GetOfficeCD.
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@OfficeCD", SqlDbType.Int)).Value = GetOfficeCD()
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@OfficeNM", SqlDbType.VarChar)).Value = "主たる事務所"
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@CentralOfficeFlg", SqlDbType.Bit)).Value = True

            cls.ExecuteScalar(ofcstr, SQLParams)

            SQLParams.Clear()

            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            ' The staff row starts with an empty name and ApplicantFlag set, and its code comes
            ' from GetStaffCD.
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = GetStaffCD()
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@NM", SqlDbType.VarChar)).Value = ""
            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@ApplicantFlag", SqlDbType.Bit)).Value = True

            cls.ExecuteScalar(stfstr, SQLParams)

            ' Commits only after all three inserts have returned without throwing.
            transaction.Commit()

            Cursor.Current = Cursors.Default
        Catch ex As Data.DBConcurrencyException
            ' The transaction is rolled back, the error is shown and the form is closed. Exit Sub
            ' keeps DoEdit from running after a failure.
            transaction.Rollback()
            Call gErrMsg("frmCompanyInfo - cmdSave_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
            Exit Sub
        Catch ex As Exception
            transaction.Rollback()
            Call gErrMsg("frmCompanyInfo - cmdSave_Click", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
            Exit Sub
        Finally
            ' Runs on success, on failure and on the GoTo jump alike.
            Call mclsDB.dbClose(cnt)
            cnt.Dispose()
        End Try
DoEdit:

        '====================
        ' 画面の再設定
        '====================
        Try
            ' With mintEventValue set to Edit, a later call to set_CompanyInfo skips the
            ' GetCompanyCD branch and reuses mlngCompanyCD.
            mintEventValue = clsCommon.enmBtnEvent._Edit

            Call Set_StaffMstPage()
            Call Set_OfficeMstPage()
        Catch ex As CompanyInfoException
            Call gErrMsg("frmCompanyInfo - cmdSave_Click", "画面の再設定処理に失敗しました。本画面を終了します。", enmErrMsg.errStop)
            Me.Close()
            Exit Sub
        Catch ex As Exception
            Call gErrMsg("frmCompanyInfo - cmdSave_Click", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Saves every section of the form. The section routines run in this order, and the
    ''' TB_CompanyInfo update starts only after all of them have returned. The form is closed
    ''' whatever the outcome, because Finally also calls Close.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Call Save_Trade() '20220905  
            Call Save_Mediation() '20220905  
            Call updStaffMst() '20220905  
            Call SaveBusinessCode() '20220905  
            Call SaveGroup() '20220905  

            Call SaveAssetRecord() '20220905  
            Call SaveBusinessHistory() '20220905  

            Dim resultHandle As New clsDatabase
            Dim Str As String
            Str = "update TB_CompanyInfo Set CorporatePrivate=@CorporatePrivate,CorporateType=@CorporateType,CorporateTypePos=@CorporateTypePos," & vbCrLf &
                    "TRNKana=@TRNKana,TRN=@TRN,LicenseHoldersCD=@LicenseHoldersCD,RegionalBureauCD=@RegionalBureauCD," & vbCrLf &
                    "LicenseNumber1=@LicenseNumber1,LicenseNumber2=@LicenseNumber2,LicenseNumber3=@LicenseNumber3," & vbCrLf &
                    "ExpirationDate=@ExpirationDate,DaihyouKana=@DaihyouKana,DaihyouNM=@DaihyouNM,DaihyouExecutive=@DaihyouExecutive," & vbCrLf &
                    "Shihonkin=@Shihonkin,CurUnit=@CurUnit,FormationDate=@FormationDate,InitiationDate=@InitiationDate," & vbCrLf &
                    "KessanDate=@KessanDate,LicenseType=@LicenseType,AfterLicenseHoldersCD=@AfterLicenseHoldersCD,UserStaffCD=@UserStaffCD,ClosedFlg=@ClosedFlg where CompanyCD =@CompanyCD"

            Dim Prms As New List(Of SqlClient.SqlParameter)

            '将来処理
            If radCorporate.Checked Then
                ' @CorporatePrivate is bound only when one of the two radio buttons is checked.
                ' Each button maps to its own enmCorporateprivate value.
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@CorporatePrivate", SqlDbType.Int)).Value = clsCommon.enmCorporateprivate._Corporate
            ElseIf radPrivate.Checked Then
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@CorporatePrivate", SqlDbType.Int)).Value = clsCommon.enmCorporateprivate._Private
            End If

            ' When no corporate type is selected, 0 is stored. Otherwise the selected item's ID is
            ' used.
            If IsNothing(mcmbCorporateType.SelectedItem) Then
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@CorporateType", SqlDbType.Int)).Value = 0
            Else
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@CorporateType", SqlDbType.Int)).Value = mcmbCorporateType.SelectedItem.ID
            End If

            If radBefore.Checked Then
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@CorporateTypePos", SqlDbType.Int)).Value = clsCommon.enmCorporateTypePos._Before
            ElseIf radAfter.Checked Then
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@CorporateTypePos", SqlDbType.Int)).Value = clsCommon.enmCorporateTypePos._After
            End If


            Prms.AddSqlParameter(New SqlClient.SqlParameter("@TRNKana", SqlDbType.VarChar)).Value = txtTRNKana.Text
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@TRN", SqlDbType.VarChar)).Value = txtTRN.Text
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@LicenseHoldersCD", SqlDbType.Int)).Value = mcmbLicenseeCode.SelectedItem.ID
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@RegionalBureauCD", SqlDbType.Int)).Value = mcmbLicenseeStation.SelectedValue
            ' All three parts must be numeric, or all three are saved as 0. For example, "12",
            ' "abc", "3" gives 0, 0, 0.
            If IsNumeric(txtLicenseNumber1.Text) And IsNumeric(txtLicenseNumber2.Text) And IsNumeric(txtLicenseNumber3.Text) Then
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@LicenseNumber1", SqlDbType.Int)).Value = CInt(txtLicenseNumber1.Text)
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@LicenseNumber2", SqlDbType.Int)).Value = CInt(txtLicenseNumber2.Text)
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@LicenseNumber3", SqlDbType.Int)).Value = CInt(txtLicenseNumber3.Text)
            Else
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@LicenseNumber1", SqlDbType.Int)).Value = 0
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@LicenseNumber2", SqlDbType.Int)).Value = 0
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@LicenseNumber3", SqlDbType.Int)).Value = 0
            End If

            ' Text that IsDate accepts is passed as text to the DateTime parameter. Anything else,
            ' empty included, becomes NULL. FormationDate and InitiationDate below follow the same
            ' rule.
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@ExpirationDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtExpirationDate.Text), txtExpirationDate.Text, DBNull.Value)
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@DaihyouKana", SqlDbType.VarChar)).Value = txtDaihyouKana.Text
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@DaihyouNM", SqlDbType.VarChar)).Value = txtDaihyouNM.Text
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@DaihyouExecutive", SqlDbType.VarChar)).Value = txtDaihyouExecutive.Text

            ' Capital that is not numeric, such as an empty box, is saved as 0.
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@Shihonkin", SqlDbType.Money)).Value = IIf(IsNumeric(txtShihonkin.Text), txtShihonkin.Text, 0)
            ' Only the exact text "円" selects _En. "千円" and any other text, empty included, fall
            ' back to _Sen.
            If cmbCurUnit.Text = "千円" Then
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@CurUnit", SqlDbType.Int)).Value = clsCommon.enmCurUnit._Sen
            ElseIf cmbCurUnit.Text = "円" Then
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@CurUnit", SqlDbType.Int)).Value = clsCommon.enmCurUnit._En
            Else
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@CurUnit", SqlDbType.Int)).Value = clsCommon.enmCurUnit._Sen
            End If
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@FormationDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtFormationDate.Text), txtFormationDate.Text, DBNull.Value)
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@InitiationDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtInitiationDate.Text), txtInitiationDate.Text, DBNull.Value)
            ' Empty text stores NULL. Non-empty text goes through DateTime.Parse, so text that
            ' cannot be parsed throws and ends in the generic Exception handler below.
            If txtKessanDate.Text <> "" Then
                If IsDate(DateTime.Parse(txtKessanDate.Text)) Then
                    If IsDate(DateTime.Parse(txtKessanDate.Text)) Then
                        Prms.AddSqlParameter(New SqlClient.SqlParameter("@KessanDate", SqlDbType.DateTime)).Value = DateTime.Parse(txtKessanDate.Text)
                    Else
                        Prms.AddSqlParameter(New SqlClient.SqlParameter("@KessanDate", SqlDbType.DateTime)).Value = DBNull.Value
                    End If
                End If
            Else
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@KessanDate", SqlDbType.DateTime)).Value = DBNull.Value
            End If


            ' Each of the three license-type radio buttons maps to its own enmCorporateLicenseType
            ' value.
            If radNew.Checked Then
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@LicenseType", SqlDbType.Int)).Value = clsCommon.enmCorporateLicenseType._New
            ElseIf radChangeNew.Checked Then
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@LicenseType", SqlDbType.Int)).Value = clsCommon.enmCorporateLicenseType._ChangeNew
            ElseIf radUpdate.Checked Then
                Prms.AddSqlParameter(New SqlClient.SqlParameter("@LicenseType", SqlDbType.Int)).Value = clsCommon.enmCorporateLicenseType.Update
            End If
            ' Read from mcmbLicenseeCodeChangeNew whichever license type is chosen.
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@AfterLicenseHoldersCD", SqlDbType.Int)).Value = mcmbLicenseeCodeChangeNew.SelectedItem.ID
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@UserStaffCD", SqlDbType.Int)).Value = glngUserStaffID
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.NVarChar)).Value = mlngCompanyCD
            Prms.AddSqlParameter(New SqlClient.SqlParameter("@ClosedFlg", SqlDbType.Bit)).Value = chkClosedFlg.Checked

            ' Runs after every section save, so the header update comes last.
            resultHandle.ExecuteScalar(Str, Prms)


            '==============================
            ' 画面を閉じる
            '==============================
            Me.Close()

        Catch ex As Data.DBConcurrencyException
            ' Both handlers report the error and close the form. The section saves that already
            ' ran are not undone here.
            Call gErrMsg("frmCompanyInfo - cmdSave_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
            Exit Sub
        Catch ex As Exception
            Call gErrMsg("frmCompanyInfo - cmdSave_Click", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
            Exit Sub
        Finally
            ' Finally closes the form on every path, so the Close calls in the Try and the Catch
            ' blocks only repeat it.
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reconciles the business grid mrowBusiness with the stored rows in cntmds.Tables(0) for
    ''' mlngCompanyCD. No loop reads the final grid row, because the upper bound is Rows.Count - 2.
    ''' Rows whose cmbOffice cell is DBNull are skipped. If the grid has no other rows, everything
    ''' stored is deleted. If nothing is stored, filled rows are inserted. Otherwise rows are
    ''' updated or inserted by ID, and stored rows missing from the grid are deleted.
    ''' </summary>
    Private Sub SaveBusinessCode()

        Try
            Dim cls As New clsDatabase
            Dim insstr As String = "INSERT INTO TB_Business (BelongCompanyCD,BusinessCode) VALUES (@BelongCompanyCD,@BusinessCode)"
            Dim updstr As String = "UPDATE TB_Business SET BelongCompanyCD=@BelongCompanyCD,BusinessCode=@BusinessCode WHERE ID=@ID"
            Dim stfdelstr As String = "DELETE FROM TB_Business WHERE ID = @ID"
            Dim delstr As String = "DELETE FROM TB_Business WHERE BelongCompanyCD = @BelongCompanyCD"

            ' A single grid row means no entries are being kept. The company-wide delete repeats
            ' once per stored row, and after the first pass it finds nothing left to remove.
            If mrowBusiness.Rows.Count = 1 And cntmds.Tables(0).Rows.Count > 0 Then
                For i = 0 To cntmds.Tables(0).Rows.Count - 1
                    Dim SQLParams As New List(Of SqlClient.SqlParameter)
                    SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    cls.ExecuteScalar(delstr, SQLParams)
                Next
            ElseIf cntmds.Tables(0).Rows.Count = 0 And mrowBusiness.Rows.Count > 1 Then
                ' Nothing is stored yet, so each filled grid row is inserted with the cmbOffice
                ' value as its BusinessCode.
                For i = 0 To mrowBusiness.Rows.Count - 2
                    If IsDBNull(mrowBusiness.Rows(i).Cells("cmbOffice").Value) Then
                        Continue For
                    End If
                    Dim SQLParams As New List(Of SqlClient.SqlParameter)

                    SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@BusinessCode", SqlDbType.Int)).Value = mrowBusiness.Rows(i).Cells("cmbOffice").Value

                    cls.ExecuteScalar(insstr, SQLParams)
                Next
            Else
                ' Mixed case: a grid row whose txtID matches a stored ID is updated, and any other
                ' filled row is inserted. With zero or one grid rows, neither loop in this branch
                ' runs.
                For i = 0 To mrowBusiness.Rows.Count - 2
                    If IsDBNull(mrowBusiness.Rows(i).Cells("cmbOffice").Value) Then
                        Continue For
                    End If
                    ' A row needs both a non-empty txtID and a matching ID in the stored table to
                    ' be updated. A txtID that no longer exists in cntmds is inserted as a new
                    ' row.
                    If Convert.ToString(mrowBusiness.Rows(i).Cells("txtID").Value) <> "" AndAlso cntmds.Tables(0).Select("ID = '" & mrowBusiness.Rows(i).Cells("txtID").Value & "'").Length > 0 Then
                        Dim SQLParams As New List(Of SqlClient.SqlParameter)
                        SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mrowBusiness.Rows(i).Cells("txtID").Value
                        SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@BusinessCode", SqlDbType.Int)).Value = mrowBusiness.Rows(i).Cells("cmbOffice").Value

                        cls.ExecuteScalar(updstr, SQLParams)
                    Else
                        Dim SQLParams As New List(Of SqlClient.SqlParameter)
                        SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@BusinessCode", SqlDbType.Int)).Value = mrowBusiness.Rows(i).Cells("cmbOffice").Value

                        cls.ExecuteScalar(insstr, SQLParams)
                    End If
                Next
                ' Deletes stored rows that no grid row points to. A stored ID is deleted only when
                ' the check reaches index Rows.Count - 2 without a match. For example, with stored
                ' IDs 5 and 7 and grid rows "5", "" and the final row, ID 5 exits at i = 0, while
                ' ID 7 reaches i = 1 unmatched and is deleted.
                For j = 0 To cntmds.Tables(0).Rows.Count - 1
                    For i = 0 To mrowBusiness.Rows.Count - 2
                        If cntmds.Tables(0).Rows(j)("ID") = mrowBusiness.Rows(i).Cells("txtID").Value Then
                            Exit For
                        ElseIf i = mrowBusiness.Rows.Count - 2 Then
                            Dim SQLParams As New List(Of SqlClient.SqlParameter)
                            SQLParams.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = cntmds.Tables(0).Rows(j)("ID")
                            cls.ExecuteScalar(stfdelstr, SQLParams)
                        End If
                    Next
                Next
            End If


            ' Called after the grid is reconciled; cmdSave_Click then continues with its remaining
            ' saves.
            Close()


        Catch ex As Data.DBConcurrencyException
            ' Errors are only reported here and not rethrown, so cmdSave_Click goes on with the
            ' later saves and the header update.
            Call gErrMsg("frmEditOtherDocDepositOffice - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocDepositOffice - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop)
        End Try
    End Sub
End Class
