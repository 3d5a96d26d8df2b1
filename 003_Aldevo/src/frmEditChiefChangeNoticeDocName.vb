' A dialog for adding a procedure-name row to TB_NewModModDocMain or renaming one, with the row
' tied to a staff member whose ResidentBuildingTradingChiefFlag is true. The caller sets btnEvent,
' pAttachCD, pDocTitle and pDocCD before the form loads. Load fills the staff combo from
' TB_StaffMst through OleDb, and in edit mode it preloads the title and locks the staff choice.
' Picking a staff member proposes a title from that staff member's name, but not while mblnLoad is
' still set. Saving goes through clsDatabase with SqlParameters: it updates the row keyed by
' pAttachCD or inserts a new row, then closes the form.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Aldevo.Extensions

Public Class frmEditChiefChangeNoticeDocName

#Region "変数"
    Dim ds As New DataSet
    Dim mclsDB As New clsDatabase
    Dim dsOfficeInfo As New DataSet
    ''' <summary>
    ''' Starts True so that SelectedIndexChanged events raised while the combo is bound and preset
    ''' during Load do not overwrite txtNewTitle.
    ''' </summary>
    Dim mblnLoad As Boolean = True
    Dim mintEventValue As clsCommon.enmBtnEvent
    Dim mlngAttachCD As Long
    ''' <summary>
    ''' mlngDocTitle holds the current title shown in edit mode; mlngDocCD is the staff code
    ''' preselected in the combo.
    ''' </summary>
    Dim mlngDocTitle As String, mlngDocCD As Integer
