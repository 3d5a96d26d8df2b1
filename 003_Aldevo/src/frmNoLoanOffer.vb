' Form for entering or editing one TB_NoLoanOffer record: a title, a registration date, a
' relationship picked from six radio buttons and free text for the sixth. The caller sets btnEvent
' and, for editing, SelectID before the form loads. Load reads the record by ID through OleDb,
' fills office lists and binds the controls, and saving writes through clsDatabase with SqlClient
' parameters. A failing step reports its error through gErrMsg and rethrows it as the private
' BussinessGuaranteeBackException. The event handlers catch that exception and either close the
' form (on load) or keep it open (on save), without a second message.
Imports Aldevo.Extensions

Public Class frmNoLoanOffer

    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase

    Private mds As New DataSet
    ''' <summary>
    ''' Holds the record read by Set_AllData; Set_Bindings reads its first row, so it must be filled
    ''' before the bindings are set.
    ''' </summary>
    Private dsBGB As New DataSet
    ''' <summary>
    ''' ds1, ds2 and ds3 each receive their own copy of the office list in Set_ComboBox_Office.
    ''' </summary>
    Private ds1 As New DataSet
    Private ds2 As New DataSet
    Private ds3 As New DataSet
    Private dsReason As New DataSet
    Private dsRelationship As New DataSet
    Private dsOfficeInfo As New DataSet
    Private mdrvOfficeMst As DataRowView
    ''' <summary>
    ''' Stays True until Load has run all its steps, and is cleared only when none of them threw.
    ''' </summary>
    Private mblnLoad As Boolean = True
    Private mobjCentralOfficeCD
    Private mlngAttachCD As Long
    ''' <summary>
    ''' _Edit reads the existing row and saves with UPDATE; any other value saves with INSERT.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent
    Private mlngMainAttachCD As Long
    Private mlngSubCD As Long
    Private mlngOfficeCD As Long
    ''' <summary>
    ''' -1 until the caller sets SelectID; in edit mode it picks the row to read and to update.
    ''' </summary>
    Private mlngSelectID As Long = -1

    #Region "プロパティー"
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal value As Long)
            mlngMainAttachCD = value
        End Set
    End Property
    Public WriteOnly Property pSubCD As Long
        Set(ByVal value As Long)
            mlngSubCD = value
        End Set
    End Property
    Public WriteOnly Property pOfficeCD As Long
        Set(ByVal value As Long)
            mlngOfficeCD = value
        End Set
    End Property
    Public WriteOnly Property SelectID As Long
        Set(value As Long)
            mlngSelectID = value
        End Set
    End Property
    #End Region

    ''' <summary>
    ''' Signals a failure that has already been shown to the user, so handlers further up only close
    ''' the form or keep it open, without showing another message.
    ''' </summary>
    Private Class BussinessGuaranteeBackException
        Inherits System.ApplicationException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    #Region "Form処理"
    ''' <summary>
    ''' Set_SubData must run before Set_Bindings, because in edit mode the bindings read dsBGB's
    ''' first row. The other-text box and its label start hidden and are shown only when
    ''' relationship 6 is chosen.
    ''' </summary>
    Private Sub frmNoLoanOfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Set_SubData()
            Set_ComboBox_Office(True)
            txtRelationOther.Visible = False
            lblOther.Visible = False
            Set_Bindings()
            ' KeyPreview lets the form's KeyDown handler see Space and Enter before the focused
            ' control does.
            Me.KeyPreview = True
            mblnLoad = False
        Catch ex As BussinessGuaranteeBackException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmNoLoanOfer - frmNoLoanOfer_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' In edit mode loads the stored record; in add mode fills the date box with today's long date
    ''' string.
    ''' </summary>
    Private Sub Set_SubData()
        Try
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Set_AllData()
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                '今日に設定する
                txtAddDate.Text = Date.Today.ToLongDateString

            End If

        Catch ex As BussinessGuaranteeBackException
            ' Rethrown unchanged so the message from the inner step is not shown twice.
            Throw
        Catch ex As Exception
            gErrMsg("frmNoLoanOfer - Set_SubData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New BussinessGuaranteeBackException
        End Try
    End Sub

    ''' <summary>
    ''' The same parameterised query fills ds1, ds2 and ds3, giving three separate tables of the
    ''' company's offices. Each table then gets a blank row (ID 0, OfficeCD 0, empty name) at
    ''' position 0, so a list bound to it can show no selection.
    ''' </summary>
    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter

        Try
            ' Clearing first keeps a repeated call from appending a second copy of the offices.
            ds1.Clear()
            ds2.Clear()
            ds3.Clear()

            With cn
                .ConnectionString = gstrCon
            End With

            'データアダプタの設定
            With da
                .SelectCommand = New OleDb.OleDbCommand _
                                   ("Select ID, OfficeCD, OfficeNM FROM TB_OfficeMst " & _
                                    "WHERE TB_OfficeMst.BelongCompanyCD = ? " & _
                                    "ORDER BY TB_OfficeMst.BelongCompanyCD", cn)

                ' OleDb binds parameters by position, so this value fills the single '?' and its
                ' name plays no part in matching.
                Dim param1 As OleDb.OleDbParameter = _
                    New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
                .SelectCommand.Parameters.Add(param1)

                .Fill(ds1)
                .Fill(ds2)
                .Fill(ds3)
            End With

            Dim dtOffice1 As DataTable = ds1.Tables(0)
            Dim dtOffice2 As DataTable = ds2.Tables(0)
            Dim dtOffice3 As DataTable = ds3.Tables(0)

            Dim drOffice1 As DataRow = dtOffice1.NewRow()
            drOffice1("ID") = 0
            drOffice1("OfficeCD") = 0
            drOffice1("OfficeNM") = ""
            ' InsertAt 0 puts the blank row above all the fetched offices.
            dtOffice1.Rows.InsertAt(drOffice1, 0)

            Dim drOffice2 As DataRow = dtOffice2.NewRow()
            drOffice2("ID") = 0
            drOffice2("OfficeCD") = 0
            drOffice2("OfficeNM") = ""
            dtOffice2.Rows.InsertAt(drOffice2, 0)

            Dim drOffice3 As DataRow = dtOffice3.NewRow()
            drOffice3("ID") = 0
            drOffice3("OfficeCD") = 0
            drOffice3("OfficeNM") = ""
            dtOffice3.Rows.InsertAt(drOffice3, 0)

        Catch ex As Exception
            gErrMsg("frmNoLoanOfer - Set_ComboBox_Office", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New BussinessGuaranteeBackException
        Finally
            ' Runs whether or not the fill succeeded; Fill opens and closes the connection by
            ' itself.
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    #Region "Set_AllData txtorimasu"
    ''' <summary>
    ''' A failed read is reported once and passed on as BussinessGuaranteeBackException, so the
    ''' form closes.
    ''' </summary>
    Private Sub Set_AllData()
        Try
            Dim cn As New OleDb.OleDbConnection
            Dim da As New OleDb.OleDbDataAdapter
            Try
                ' Clearing keeps a reload from adding the same row twice.
                dsBGB.Clear()
                dsRelationship.Clear()
                '各テーブルのデータセットへのデータの読み込み
                With cn
                    .ConnectionString = gstrCon
                End With
                'データアダプタの設定
                With da
                    .SelectCommand = New OleDb.OleDbCommand _
                        ("SELECT * FROM TB_NoLoanOffer WHERE ID=" & mlngSelectID, cn)
                    ' When no row has ID = mlngSelectID (for example the default -1), the table is
                    ' empty and Set_Bindings then fails on Rows(0), which closes the form.
                    .Fill(dsBGB)
                End With
            Catch ex As Exception
                gErrMsg("frmProxy - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New BussinessGuaranteeBackException
            Finally
                cn.Dispose()
                da.Dispose()
            End Try
        Catch ex As BussinessGuaranteeBackException
            Throw
        Catch ex As Exception
            ' Only reached for errors outside the inner block; these are reported without
            ' rethrowing, so loading goes on.
            gErrMsg("frmNoLoanOfer - Set_AllData", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    #End Region

    ''' <summary>
    ''' Acts only in edit mode: binds title and other text to dsBGB's table, shows the stored date
    ''' as a long date string and checks the radio matching Relationship. Add mode leaves the
    ''' controls as Set_SubData set them.
    ''' </summary>
    Private Sub Set_Bindings()
        Try
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                txtTitle.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsBGB.Tables(0)), "Title")
                txtRelationOther.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsBGB.Tables(0)), "RelationOther")
                ' A null AddDate leaves the date box empty.
                If Not IsDBNull(dsBGB.Tables(0).Rows(0).Item("AddDate")) Then
                    Dim dtmAFD As Date
                    dtmAFD = CDate(dsBGB.Tables(0).Rows(0).Item("AddDate"))
                    txtAddDate.Text = dtmAFD.ToLongDateString
                End If
                ' Relationship 0 checks nothing, which keeps the designer's default radio; values
                ' outside 1 to 6 do the same.
                Dim intRet As Object = mclsCP.gvarNullToZero(dsBGB.Tables(0).Rows(0).Item("Relationship"))

                If intRet = 0 Then

                ElseIf intRet = 1 Then
                    'デフォルトが「本人」なので変えてます。
                    radType1.Checked = True
                ElseIf intRet = 2 Then
                    radType2.Checked = True
                ElseIf intRet = 3 Then
                    radType3.Checked = True
                ElseIf intRet = 4 Then
                    radType4.Checked = True
                ElseIf intRet = 5 Then
                    radType5.Checked = True
                ElseIf intRet = 6 Then
                    radType6.Checked = True
                    ' Only value 6 reveals the free-text box; after that the radio handler keeps
                    ' it in step.
                    txtRelationOther.Visible = True
                    lblOther.Visible = True
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmNoLoanOfer - Set_Bindings", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New BussinessGuaranteeBackException
        End Try
    End Sub
    #End Region

    ''' <summary>
    ''' A radio change raises this for both the unchecked and the newly checked button. The handler
    ''' reads the final checked state rather than the sender, so the box ends up visible when
    ''' radType6 is checked and hidden when any of the other five is.
    ''' </summary>
    Private Sub radExecutive_CheckedChanged(sender As Object, e As EventArgs) Handles radType1.CheckedChanged, radType2.CheckedChanged,
                                                                                      radType3.CheckedChanged, radType4.CheckedChanged, radType5.CheckedChanged, radType6.CheckedChanged
        If radType1.Checked = True Or radType2.Checked = True Or radType3.Checked = True Or
            radType4.Checked = True Or radType5.Checked = True Then

            txtRelationOther.Visible = False
            lblOther.Visible = False

        End If

        If radType6.Checked = True Then
            txtRelationOther.Visible = True
            lblOther.Visible = True
        End If
    End Sub

    #Region "キー操作"
    Private Sub frmEditOtherDocDeath_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Space in the date box opens the date builder; SuppressKeyPress stops the space from
            ' being typed into the box.
            If e.KeyCode = Keys.Space And txtAddDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtAddDate, clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If

            ' 13 is the Enter key code; sending Tab makes Enter move focus to the next control.
            If e.KeyCode = 13 Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            gErrMsg("frmNoLoanOfer - frmNoLoanOfer_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    #End Region

    #Region "Click"

    #Region "Clickイベント"
    ''' <summary>
    ''' A failed save arrives here as BussinessGuaranteeBackException with its message already
    ''' shown. It is swallowed so the form stays open for correction; Close runs only when
    ''' updateExec returns normally.
    ''' </summary>
    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try
            updateExec()
            Me.Close()
        Catch ex As BussinessGuaranteeBackException
        Catch ex As Exception
            gErrMsg("frmNoLoanOfer - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim intRet As Boolean
        ' A True answer closes and disposes the form; otherwise it stays open with its edits.
        intRet = gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle)
        If intRet = True Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    
    #End Region

    #Region "データー世ー登録"
    ''' <summary>
    ''' Chooses UPDATE for edit and INSERT otherwise, maps the checked radio to a relationship
    ''' number and runs the statement through clsDatabase.ExecuteScalar. Failures are reported once
    ''' and rethrown as BussinessGuaranteeBackException.
    ''' </summary>
    Private Sub updateExec()
        Try
            Try
                Dim db As New clsDatabase
                Dim sql As String

                If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    sql = "update TB_NoLoanOffer set Title=@Title,AddDate=@AddDate,BelongCompanyCD=@BelongCompanyCD,Relationship=@Relationship,Relationother=@Relationother where ID=@ID"
                Else
                    sql = "insert into TB_NoLoanOffer(Title,AddDate,Relationship,Relationother,BelongCompanyCD) 
                                            values(@Title,@AddDate,@Relationship,@Relationother,@BelongCompanyCD)"
                End If

                ' Stays 0 when no radio is checked; radType1 to radType6 map to 1 to 6, the same
                ' codes Set_Bindings reads back.
                Dim intRelationType As Integer = 0
                If radType1.Checked = True Then
                    intRelationType = 1
                ElseIf radType2.Checked = True Then
                    intRelationType = 2
                ElseIf radType3.Checked = True Then
                    intRelationType = 3
                ElseIf radType4.Checked = True Then
                    intRelationType = 4
                ElseIf radType5.Checked = True Then
                    intRelationType = 5
                ElseIf radType6.Checked = True Then
                    intRelationType = 6
                End If

                Dim prmList As New List(Of SqlClient.SqlParameter)
                ' @ID is referenced only by the UPDATE text; the INSERT does not use it.
                prmList.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mlngSelectID
                prmList.AddSqlParameter(New SqlClient.SqlParameter("@Title", SqlDbType.NVarChar)).Value = txtTitle.Text
                ' Text that IsDate rejects, such as an empty box, is stored as NULL rather than
                ' failing the save.
                prmList.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtAddDate.Text), txtAddDate.Text, DBNull.Value)
                prmList.AddSqlParameter(New SqlClient.SqlParameter("@Relationship", SqlDbType.Int)).Value = intRelationType
                ' Saved as typed even when radType6 is not checked, because hiding the box does
                ' not clear its text.
                prmList.AddSqlParameter(New SqlClient.SqlParameter("@RelationOther", SqlDbType.NVarChar)).Value = txtRelationOther.Text
                ' The company code comes from gCompanyInfo, the same value that filters the office
                ' lists.
                prmList.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD

                db.ExecuteScalar(sql, prmList)
                Me.Close()

            Catch ex As BussinessGuaranteeBackException
            Catch ex As DBConcurrencyException
                ' For concurrency failures, gstrDBConcurrencyException is put before the stack
                ' trace in the reported message.
                gErrMsg("frmNoLoanOfer - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
                Throw New BussinessGuaranteeBackException
            Catch ex As Exception
                gErrMsg("frmNoLoanOfer - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New BussinessGuaranteeBackException
            End Try
        Catch ex As BussinessGuaranteeBackException
            Throw
        Catch ex As Exception
            gErrMsg("frmNoLoanOfer - entryExec", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    #End Region

    #End Region

    #Region "日付"
    ''' <summary>
    ''' Clicking the date box opens the same date builder as pressing Space in it.
    ''' </summary>
    Private Sub DateBuilder_Click(sender As Object, e As EventArgs) Handles txtAddDate.Click
        Try
            mclsCP.Set_DateBuilder(sender, clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
        Catch ex As Exception
            gErrMsg("frm502 - DateBuilder_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    #End Region
End Class
