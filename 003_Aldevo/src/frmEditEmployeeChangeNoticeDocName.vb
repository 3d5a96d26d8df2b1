' Lets the user name a document row in TB_NewModModDocMain that is tied to one office of the
' current company, either by inserting a new row or, in edit mode, by renaming an existing one.
' The caller sets the write-only properties before showing the form. Load binds the office combo
' from TB_OfficeMst with a blank placeholder row and, for edits, fills in the passed title and
' office and locks the combo. After load, picking an office proposes a title built from the office
' name; Save runs the UPDATE or INSERT and closes the form only if it succeeds. mblnLoad is shared
' by Load and the combo handler so that selection changes raised while binding do not touch the
' title.
Imports Aldevo.Extensions

Public Class frmEditEmployeeChangeNoticeDocName

    ''' <summary>
    ''' Thrown after an error has already been reported through gErrMsg, so any handler that catches
    ''' this type rethrows it without reporting it again.
    ''' </summary>
    Private Class EditEmployeeChangeNoticeDocNameException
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

    Private ds As New DataSet
    Private dsOfficeInfo As New DataSet
    Private mclsDB As New clsDatabase
    ''' <summary>
    ''' Stays True until Load finishes; while it is True, the combo handler leaves the title
    ''' untouched.
    ''' </summary>
    Private mblnLoad As Boolean = True

    Private mintEventValue As clsCommon.enmBtnEvent
    Private mlngAttachCD As Long
    Private mlngDocTitle As String
    Private mlngDocCD As Integer

    ''' <summary>
    ''' _Edit makes Load use the edit layout and makes Save run the UPDATE; any other value makes
    ''' Save run the INSERT.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)
            Me.mintEventValue = value
        End Set
    End Property

    ''' <summary>
    ''' ID of the row that the UPDATE targets in edit mode.
    ''' </summary>
    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal value As Long)
            Me.mlngAttachCD = value
        End Set
    End Property
    Public WriteOnly Property pDocTitle() As String
        Set(ByVal value As String)
            Me.mlngDocTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Office code preselected in edit mode; it is matched against OfficeCD, which is the combo's
    ''' value member.
    ''' </summary>
    Public WriteOnly Property pDocCD() As Integer
        Set(ByVal value As Integer)
            Me.mlngDocCD = value
        End Set
    End Property

    Private Sub frmEditEmployeeChangeNoticeDocName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            '事務所マスタより対象項目を取得しコンボボックスにセット
            Call Set_ComboBox_Office(True)

            'データ更新の場合、データをセットする
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                txtNewTitle.Text = mlngDocTitle
                ' This raises SelectedIndexChanged, but mblnLoad is still True, so the title set
                ' just above is kept.
                cmbOfficeNM.SelectedValue = mlngDocCD

                Label1.Text = "変更する書類名を入力してください"
                Me.Text = "書類名の変更"
                Me.KeyPreview = True

                ' The office can't be changed while editing, so the UPDATE writes back the same
                ' office code.
                cmbOfficeNM.Enabled = False
                Me.AcceptButton = cmdSaveClose
            End If

            mblnLoad = False

        Catch eExcept As EditEmployeeChangeNoticeDocNameException
            Throw
        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeDocName - frmEditEmployeeChangeNoticeDocName_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditEmployeeChangeNoticeDocNameException()
        End Try
    End Sub

    Private Sub cmdSaveClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveClose.Click
        Try

            ' 0 is the placeholder row that Set_ComboBox_Office inserts at the top, so this check
            ' rejects an empty choice.
            If cmbOfficeNM.SelectedValue = 0 Then
                MsgBox("変更する事務所が選択されていません", MsgBoxStyle.Question, "確認")
                Exit Sub
            End If

            Dim clsDB As New clsDatabase
            Dim strSQL As String
            ' The Long is narrowed to Integer here; a value outside the Integer range raises an
            ' overflow, which the generic handler below reports.
            Dim lngAttachCD As Integer = mlngAttachCD

            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                strSQL = "UPDATE TB_NewModModDocMain SET Title=@Title,UpdateDate=@UpdateDate,CompanyCD=@CompanyCD,Entry=@Entry,DescribedBelow=@DescribedBelow WHERE ID=@ID"
            Else
                ' The new ID is one more than the current maximum, or 1 when the table is empty;
                ' for example, a maximum of 41 gives 42.
                strSQL = "insert into TB_NewModModDocMain(ID,Title,UpdateDate,AddDate,CompanyCD,Entry,DescribedBelow) 
                                            select ISNULL(MAX(ID),0)+1,@Title,@UpdateDate,@AddDate,@CompanyCD,@Entry,@DescribedBelow from TB_NewModModDocMain WITH (UPDLOCK, HOLDLOCK)"
                ' The insert itself takes the new ID while holding a lock on the table.
            End If

            Dim parameters As New List(Of SqlClient.SqlParameter)
            parameters.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = lngAttachCD
            ' An empty title box is saved as "新規書類" instead of an empty string.
            parameters.AddSqlParameter(New SqlClient.SqlParameter("@Title", SqlDbType.NVarChar)).Value = IIf(txtNewTitle.Text = String.Empty, "新規書類", txtNewTitle.Text)
            ' Only the insert statement uses @AddDate, so an edited row keeps its original
            ' AddDate.
            If mintEventValue = clsCommon.enmBtnEvent._Add Then
                parameters.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
            End If

            parameters.AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
            parameters.AddSqlParameter(New SqlClient.SqlParameter("@Entry", SqlDbType.NVarChar)).Value = 2
            ' The selected OfficeCD is stored in DescribedBelow.
            parameters.AddSqlParameter(New SqlClient.SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = cmbOfficeNM.SelectedValue
            parameters.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD

            clsDB.ExecuteScalar(strSQL, parameters)

            ' Reached only when the statement runs without error; on any exception the message is
            ' shown and the form stays open for another try.
            Me.Close()

        Catch ex As DBConcurrencyException
            gErrMsg("frmEditEmployeeChangeNoticeDocName - cmdSaveClose_Click", gstrDBConcurrencyException & vbNewLine & ex.StackTrace, enmErrMsg.errStop, "")
        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeDocName - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        Dim objCon As New OleDb.OleDbConnection
        Dim myOleDbDataAdapter As New OleDb.OleDbDataAdapter

        Try
            ' Clear empties the rows but keeps the table, so Fill reloads the same table and
            ' ds.Tables(0) stays valid.
            ds.Clear()

            'DBに接続する
            objCon.ConnectionString = gstrCon

            '事務所マスタより対象項目を取得する
            myOleDbDataAdapter.SelectCommand = New OleDb.OleDbCommand("Select ID, BelongCompanyCD, OfficeCD, OfficeNM " &
                                       "FROM TB_OfficeMst " &
                                       "WHERE TB_OfficeMst.BelongCompanyCD = ? " &
                                       "ORDER BY TB_OfficeMst.BelongCompanyCD", objCon)
            'パラメータの設定
            Dim objPrm1 As New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            '引数として指定された値が設定される
            myOleDbDataAdapter.SelectCommand.Parameters.Add(objPrm1)

            ' Fill opens and closes objCon itself; OleDb binds the single parameter to the ? by
            ' position, not by name.
            myOleDbDataAdapter.Fill(ds)

            With ds.Tables(0)
                ' The placeholder row has value 0 and a blank name and is inserted at index 0, so
                ' the combo starts empty; Save rejects this row and the combo handler clears the
                ' title for it.
                Dim row As DataRow = .NewRow()
                row("ID") = 0
                row("BelongCompanyCD") = 0
                row("OfficeCD") = 0
                row("OfficeNM") = ""
                .Rows.InsertAt(row, 0)
                ' Binding can raise selection changes before ValueMember is set; the mblnLoad
                ' guard ignores them.
                cmbOfficeNM.DataSource = ds.Tables(0)
                cmbOfficeNM.ValueMember = "OfficeCD"
                cmbOfficeNM.DisplayMember = "OfficeNM"
            End With
        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeDocName - Set_ComboBox_Office", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditEmployeeChangeNoticeDocNameException()
        Finally
            '変数の解放
            'Connection の解放
            objCon.Dispose()
            myOleDbDataAdapter.Dispose()
        End Try
    End Sub

    Private Sub cmbOfficeNM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOfficeNM.SelectedIndexChanged
        cmbOfficeNM_SetDate()
    End Sub

    Private Sub cmbOfficeNM_SetDate()
        Try
            If Not mblnLoad Then
                ' For example, picking an office named 本社 gives "本社の変更", while picking the
                ' placeholder clears the box.
                If cmbOfficeNM.SelectedValue = 0 Then
                    txtNewTitle.Text = ""
                Else
                    txtNewTitle.Text = cmbOfficeNM.Text & "の変更"
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeDocName - cmbOfficeNM_selectIndexChanged", ex.StackTrace, enmErrMsg.errStop, "")

            ' Unlike Save, errors here are reported and then propagated to whatever raised the
            ' event.
            Throw New EditEmployeeChangeNoticeDocNameException()
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

End Class