#End Region

    ''' <summary>
    ''' These write-only properties are read only by Load and the save handler, so they must be set
    ''' before the form is shown.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal Value As Long)
            mlngAttachCD = Value
        End Set
    End Property
    Public WriteOnly Property pDocTitle() As String
        Set(ByVal Value As String)
            mlngDocTitle = Value
        End Set
    End Property
    Public WriteOnly Property pDocCD() As Integer
        Set(ByVal Value As Integer)
            mlngDocCD = Value
        End Set
    End Property

    Private Sub frmEditChiefChangeNoticeDocName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The combo must be bound here, before SelectedValue is assigned below, so the preset
            ' staff code has a row to match.
            Call Set_ComboBox_Office(True)
            Me.KeyPreview = True    'おまじない
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Label1.Text = "変更する手続名を入力してください"

                Me.Text = "手続名の変更"
                txtNewTitle.Text = mlngDocTitle
                cmbStaffNM.SelectedValue = mlngDocCD
                ' While editing, the staff member is fixed and only the title can change; the
                ' Enter key triggers Save through AcceptButton.
                cmbStaffNM.Enabled = False
                AcceptButton = cmdSaveClose
            Else
                Label1.Text = "追加する手続名を入力してください"
                Me.Text = "手続き名の追加"
            End If

            ' From here on, a combo change regenerates the title.
            mblnLoad = False
        Catch ex As Exception
            gErrMsg("frmEditChiefChangeNoticeDocName - frmEditChiefChangeNoticeDocName_Load", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            ' The error is reported first and then rethrown as the private exception type, so
            ' loading does not continue.
            Throw New EditChiefChangeNoticeDocNameException()
        End Try
    End Sub

    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try
            ' A value of 0 is the blank placeholder row added by Set_ComboBox_Office, so it means
            ' no staff member was chosen.
            If cmbStaffNM.SelectedValue = 0 Then
                MsgBox("書類の申請者が選択されていません", MsgBoxStyle.Question, "確認")
                Exit Sub
            End If
            Dim dbconnect As New clsDatabase
            Dim str As String
            Dim ID As Integer = mlngAttachCD

            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                str = "UPDATE TB_NewModModDocMain SET Title=@Title,UpdateDate=@UpdateDate,CompanyCD=@CompanyCD,Entry=@Entry,DescribedBelow=@DescribedBelow WHERE ID=@ID"
            Else
                str = "insert into TB_NewModModDocMain(ID,Title,AddDate,CompanyCD,Entry,DescribedBelow,UpdateDate) 
                                            select ISNULL(MAX(ID),0)+1,@Title,@AddDate,@CompanyCD,@Entry,@DescribedBelow,@UpdateDate from TB_NewModModDocMain WITH (UPDLOCK, HOLDLOCK)"
                ' The insert itself takes the new ID while holding a lock on the table. Example: a
                ' highest ID of 41 gives 42.
            End If
            Dim sqlPara As New List(Of SqlParameter)
            sqlPara.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = ID
            ' An empty title is replaced by a fixed default title.
            sqlPara.AddSqlParameter(New SqlParameter("@Title", SqlDbType.NVarChar)).Value =
                                        IIf(txtNewTitle.Text = String.Empty, "新規書類", txtNewTitle.Text)

            ' @AddDate is supplied only for the INSERT, so an UPDATE leaves the row's original add
            ' date unchanged.
            If mintEventValue = clsCommon.enmBtnEvent._Add Then
                sqlPara.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
            End If
            sqlPara.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
            sqlPara.AddSqlParameter(New SqlParameter("@Entry", SqlDbType.NVarChar)).Value = 3
            sqlPara.AddSqlParameter(New SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = cmbStaffNM.SelectedValue
            sqlPara.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
            ' The statement is run through ExecuteScalar and its result is ignored; the form
            ' closes only if this call succeeds.
            dbconnect.ExecuteScalar(str, sqlPara)
            Me.Close()
        Catch ex As DBConcurrencyException
            gErrMsg("frmEditChiefChangeNoticeDocName - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        Catch ex As Exception
            gErrMsg("frmEditChiefChangeNoticeDocName - cmdSaveClose_Click", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        Dim objCon As New OleDbConnection
        Dim objDAdapter As New OleDbDataAdapter

        Try
            ' Clearing first stops repeated calls from appending duplicate rows.
            ds.Clear()
            objCon.ConnectionString = gstrCon
            ' OleDb binds ? placeholders by position, so the parameter name below is ignored and
            ' only the order of parameters counts.
            objDAdapter.SelectCommand = New OleDbCommand("Select StaffCD,NM FROM TB_StaffMst " &
                                            "WHERE BelongCompanyCD=? AND ResidentBuildingTradingChiefFlag='true' ORDER BY StaffCD", objCon)
            Dim paraCompany = New OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            objDAdapter.SelectCommand.Parameters.Add(paraCompany)
            objDAdapter.Fill(ds)

            Dim objtable = ds.Tables(0)
            ' Row 0 holds StaffCD 0 and a blank name, so the combo can show no selection; staff
            ' codes 5 and 8 become 0, 5, 8.
            Dim row = objtable.NewRow()
            row("StaffCD") = 0
            row("NM") = ""
            objtable.Rows.InsertAt(row, 0)

            cmbStaffNM.DataSource = objtable
            cmbStaffNM.ValueMember = "StaffCD"
            cmbStaffNM.DisplayMember = "NM"
        Catch ex As Exception
            gErrMsg("frmEditChiefChangeNoticeDocName - Set_ComboBox_Office", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            Throw New EditChiefChangeNoticeDocNameException()
        Finally
            ' Runs on both success and failure; Fill opens and closes the connection itself.
            objCon.Dispose()
            objDAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to cmbStaffNM.
    ''' </summary>
    Private Sub cmbOfficeNM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStaffNM.SelectedIndexChanged
        Call cmbDocNM_SetDate()
    End Sub

    Private Sub cmbDocNM_SetDate()
        Try

            ' Example: picking a staff member named A sets the title to "Aの変更", and picking the
            ' blank row clears the title.
            If mblnLoad = False Then
                If cmbStaffNM.Text = String.Empty Then
                    txtNewTitle.Text = ""
                Else
                    txtNewTitle.Text = cmbStaffNM.Text & "の変更"
                End If
            End If


        Catch ex As Exception
            gErrMsg("frmEditChiefChangeNoticeDocName - cmbOfficeNM_selectIndexChanged", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            Throw New EditChiefChangeNoticeDocNameException()
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#Region "独自例外クラス"
    ''' <summary>
    ''' Thrown after an error has been reported, so the failure propagates out of Load,
    ''' Set_ComboBox_Office and cmbDocNM_SetDate.
    ''' </summary>
    Private Class EditChiefChangeNoticeDocNameException
        Inherits System.ApplicationException

        Public Sub New()

        End Sub

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
#End Region
End Class
