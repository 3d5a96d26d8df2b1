' Edits one TB_BusinessGuaranteeBack record in a Windows form. The caller sets btnEvent and, for
' edits, SelectID before showing the form. On Load, Set_SubData first reads the row into dsBGB
' over OleDb for edits, or stamps today's date for adds. Set_ComboBox_Office then fills the three
' office lists, and Set_Bindings ties the controls to the loaded row. Saving runs an UPDATE by ID
' or an INSERT through clsDatabase using SqlClient parameters. Inner failures are reported once
' through gErrMsg and rethrown as BussinessGuaranteeBackException, which outer handlers pass on or
' swallow without a second message.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Aldevo.Extensions

Public Class frmBusinessGuaranteeBack
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase

    Dim mds As New DataSet
    Dim dsBGB As New DataSet
    Dim ds1 As New DataSet
    Dim ds2 As New DataSet
    Dim ds3 As New DataSet
    Dim dsReason As New DataSet
    Dim dsRelationship As New DataSet
    Dim dsOfficeInfo As New DataSet

    Dim mdrvOfficeMst As DataRowView
    Dim mblnLoad As Boolean = True
    Dim mobjCentralOfficeCD As Object
    Dim mlngAttachCD As Long
    ''' <summary>
    ''' Chooses the mode: _Edit loads and updates an existing row, _Add stamps today's date and
    ''' inserts, and any other value neither loads nor stamps a date and still saves by INSERT.
    ''' </summary>
    Dim mintEventValue As clsCommon.enmBtnEvent
    Dim mlngMainAttachCD As Long
    Dim mlngSubCD As Long
    Dim mlngOfficeCD As Long
    Dim mlngSelectID As Long = -1

    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal Value As Long)
            mlngMainAttachCD = Value
        End Set
    End Property

    Public WriteOnly Property pSubCD() As Long
        Set(ByVal Value As Long)
            mlngSubCD = Value
        End Set
    End Property

    Public WriteOnly Property pOfficeCD() As Long
        Set(ByVal Value As Long)
            mlngOfficeCD = Value
        End Set
    End Property

    Public WriteOnly Property SelectID() As Long
        Set(ByVal Value As Long)
            mlngSelectID = Value
        End Set
    End Property

    ''' <summary>
    ''' Order matters: the combos must have a DataSource before Set_Bindings binds their
    ''' SelectedValue, and Set_Bindings reads the row that Set_SubData loaded.
    ''' </summary>
    Private Sub frmBusinessGuaranteeBack_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Call Set_SubData()

            Call Set_ComboBox_Office(True)

            txtRelationOther.Visible = False
            lblOther.Visible = False

            Call Set_Bindings()

            ' Lets the form's KeyDown handler see Space and Enter before the focused text box
            ' does.
            Me.KeyPreview = True

            mblnLoad = False

        Catch ex As BussinessGuaranteeBackException
            Call Me.Close()
        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBack - frmBusinessGuaranteeBack_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Call Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The outer catch lets the already reported exception pass through unchanged and turns any
    ''' other error into a reported BussinessGuaranteeBackException.
    ''' </summary>
    Private Sub Set_SubData()
        Try
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Call Set_AllData()
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                '登録時の日付を設定
                txtAddDate.Text = Date.Today.ToLongDateString
            Else

            End If
        Catch ex As BussinessGuaranteeBackException
            Throw
        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBack - Set_SubData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New BussinessGuaranteeBackException()
        End Try
    End Sub

    '事務所名
    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim prm As OleDbParameter

        Dim dt As DataTable

        Try
            ' Clearing first keeps a repeat call from appending a second copy of the office rows.
            ds1.Clear()
            ds2.Clear()
            ds3.Clear()

            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDbCommand("Select ID, OfficeCD, OfficeNM FROM TB_OfficeMst WHERE TB_OfficeMst.BelongCompanyCD = ? ORDER BY TB_OfficeMst.BelongCompanyCD", cn)
            prm = New OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(prm)

            ' The same query fills three separate DataSets so each combo gets its own DataTable
            ' and therefore its own CurrencyManager; one shared table would make the three combos
            ' move their selection together.
            da.Fill(ds1)
            da.Fill(ds2)
            da.Fill(ds3)

            dt = ds1.Tables(0)
            Dim dt2 = ds2.Tables(0)
            Dim dt3 = ds3.Tables(0)
            ' A blank row with OfficeCD 0 is put first in each list so "no office" can be chosen;
            ' saving with that row selected stores 0 in the office column.
            Dim dr As DataRow = dt.NewRow
            dr.Item("ID") = 0
            dr.Item("OfficeCD") = 0
            dr.Item("OfficeNM") = ""
            dt.Rows.InsertAt(dr, 0)
            Dim dr2 As DataRow = dt2.NewRow
            dr2.Item("ID") = 0
            dr2.Item("OfficeCD") = 0
            dr2.Item("OfficeNM") = ""
            dt2.Rows.InsertAt(dr2, 0)
            Dim dr3 As DataRow = dt3.NewRow
            dr3.Item("ID") = 0
            dr3.Item("OfficeCD") = 0
            dr3.Item("OfficeNM") = ""
            dt3.Rows.InsertAt(dr3, 0)

            cmbOffice1.DataSource = dt
            cmbOffice1.ValueMember = "OfficeCD"
            cmbOffice1.DisplayMember = "OfficeNM"
            cmbOffice2.DataSource = dt2
            cmbOffice2.ValueMember = "OfficeCD"
            cmbOffice2.DisplayMember = "OfficeNM"
            cmbOffice3.DataSource = dt3
            cmbOffice3.ValueMember = "OfficeCD"
            cmbOffice3.DisplayMember = "OfficeNM"


        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBack - Set_ComboBox_Office", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New BussinessGuaranteeBackException()
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills dsBGB with the row whose ID is mlngSelectID. If no row matches, the table is empty,
    ''' and Set_Bindings then fails on Rows(0), which closes the form.
    ''' </summary>
    Private Sub Set_AllData()
        Try
            Dim cn As New OleDbConnection
            Dim da As New OleDbDataAdapter

            Try
                dsBGB.Clear()

                cn.ConnectionString = gstrCon
                da.SelectCommand = New OleDbCommand("SELECT * FROM TB_BusinessGuaranteeBack WHERE ID=" & mlngSelectID, cn)
                da.Fill(dsBGB)

            Catch ex As Exception
                ' The inner handler reports and converts the error, and the outer catch below only
                ' passes that converted exception on, so the user sees one message.
                gErrMsg("frmProxy - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New BussinessGuaranteeBackException()
            Finally
                cn.Dispose()
                da.Dispose()
            End Try
        Catch ex As BussinessGuaranteeBackException
            Throw
        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBack - Set_AllData", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Only the edit path fills anything here; in add mode the controls keep their designer
    ''' defaults plus the date set by Set_SubData.
    ''' </summary>
    Private Sub Set_Bindings()
        Dim datBirthday As Date
        Try
            '新規登録の場合、以下の処理は行わない
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                '↓編集時の処理↓
                txtTitle.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsBGB.Tables(0)), "Title")
                txtRelationOther.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsBGB.Tables(0)), "RelationOther")
                txtBelongs.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsBGB.Tables(0)), "Belongs")
                txtName.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsBGB.Tables(0)), "Name")
                txtTEL.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsBGB.Tables(0)), "TEL")

                ' The amount is copied once as text rather than bound; updateExec reads it back
                ' from the box.
                txtBackMoney.Text = mclsCP.gvarNullToEmpty(dsBGB.Tables(0).Rows(0).Item("BackMoney"))

                ' Dates are copied as long date strings only when the column is not DBNull, so a
                ' null date leaves its box empty and is saved back as NULL.
                If IsDBNull(dsBGB.Tables(0).Rows(0).Item("AddDate")) = False Then
                    datBirthday = CDate(dsBGB.Tables(0).Rows(0).Item("AddDate"))
                    txtAddDate.Text = datBirthday.ToLongDateString
                End If

                If IsDBNull(dsBGB.Tables(0).Rows(0).Item("BackDate")) = False Then
                    datBirthday = CDate(dsBGB.Tables(0).Rows(0).Item("BackDate"))
                    txtBackDate.Text = datBirthday.ToLongDateString
                End If

                If IsDBNull(dsBGB.Tables(0).Rows(0).Item("AbolitionDate")) = False Then
                    datBirthday = CDate(dsBGB.Tables(0).Rows(0).Item("AbolitionDate"))
                    txtAbolitionDate.Text = datBirthday.ToLongDateString
                End If

                ' A DBNull office code is pushed to the combo as String.Empty. An edited value is
                ' written back to the table only on validation.
                cmbOffice1.DataBindings.Add(New Binding("SelectedValue", dsBGB.Tables(0), "OfficeCD1", True, DataSourceUpdateMode.OnValidation, String.Empty))
                cmbOffice2.DataBindings.Add(New Binding("SelectedValue", dsBGB.Tables(0), "OfficeCD2", True, DataSourceUpdateMode.OnValidation, String.Empty))
                cmbOffice3.DataBindings.Add(New Binding("SelectedValue", dsBGB.Tables(0), "OfficeCD3", True, DataSourceUpdateMode.OnValidation, String.Empty))

                ' Relationship codes 1 to 5 map to radType1 to radType5, matching the mapping in
                ' updateExec. A code of 0, or any other value, leaves no button checked.
                Select Case mclsCP.gvarNullToZero(dsBGB.Tables(0).Rows(0).Item("Relationship"))
                    Case 0
                    Case 1
                        radType1.Checked = True
                    Case 2
                        radType2.Checked = True
                    Case 3
                        radType3.Checked = True
                    Case 4
                        radType4.Checked = True
                    Case 5
                        radType5.Checked = True
                        ' Code 5 is the "other" choice, so its free text box and label are shown
                        ' as well.
                        txtRelationOther.Visible = True
                        lblOther.Visible = True
                End Select
                '↑編集時の処理↑
            End If

        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBack - Set_Bindings", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New BussinessGuaranteeBackException()
        End Try
    End Sub

    '金額項目入力チェック
    Private Sub NumericText_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtBackMoney.Validating
        Try
            If mclsCP.Chk_TextFormat(sender.Text.ToString, clsCommon.enmFormatType._MoneySign) = True Then
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBack - NumericText_Validating", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New BussinessGuaranteeBackException()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the "other" text box and label visible only while radType5 is the checked choice.
    ''' </summary>
    Private Sub radExecutive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radType1.CheckedChanged, radType2.CheckedChanged,
        radType3.CheckedChanged, radType4.CheckedChanged, radType5.CheckedChanged
        If (radType1.Checked = True) Or (radType2.Checked = True) Or (radType3.Checked = True) Or (radType4.Checked = True) Then
            txtRelationOther.Visible = False
            lblOther.Visible = False
        End If
        If radType5.Checked = True Then
            txtRelationOther.Visible = True
            lblOther.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Space in any of the three date boxes opens the date builder for that box.
    ''' </summary>
    Private Sub frmEditOtherDocDeath_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' e.SuppressKeyPress keeps the space out of the date box when the date builder opens.
            If e.KeyCode = Keys.Space And txtBackDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtBackDate, clsCommon.DateBuilderModeEnum.GeneralMode, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            If e.KeyCode = Keys.Space And txtAddDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtAddDate, clsCommon.DateBuilderModeEnum.GeneralMode, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            If e.KeyCode = Keys.Space And txtAbolitionDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtAbolitionDate, clsCommon.DateBuilderModeEnum.GeneralMode, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            ' Enter is turned into a Tab keystroke so it moves focus to the next control instead
            ' of acting in the current one.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBack - frmBusinessGuaranteeBack_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '- 作成日付
    Private Sub txtAddDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddDate.Click
        ' Clicking a date box opens the same date builder that Space opens.
        mclsCP.Set_DateBuilder(txtAddDate, clsCommon.DateBuilderModeEnum.GeneralMode, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub txtModDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBackDate.Click
        mclsCP.Set_DateBuilder(txtBackDate, clsCommon.DateBuilderModeEnum.GeneralMode, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    '- 廃業日
    Private Sub txtAbolitionDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAbolitionDate.Click
        mclsCP.Set_DateBuilder(txtAbolitionDate, clsCommon.DateBuilderModeEnum.GeneralMode, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    ''' <summary>
    ''' A BussinessGuaranteeBackException is swallowed without a message because it was already
    ''' reported; the form stays open so the user can correct the input.
    ''' </summary>
    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try
            Call updateExec()

            Call Me.Close()
        Catch ex As BussinessGuaranteeBackException
        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBack - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The form closes only when the user confirms the cancel question; otherwise the edit
        ' continues.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) = False Then
            Exit Sub
        Else
            Call Me.Close()
            Call Me.Dispose()
        End If
    End Sub

    Private Sub updateExec()
        Try
            Try
                Dim clsDB As New clsDatabase

                Dim strSQL As String

                '新規登録　or　既存データの編集
                If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    strSQL = "update TB_BusinessGuaranteeBack set Title=@Title,AddDate=@AddDate,BelongCompanyCD=@BelongCompanyCD,Relationship=@Relationship," _
                        & "Relationother=@Relationother,BackMoney=@BackMoney,BackDate=@BackDate,OfficeCD1=@OfficeCD1,OfficeCD2=@OfficeCD2,OfficeCD3=@OfficeCD3,AbolitionDate=@AbolitionDate,Belongs=@Belongs,Name=@Name,Tel=@Tel where ID=@ID"
                Else
                    strSQL = "insert into TB_BusinessGuaranteeBack(Title,AddDate,UpdateDate,Relationship,Relationother,BackMoney,BackDate,OfficeCD1,OfficeCD2,OfficeCD3,AbolitionDate,Belongs,Name,Tel,BelongCompanyCD) 
                                            values(@Title,@AddDate,@UpdateDate,@Relationship,@Relationother,@BackMoney,@BackDate,@OfficeCD1,@OfficeCD2,@OfficeCD3,@AbolitionDate,@Belongs,@Name,@Tel,@BelongCompanyCD)"
                End If
                ' Derived from the checked radio button, 1 to 5, or 0 when none is checked; this
                ' mirrors the Select Case in Set_Bindings.
                Dim Relation As Integer = 0
                If radType1.Checked = True Then
                    Relation = 1
                ElseIf radType2.Checked = True Then
                    Relation = 2
                ElseIf radType3.Checked = True Then
                    Relation = 3
                ElseIf radType4.Checked = True Then
                    Relation = 4
                ElseIf radType5.Checked = True Then
                    Relation = 5
                End If

                Dim mdbParam As New List(Of SqlParameter)
                With mdbParam
                    'パラメータセット
                    .AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = mlngSelectID
                    .AddSqlParameter(New SqlParameter("@Title", SqlDbType.NVarChar)).Value = txtTitle.Text
                    ' Date boxes are sent as their text when IsDate accepts it and as DBNull
                    ' otherwise; for example, an empty box is stored as NULL.
                    .AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtAddDate.Text) = True, txtAddDate.Text, DBNull.Value)   '登録日付
                    .AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtAddDate.Text) = True, txtAddDate.Text, DBNull.Value)   '登録日付
                    .AddSqlParameter(New SqlParameter("@Relationship", SqlDbType.Int)).Value = Relation
                    .AddSqlParameter(New SqlParameter("@RelationOther", SqlDbType.NVarChar)).Value = txtRelationOther.Text
                    ' An empty amount box is passed through gvarEmptyToZero before it goes into
                    ' the Int parameter.
                    .AddSqlParameter(New SqlParameter("@BackMoney", SqlDbType.Int)).Value = mclsCP.gvarEmptyToZero(txtBackMoney.Text)  '返却額
                    .AddSqlParameter(New SqlParameter("@BackDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtBackDate.Text) = True, txtBackDate.Text, DBNull.Value)
                    ' A combo left on the blank first row sends OfficeCD 0.
                    .AddSqlParameter(New SqlParameter("@OfficeCD1", SqlDbType.Int)).Value = cmbOffice1.SelectedValue
                    .AddSqlParameter(New SqlParameter("@OfficeCD2", SqlDbType.Int)).Value = cmbOffice2.SelectedValue
                    .AddSqlParameter(New SqlParameter("@OfficeCD3", SqlDbType.Int)).Value = cmbOffice3.SelectedValue
                    .AddSqlParameter(New SqlParameter("@AbolitionDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtAbolitionDate.Text) = True, txtAbolitionDate.Text, DBNull.Value)
                    .AddSqlParameter(New SqlParameter("@Belongs", SqlDbType.NVarChar)).Value = txtBelongs.Text '所属
                    .AddSqlParameter(New SqlParameter("@Name", SqlDbType.NVarChar)).Value = txtName.Text '氏名
                    .AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                    .AddSqlParameter(New SqlParameter("@TEL", SqlDbType.NVarChar)).Value = txtTEL.Text


                End With
                '更新処理
                clsDB.ExecuteScalar(strSQL, mdbParam)

                ' Closes the form only after the statement has run without error.
                Call Me.Close()
            Catch ex As BussinessGuaranteeBackException
            Catch ex As DBConcurrencyException
                ' A concurrency failure shows the shared concurrency message in front of the stack
                ' trace before it is converted.
                gErrMsg("frmBusinessGuaranteeBack - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
                Throw New BussinessGuaranteeBackException()
            Catch ex As Exception
                gErrMsg("frmBusinessGuaranteeBack - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New BussinessGuaranteeBackException()
            End Try
        Catch ex As BussinessGuaranteeBackException
            Throw
        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBack - entryExec", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Marker exception meaning "already reported". Handlers that catch it rethrow it or swallow it
    ''' instead of calling gErrMsg again.
    ''' </summary>
    Private Class BussinessGuaranteeBackException
        Inherits ApplicationException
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

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub
End Class
