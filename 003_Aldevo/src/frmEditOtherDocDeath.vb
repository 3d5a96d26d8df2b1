Imports Aldevo.Extensions

Public Class frmEditOtherDocDeath
    ''' <summary>
    ''' License values of the currently selected staff member, cached by cmbStaffNM_SetDate so that
    ''' updateExec can write them to TB_Death.
    ''' </summary>
    Private mstrLicenseNumber1 As String = String.Empty
    Private mstrLicenseNumber2 As String = String.Empty
    Private mstrLicenseNumber3 As String = String.Empty
    ''' <summary>
    ''' Holds the license-holder text that getLicenseHolders builds from LicenseNumber1, stored as
    ''' Licensee2 when saving.
    ''' </summary>
    Private mstrLicense2 As String = String.Empty

    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mds As New DataSet
    Private dsDeath As New DataSet
    ''' <summary>
    ''' Staff rows for the current company, filled by Set_ComboBox_Staff and looked up by
    ''' cmbStaffNM_SetDate. Both methods must keep reading the same table for the detail fields to
    ''' match the combo.
    ''' </summary>
    Private ds As New DataSet
    Private dsReason As New DataSet
    Private dsRelationship As New DataSet
    Private dsOfficeInfo As New DataSet
    Private mdrvOfficeMst As DataRowView
    ''' <summary>
    ''' Stays True until the end of the Load handler, so staff selection changes raised while the
    ''' combos are filled and bound do not refresh the detail fields early.
    ''' </summary>
    Private mblnLoad As Boolean = True

    Private mobjCentralOfficeCD As Object
    Private mlngAttachCD As Long
    Private Const HENKOU_LINE As String = "────────────"
    Private mstrNewModDocSQL As String = "SELECT Submit,BefMod,AftMod,ModDate,Note,ID,Yobi1,Yobi2,Yobi3,EntryDate From TB_NewModModDocSub"

    ''' <summary>
    ''' Decides between edit and add behaviour in Set_SubData, Set_ComboBox_Staff, Set_Bindings and
    ''' updateExec. It must be set before the form loads, because Load reads it.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent  'イベント区分保持変数
    ''' <summary>
    ''' Compared with SelectedIndex, not with a code value. Index 1 is the first database row,
    ''' because index 0 is the blank placeholder row that each combo gets.
    ''' </summary>
    Private Const mConReasonDeath As Integer = 1
    ''' <summary>
    ''' Also compared with SelectedIndex, so it means the first real relationship row under the
    ''' placeholder, in RelationshipCD order.
    ''' </summary>
    Private Const mConRelationshipHeir As Integer = 1

    Private mlngMainAttachCD As Long
    Private mlngSubCD As Long
    Private mlngOfficeCD As Long
    Private mlngSelectID As Long = -1

    ''' <summary>
    ''' Write-only input from the opening form. Nothing on this form reads it back; only
    ''' mintEventValue is used.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)      '
            mintEventValue = value
        End Set
    End Property


    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal value As Long)     '添付書類CD
            mlngMainAttachCD = value
        End Set
    End Property

    Public WriteOnly Property pSubCD() As Long
        Set(ByVal value As Long)    'サブCD
            mlngSubCD = value
        End Set
    End Property

    Public WriteOnly Property pOfficeCD() As Long
        Set(ByVal value As Long)      '事業所CD
            mlngOfficeCD = value
        End Set
    End Property

    ''' <summary>
    ''' Must be assigned before the form loads, since Set_AllData runs inside the Load handler.
    ''' </summary>
    Public WriteOnly Property SelectID() As Long
        Set(ByVal value As Long)      '選択ID
            mlngSelectID = value
        End Set
    End Property

    ''' <summary>
    ''' Marker exception. A method throws it after it has already reported the error through
    ''' gErrMsg, so callers can close the form without showing a second message.
    ''' </summary>
    Private Class EditOtherDocDeathException
        Inherits System.ApplicationException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>
    ''' Loads the TB_Death row first, then the date default, then the three lookup combos, and only
    ''' then the bindings. Set_Bindings reads dsDeath and binds SelectedValue against combo items
    ''' that must already exist.
    ''' </summary>
    Private Sub frmEditOtherDocDeath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Set_AllData()
            Set_SubData()

            Call Set_ComboBox_Staff(True)

            Call Set_ComboBox_Relation()

            Call Set_ComboBox_Reason()

            Call Set_Bindings()

            ' Enables the heir name and address only when the reason text reads death. This
            ' initial check ignores the relationship, unlike the two SelectedIndexChanged
            ' handlers.
            If cmbReason.Text = "死亡" Then
                txtHeirAddress.Enabled = True
                txtHeir.Enabled = True
            Else
                txtHeirAddress.Enabled = False
                txtHeir.Enabled = False
            End If
            ' KeyPreview lets frmEditOtherDocDeath_KeyDown see Space and Enter before the focused
            ' text box handles them.
            Me.KeyPreview = True
            mblnLoad = False
        Catch expEx As EditOtherDocDeathException
            ' Errors of this type were already shown by the method that threw. The staff handler
            ' is detached first so that closing does not re-enter cmbStaffNM_SetDate.
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf Me.cmbStaffNM_SelectedIndexChanged
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - frmEditOtherDocDeath_Load", ex.StackTrace, enmErrMsg.errStop, "")
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf Me.cmbStaffNM_SelectedIndexChanged
            Me.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Only add mode changes anything here: it pre-fills today's date, in long-date format, as the
    ''' notification date. In edit mode, Set_Bindings supplies the stored date instead.
    ''' </summary>
    Private Sub Set_SubData()

        Try
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                txtNotificationDate.Text = Date.Today.ToLongDateString
            Else

            End If

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - Set_SubData", ex.StackTrace, enmErrMsg.errStop, "")
            ' Turns any failure into the marker exception so the Load handler closes the form.
            Throw New EditOtherDocDeathException()
        End Try

    End Sub

    ''' <summary>
    ''' Fills the staff combo with chief-flagged staff of the logged-in company, joined with the
    ''' company's license and TRN data. A blank row with StaffCD 0 is inserted at index 0.
    ''' blnBindFlg is True on first load and False when cmdOfficeMst_Click reloads the list and
    ''' restores the selection itself.
    ''' </summary>
    Private Sub Set_ComboBox_Staff(ByVal blnBindFlg As Boolean)
        Dim cn As New OleDb.OleDbConnection()
        Dim da As New OleDb.OleDbDataAdapter()

        Try

            ' Clears the rows left from an earlier fill. Without this, a reload after
            ' cmdOfficeMst_Click would add the same staff a second time.
            ds.Clear()
            cn.ConnectionString = gstrCon
            ' LEFT JOIN keeps staff whose company has no TB_CompanyInfo row; their license and TRN
            ' columns come back as nulls.
            da.SelectCommand = New OleDb.OleDbCommand("Select StaffCD,NM,Sex,Birthday,Domicile,DomicileZipCode,DomicileCityCode,TB_StaffMst.ZipCD,TB_StaffMst.CityCD,TB_StaffMst.Address1,TB_StaffMst.Address2,JobType,RegistNumber1,RegistNumber2,RegistNumber3,TB_CompanyInfo.TRN,TB_CompanyInfo.LicenseNumber1,TB_CompanyInfo.LicenseNumber2,TB_CompanyInfo.LicenseNumber3 FROM TB_StaffMst LEFT JOIN TB_CompanyInfo ON TB_StaffMst.BelongCompanyCD = TB_CompanyInfo.CompanyCD WHERE TB_StaffMst.BelongCompanyCD = ? AND ResidentBuildingTradingChiefFlag='True'  ORDER BY TB_StaffMst.BelongCompanyCD", cn)

            Dim prm1 As OleDb.OleDbParameter = New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(prm1)

            da.Fill(ds)
            Dim dt As DataTable = ds.Tables(0)

            'Create the new row With default values.
            Dim newRow As DataRow = dt.NewRow()
            ' StaffCD 0 marks "no staff selected". cmdSaveClose_Click refuses to save while this
            ' row is chosen, and cmbStaffNM_SetDate fills blank details from it.
            newRow.Item("StaffCD") = 0
            newRow.Item("NM") = ""
            newRow.Item("Sex") = ""
            newRow.Item("Birthday") = DBNull.Value
            newRow.Item("Domicile") = ""
            newRow.Item("Address1") = ""
            newRow.Item("Address2") = ""
            newRow.Item("JobType") = ""
            newRow.Item("LicenseNumber1") = DBNull.Value
            newRow.Item("LicenseNumber2") = DBNull.Value
            newRow.Item("LicenseNumber3") = DBNull.Value
            newRow.Item("TRN") = ""
            'Add the row To the DataTable.
            dt.Rows.InsertAt(newRow, 0)

            ' DataSource is set before ValueMember and DisplayMember, so the items exist when the
            ' members are assigned.
            cmbStaffNM.DataSource = dt
            cmbStaffNM.ValueMember = "StaffCD"
            cmbStaffNM.DisplayMember = "NM"
            If blnBindFlg = True And mintEventValue = clsCommon.enmBtnEvent._Edit Then
                ' After InsertAt, row 0 is the placeholder, so this selects StaffCD 0. In edit
                ' mode, the SelectedValue binding added later in Set_Bindings then moves the
                ' selection to the stored staff.
                cmbStaffNM.SelectedValue = ds.Tables(0).Rows.Item(0)("StaffCD")
            End If

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - Set_ComboBox_Staff", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditOtherDocDeathException()
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the relationship combo from visible TB_Relationship rows with a blank RelationshipCD
    ''' 0 row first, and selects that blank row. Index positions here are what
    ''' cmbRelation_SelectedIndexChanged and cmbReason_SelectedIndexChanged compare against.
    ''' </summary>
    Private Sub Set_ComboBox_Relation()

        Dim cn As New OleDb.OleDbConnection()
        Dim da As New OleDb.OleDbDataAdapter()

        Try

            dsRelationship.Clear()
            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDb.OleDbCommand("Select * FROM TB_Relationship WHERE Visible = 'True' ORDER BY RelationshipCD", cn)

            da.Fill(dsRelationship)
            Dim dt As DataTable = dsRelationship.Tables(0)

            'Create the new row With default values.
            Dim newRow As DataRow = dt.NewRow()
            newRow.Item("RelationshipCD") = 0
            newRow.Item("NM") = ""
            'Add the row To the DataTable.
            dt.Rows.InsertAt(newRow, 0)

            cmbRelation.DataSource = dt
            cmbRelation.ValueMember = "RelationshipCD"
            cmbRelation.DisplayMember = "NM"
            ' Row 0 is the inserted blank row, so the combo starts on value 0 until Set_Bindings
            ' binds it to the stored relationship.
            cmbRelation.SelectedValue = dsRelationship.Tables(0).Rows.Item(0)("RelationshipCD")


        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - Set_ComboBox_Staff", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditOtherDocDeathException()
        Finally
            cn.Dispose()
            da.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the reason combo the same way from visible TB_NotificationReason rows. The blank
    ''' ReasonCD 0 is at index 0 and the first real reason is at index 1.
    ''' </summary>
    Private Sub Set_ComboBox_Reason()

        Dim cn As New OleDb.OleDbConnection()
        Dim da As New OleDb.OleDbDataAdapter()

        Try

            dsReason.Clear()
            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDb.OleDbCommand("Select * FROM TB_NotificationReason WHERE Visible = 'True' ORDER BY ReasonCD", cn)

            da.Fill(dsReason)
            Dim dt As DataTable = dsReason.Tables(0)

            'Create the new row With default values.
            Dim newRow As DataRow = dt.NewRow()
            newRow.Item("ReasonCD") = 0
            newRow.Item("NM") = ""
            'Add the row To the DataTable.
            dt.Rows.InsertAt(newRow, 0)

            cmbReason.DataSource = dt
            cmbReason.ValueMember = "ReasonCD"
            cmbReason.DisplayMember = "NM"
            ' Starts on the blank reason, so in add mode the heir fields stay disabled until a
            ' reason is chosen.
            cmbReason.SelectedValue = dsReason.Tables(0).Rows.Item(0)("ReasonCD")

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - Set_ComboBox_Staff", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditOtherDocDeathException()
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the TB_Death row whose ID is mlngSelectID into dsDeath. Set_Bindings and updateExec
    ''' read row 0 of that table in edit mode.
    ''' </summary>
    Private Sub Set_AllData()
        Try
            Dim cn As New OleDb.OleDbConnection()
            Dim da As New OleDb.OleDbDataAdapter()

            Try
                dsDeath.Clear()
                cn.ConnectionString = gstrCon
                ' The ID is concatenated as a Long, so the filter is always numeric; -1 is used
                ' when no ID was passed.
                da.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM TB_Death WHERE ID=" & mlngSelectID, cn)

                da.Fill(dsDeath)
            Catch ex As Exception
                gErrMsg("frmEditOtherDocDeath - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New EditOtherDocDeathException()
            Finally
                cn.Dispose()
                da.Dispose()
            End Try
        Catch expEx As EditOtherDocDeathException
            ' Rethrows the marker exception unchanged, so the Load handler closes the form instead
            ' of the generic branch below logging it again.
            Throw
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - frmEditOtherDocDeath_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    ''' <summary>
    ''' Only edit mode binds or fills anything. Text boxes get text bindings, date fields are
    ''' converted to the Japanese date string, and the three combos bind SelectedValue to the stored
    ''' codes.
    ''' </summary>
    Private Sub Set_Bindings()

        Try
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                txtTitle.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsDeath.Tables(0)), "Title")
                lblAddDate.Visible = True
                txtAddDate.Visible = True
                ' Each date is converted only when it is not DBNull. A null date leaves the text
                ' box empty; in add mode, Set_SubData has already filled the notification date.
                If IsDBNull(dsDeath.Tables(0).Rows(0)("NotificationDate")) = False Then
                    txtNotificationDate.Text = mclsCP.DatetoJpDateStr(dsDeath.Tables(0).Rows(0)("NotificationDate"))
                End If

                If IsDBNull(dsDeath.Tables(0).Rows(0)("AddDate")) = False Then
                    txtAddDate.Text = mclsCP.DatetoJpDateStr(dsDeath.Tables(0).Rows(0)("AddDate"))
                End If
                If IsDBNull(dsDeath.Tables(0).Rows(0)("RegistDate")) = False Then
                    txtRegistDate.Text = mclsCP.DatetoJpDateStr(dsDeath.Tables(0).Rows(0)("RegistDate"))
                End If
                txtHeir.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsDeath.Tables(0)), "NotificationStaffName")
                txtHeirAddress.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsDeath.Tables(0)), "NotificationStaffAddress")
                ' OnValidation updates the dsDeath column only when the combo validates.
                ' updateExec reads SelectedValue from the controls directly, so saving does not
                ' depend on that write-back. String.Empty is the value shown when the column is
                ' null.
                Call cmbStaffNM.DataBindings.Add(New Binding("SelectedValue", Me.dsDeath.Tables(0), "StaffCD", True, DataSourceUpdateMode.OnValidation, String.Empty))
                Call cmbRelation.DataBindings.Add(New Binding("SelectedValue", Me.dsDeath.Tables(0), "Relationship", True, DataSourceUpdateMode.OnValidation, String.Empty))
                Call cmbReason.DataBindings.Add(New Binding("SelectedValue", Me.dsDeath.Tables(0), "NotificationReason", True, DataSourceUpdateMode.OnValidation, String.Empty))

                ' Called directly because mblnLoad is still True, which makes
                ' cmbStaffNM_SelectedIndexChanged skip the refresh while binding changes the
                ' selection.
                Call cmbStaffNM_SetDate()
            End If

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - Set_Bindings", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditOtherDocDeathException()
        End Try

    End Sub

    ''' <summary>
    ''' With KeyPreview on, Space in any of the three date boxes opens the date builder for that
    ''' box, and is suppressed so no space character is typed. Enter is turned into Tab to move
    ''' focus to the next control.
    ''' </summary>
    Private Sub frmEditOtherDocDeath_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Space And txtNotificationDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                Call mclsCP.Set_DateBuilder(txtNotificationDate, clsCommon.DateBuilderModeEnum._Normal, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            If e.KeyCode = Keys.Space And txtAddDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                Call mclsCP.Set_DateBuilder(txtAddDate, clsCommon.DateBuilderModeEnum._Normal, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            If e.KeyCode = Keys.Space And txtRegistDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                Call mclsCP.Set_DateBuilder(txtRegistDate, clsCommon.DateBuilderModeEnum._Normal, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                ' SendKeys queues a Tab keystroke, so Enter moves focus just as Tab would.
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - frmEditOtherDocDeath_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a date box opens the same date builder that Space does, in Japanese date-string
    ''' mode.
    ''' </summary>
    Private Sub txtAddDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddDate.Click
        Call mclsCP.Set_DateBuilder(txtAddDate, clsCommon.DateBuilderModeEnum._Normal, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub txtModDate_Click(sender As Object, e As EventArgs) Handles txtNotificationDate.Click
        Call mclsCP.Set_DateBuilder(txtNotificationDate, clsCommon.DateBuilderModeEnum._Normal, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub txtRegistDate_Click(sender As Object, e As EventArgs) Handles txtRegistDate.Click
        Call mclsCP.Set_DateBuilder(txtRegistDate, clsCommon.DateBuilderModeEnum._Normal, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub cmbStaffNM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStaffNM.SelectedIndexChanged
        ' Skips the refresh during Load. Set_Bindings calls cmbStaffNM_SetDate once itself after
        ' all bindings exist.
        If Not mblnLoad Then cmbStaffNM_SetDate()
    End Sub

    Private Sub cmbReason_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReason.SelectedIndexChanged
        ' Heir fields are editable only when the reason text reads death and the relationship is
        ' the first real row (index 1). Any other pair disables them, but existing text stays and
        ' is still saved.
        If cmbReason.Text = "死亡" AndAlso cmbRelation.SelectedIndex = mConRelationshipHeir Then
            txtHeirAddress.Enabled = True
            txtHeir.Enabled = True
        Else
            txtHeirAddress.Enabled = False
            txtHeir.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Finds the chosen staff row in ds by StaffCD and copies its personal, address, license and
    ''' registration data into the read-only fields. It also caches the license parts that
    ''' updateExec saves. City names come from IsExistCityCD and are placed in front of the street
    ''' address.
    ''' </summary>
    Private Sub cmbStaffNM_SetDate()
        Dim dr() As DataRow
        Dim strMenkyoHolder As String

        Try
            If cmbStaffNM.SelectedValue Is Nothing Then
                Exit Sub
            End If
            ' SelectedValue is placed in a quoted filter. The blank placeholder also matches, with
            ' StaffCD 0, so choosing it fills the fields from its empty values.
            dr = ds.Tables(0).Select("StaffCD ='" & cmbStaffNM.SelectedValue & "'")

            If dr.Length > 0 Then
                txtSex.Text = mclsCP.gvarNullToEmpty(dr(0)("Sex"))
                txtBirthday.Text = mclsCP.DatetoJpDateStr(mclsCP.gvarNullToEmpty(dr(0)("Birthday")))
                txtCityCD.Text = mclsCP.gvarNullToEmpty(dr(0)("CityCD"))
                txtDomicileCityCD.Text = mclsCP.gvarNullToEmpty(dr(0)("DomicileCityCode"))


                Call mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNMShow.Text)
                Call mclsCP.IsExistCityCD(txtDomicileCityCD.Text, txtDomicileCityNMShow.Text)

                ' Builds the postal-style line: the zip code after the mark, two spaces, then city
                ' name and street. For example, zip "100" and city "A" with street "B" give "〒100
                ' AB".
                txtDomicile.Text = "〒" & mclsCP.gvarNullToEmpty(dr(0)("DomicileZipCode")) & "  " & txtDomicileCityNMShow.Text & mclsCP.gvarNullToEmpty(dr(0)("Domicile"))
                txtAddress1.Text = "〒" & mclsCP.gvarNullToEmpty(dr(0)("ZipCD")) & "  " & txtCityNMShow.Text & mclsCP.gvarNullToEmpty(dr(0)("Address1"))
                txtAddress2.Text = mclsCP.gvarNullToEmpty(dr(0)("Address2"))

                strMenkyoHolder = ""
                strMenkyoHolder = mclsCP.getLicenseHolders(mclsCP.gvarNullToEmpty(dr(0)("LicenseNumber1")), False)
                ' The shown license reads holder text, then LicenseNumber2 in brackets, then
                ' LicenseNumber3. For example, holder "X" with 2 and 345 gives "X(2)345".
                txtLicenseNumber.Text = strMenkyoHolder & "(" & mclsCP.gvarNullToEmpty(dr(0)("LicenseNumber2")) & ")" & mclsCP.gvarNullToEmpty(dr(0)("LicenseNumber3"))
                Me.mstrLicenseNumber1 = mclsCP.gvarNullToEmpty(dr(0)("LicenseNumber1"))
                Me.mstrLicenseNumber2 = mclsCP.gvarNullToEmpty(dr(0)("LicenseNumber2"))
                Me.mstrLicenseNumber3 = mclsCP.gvarNullToEmpty(dr(0)("LicenseNumber3"))
                Me.mstrLicense2 = strMenkyoHolder
                txtTRN.Text = mclsCP.gvarNullToEmpty(dr(0)("TRN"))
                ' RegistNumber1 uses gvarNullToZero while the other two use gvarNullToEmpty, so a
                ' null first number shows differently from the others.
                txtRegistNumber1.Text = mclsCP.gvarNullToZero(dr(0)("RegistNumber1"))
                txtRegistNumber2.Text = mclsCP.gvarNullToEmpty(dr(0)("RegistNumber2"))
                txtRegistNumber3.Text = mclsCP.gvarNullToEmpty(dr(0)("RegistNumber3"))

            Else
                ' No matching row clears most detail fields. The domicile, city codes and city
                ' names are left as they were, and so are the cached license fields.
                txtSex.Text = ""
                txtBirthday.Text = ""

                txtAddress1.Text = ""
                txtAddress2.Text = ""

                txtLicenseNumber.Text = ""
                txtTRN.Text = ""

                txtRegistNumber1.Text = ""
                txtRegistNumber2.Text = ""
                txtRegistNumber3.Text = ""

            End If

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - cmbStaffNM_SetDate", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditOtherDocDeathException()
        End Try
    End Sub

    ''' <summary>
    ''' Refuses to save while the blank staff row (value 0) is selected. The SubSerial registry
    ''' value then decides between closing without writing and running updateExec.
    ''' </summary>
    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try
            If cmbStaffNM.SelectedValue = 0 Then
                MsgBox("職員が選択されていません", vbQuestion, "確認")
                Exit Sub
            End If
            ' A non-empty SubSerial value under the application's registry key closes the form
            ' without writing anything to TB_Death.
            If Not Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Serial\", "SubSerial", String.Empty) = String.Empty Then  'サブシリアルチェック
                Me.Close()
            Else    'サブシリアルチェックANDサジェストがマイシリアルそれ以外
                ' MsgBoxResult.Yes is 6, which passes the 6-or-7 check in updateExec, so the save
                ' always runs from here.
                updateExec(MsgBoxResult.Yes)
            End If

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the staff master list as a modal dialog, then reloads the staff combo so that edits
    ''' made there show up. The previous StaffCD is put back and its details are refreshed.
    ''' </summary>
    Private Sub cmdOfficeMst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOfficeMst.Click
        Try
            ' Saved before the reload, because Set_ComboBox_Staff rebinds the combo and resets its
            ' selection.
            Dim lngkey As Long = CLng(cmbStaffNM.SelectedValue)
            Dim frm As frmAddStaffList = New frmAddStaffList()
            frm.FormInfo = clsCommon.enmForm._StaffMst

            frm.CompanyCDInfo = gCompanyInfo.lngCompanyCD

            Call frm.ShowDialog()
            Call frm.Dispose()
            Call Set_ComboBox_Staff(False)
            ' If the saved staff no longer exists in the reloaded list, the selection cannot be
            ' restored. cmbStaffNM_SetDate then fills the fields from whatever is selected.
            cmbStaffNM.SelectedValue = lngkey
            cmbStaffNM_SetDate()
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - cmdOfficeMstList_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            ' Detached before closing, so selection changes raised while the form closes do not
            ' run cmbStaffNM_SetDate.
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf Me.cmbStaffNM_SelectedIndexChanged
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds an UPDATE of the row given by mlngSelectID in edit mode, or an INSERT otherwise, and
    ''' binds the same parameter list to both. It runs the statement through clsDatabase and closes
    ''' the form only when the call succeeds. Any failure is reported and the form stays open.
    ''' </summary>
    Private Sub updateExec(ByVal intMsgResult As Integer)
        Try
            Try
                ' Only results 6 (Yes) and 7 (No) save; any other value returns without touching
                ' the database.
                If intMsgResult = 6 Or intMsgResult = 7 Then    '6(Yes)、7(No)
                    Dim DBCN As New clsDatabase
                    Dim strSQL As String
                    Dim SqlPrmList As List(Of SqlClient.SqlParameter)

                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then

                        strSQL = "update TB_Death set Title=@Title,NotificationDate=@NotificationDate,Sex=@Sex,Birthday=@Birthday,Domicile=@Domicile,Address=@Address,Address2=@Address2,TRN=@TRN,
                                                       LicenseNumber=@LicenseNumber,NotificationReason=@NotificationReason,Relationship=@Relationship,Name=@Name,NotificationStaffID=@NotificationStaffID,NotificationStaffName=@NotificationStaffName,NotificationStaffAddress=@NotificationStaffAddress,
                                                       RegistNumber=@RegistNumber,RegistNumber2=@RegistNumber2,RegistNumber3=@RegistNumber3,StaffCD=@StaffCD,AddDate=@AddDate,CompanyCD=@CompanyCD,Licensee=@Licensee,LicenseNumber2=@LicenseNumber2,LicenseNumber3=@LicenseNumber3,Licensee2=@Licensee2,LicenseStation=@LicenseStation,RegistDate=@RegistDate
                                                       where ID=@ID"
                    Else
                        strSQL = "insert into TB_Death(Title,NotificationDate,Sex,Birthday,Domicile,Address,Address2,TRN,LicenseNumber,NotificationReason,Relationship,Name,NotificationStaffID,NotificationStaffName,NotificationStaffAddress,RegistNumber,RegistNumber2,RegistNumber3,StaffCD,AddDate,CompanyCD,Licensee,LicenseNumber2,LicenseNumber3,Licensee2,LicenseStation,RegistDate) 
                                            values(@Title,@NotificationDate,@Sex,@Birthday,@Domicile,@Address,@Address2,@TRN,@LicenseNumber,@NotificationReason,@Relationship,@Name,@NotificationStaffID,@NotificationStaffName,@NotificationStaffAddress,@RegistNumber,@RegistNumber2,@RegistNumber3,@StaffCD,@AddDate,@CompanyCD,@Licensee,@LicenseNumber2,@LicenseNumber3,@Licensee2,@LicenseStation,@RegistDate)"

                    End If

                    SqlPrmList = New List(Of SqlClient.SqlParameter)
                    ' @ID is added in both modes. Only the UPDATE text refers to it.
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = Me.mlngSelectID
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@Title", SqlDbType.NVarChar)).Value = txtTitle.Text
                    ' Text that is not a valid date is stored as NULL rather than failing. For
                    ' example, "abc" becomes DBNull, while a formatted date string is passed as it
                    ' is.
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@NotificationDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtNotificationDate.Text), txtNotificationDate.Text, DBNull.Value)

                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@Name", SqlDbType.NVarChar)).Value = cmbStaffNM.Text
                    ' The same selected StaffCD is written both as StaffCD and as
                    ' NotificationStaffID.
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.NVarChar)).Value = cmbStaffNM.SelectedValue

                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@NotificationStaffID", SqlDbType.NVarChar)).Value = cmbStaffNM.SelectedValue

                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                        ' Edit mode keeps the stored AddDate, or uses today when the stored value
                        ' is null. Add mode always stamps today. For any other event value, no
                        ' @AddDate parameter is added even though both SQL texts use it.
                        If IsDBNull(dsDeath.Tables(0).Rows(0)("AddDate")) = False Then
                            Dim ddate As Date = dsDeath.Tables(0).Rows(0)("AddDate")
                            SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = ddate.ToLongDateString
                        Else
                            SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = Date.Today.ToLongDateString
                        End If
                    ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                        SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = Date.Today.ToLongDateString
                    Else
                    End If

                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@Sex", SqlDbType.NVarChar)).Value = txtSex.Text
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@Birthday", SqlDbType.DateTime)).Value = IIf(IsDate(txtBirthday.Text), txtBirthday.Text, DBNull.Value)
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@Domicile", SqlDbType.NVarChar)).Value = txtDomicile.Text  '本籍
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@Address", SqlDbType.NVarChar)).Value = txtAddress1.Text
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@Address2", SqlDbType.NVarChar)).Value = txtAddress2.Text
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@TRN", SqlDbType.NVarChar)).Value = txtTRN.Text
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@RegistNumber", SqlDbType.NVarChar)).Value = txtRegistNumber1.Text
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@RegistNumber2", SqlDbType.NVarChar)).Value = txtRegistNumber2.Text
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@RegistNumber3", SqlDbType.NVarChar)).Value = txtRegistNumber3.Text


                    ' License values come from the fields cached by cmbStaffNM_SetDate, not from
                    ' the text box, so they match the last staff row shown.
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@LicenseNumber", SqlDbType.NVarChar)).Value = Me.mstrLicenseNumber1
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@LicenseNumber2", SqlDbType.NVarChar)).Value = Me.mstrLicenseNumber2
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@LicenseNumber3", SqlDbType.NVarChar)).Value = Me.mstrLicenseNumber3

                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                    ' Licensee and LicenseStation are always written as empty strings; only
                    ' Licensee2 carries the holder text.
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@Licensee", SqlDbType.NVarChar)).Value = ""
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@Licensee2", SqlDbType.NVarChar)).Value = Me.mstrLicense2
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@LicenseStation", SqlDbType.NVarChar)).Value = ""
                    ' Saves the code values behind the combos. The blank rows would store 0 as the
                    ' reason or relationship.
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@NotificationReason", SqlDbType.NVarChar)).Value = cmbReason.SelectedValue
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@Relationship", SqlDbType.NVarChar)).Value = cmbRelation.SelectedValue
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@NotificationStaffName", SqlDbType.NVarChar)).Value = txtHeir.Text
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@NotificationStaffAddress", SqlDbType.NVarChar)).Value = txtHeirAddress.Text
                    SqlPrmList.AddSqlParameter(New SqlClient.SqlParameter("@RegistDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtRegistDate.Text), txtRegistDate.Text, DBNull.Value)       '登録日


                    ' Both the UPDATE and the INSERT run through ExecuteScalar. Me.Close runs only
                    ' if that call returns without an exception.
                    DBCN.ExecuteScalar(strSQL, SqlPrmList)
                    Me.Close()
                End If
            Catch ex As EditOtherDocDeathException

            Catch ex As DBConcurrencyException
                ' DBConcurrencyException gets the shared concurrency message placed before the
                ' stack trace; other errors show only the trace.
                gErrMsg("frmEditOtherDocDeath - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
            Catch ex As Exception
                gErrMsg("frmEditOtherDocDeath - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
            End Try
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - entryExec", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchStaff.Click
        ''職員選択
        Call Go_FormStaffMstSearch(clsCommon.enmForm._None, gCompanyInfo.lngCompanyCD)
    End Sub

    ''' <summary>
    ''' Shows the staff search dialog for the current company. Unless it was cancelled, it selects
    ''' the chosen StaffCD in the combo, which fires SelectedIndexChanged and refreshes the staff
    ''' details.
    ''' </summary>
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm, ByVal lngCD As Long)
        Try
            Dim frm As frmAddStaffSearch = New frmAddStaffSearch()

            frm.FormInfo = intFrom
            frm.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            Call frm.ShowDialog()

            If frm.IsCancel = False Then
                lngCD = frm.StaffCDInfo
                ' Setting SelectedValue to a StaffCD that is not in the combo's list leaves the
                ' selection unchanged.
                cmbStaffNM.SelectedValue = frm.drStaffMstInfo("StaffCD")
            End If

            Call frm.Dispose()
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeath - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same rule as the reason handler, but by position: reason index 1 and
    ''' relationship index 1, the first real row of each. Any other combination disables both heir
    ''' fields.
    ''' </summary>
    Private Sub cmbRelation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRelation.SelectedIndexChanged
        Dim editable As Boolean = False

        ' 理由=死亡、関係=相続人のときだけ編集可能
        If cmbReason.SelectedIndex = mConReasonDeath Then
            If cmbRelation.SelectedIndex = mConRelationshipHeir Then
                editable = True
            End If
        Else
            editable = False
        End If

        txtHeir.Enabled = editable
        txtHeirAddress.Enabled = editable
    End Sub
End Class
