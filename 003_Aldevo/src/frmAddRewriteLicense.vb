' Shows a dialog that adds a new titled document row to TB_NewModModDocMain or renames an existing
' one. The caller must set btnEvent, and for a rename also pAttachCD and pDocTitle, before the
' form loads, because Load reads them. Load fills the title box to suit the mode. The save button
' then builds either an UPDATE or a locked INSERT, binds the parameters and runs it. Errors are
' reported through gErrMsg.
Imports Aldevo.Extensions

Public Class frmAddRewriteLicense

   Private ds As New DataSet            'テーブル保持データ
   Private dsOfficeInfo As New DataSet  '事業所情報
   Private mclsDB As New clsDatabase
   ''' <summary>
   ''' Only _Edit selects the rename path; any other value gets the new-title defaults and the
   ''' INSERT.
   ''' </summary>
   Private mintEventValue As clsCommon.enmBtnEvent
   Private mlngAttachCD As Long
   Private mlngDocTitle As String

#Region "プロパティ"
   ''' <summary>
   ''' Write-only inputs from the caller; each must be set before Show so Load and the save handler
   ''' see it.
   ''' </summary>
   Public WriteOnly Property btnEvent As clsCommon.enmBtnEvent
      Set(value As clsCommon.enmBtnEvent)
         mintEventValue = value
      End Set
   End Property


   Public WriteOnly Property pAttachCD As Long
      Set(value As Long)
         mlngAttachCD = value
      End Set
   End Property

   Public WriteOnly Property pDocTitle As String
      Set(value As String)
         mlngDocTitle = value
      End Set
   End Property

#End Region


   ''' <summary>
   ''' フォームロード
   ''' </summary>
   Private Sub frmAddRewriteLicense_Load(sender As Object, e As EventArgs) Handles Me.Load
      Try
         ' In edit mode the current title is prefilled and Enter triggers save.
         If mintEventValue = clsCommon.enmBtnEvent._Edit Then
            txtNewTitle.Text = mlngDocTitle
            Label1.Text = "変更する手続名を入力してください"
            Text = "手続名の変更"
            AcceptButton = cmdSaveClose
         Else
            txtNewTitle.Text = "新規手続名"
         End If
         ' Lets the form receive key events before its controls do.
         KeyPreview = True
      Catch ex As Exception
         gErrMsg("frmAddRewriteLicense - frmAddRewriteLicense_Load", ex.StackTrace, enmErrMsg.errStop, "")
         ' After logging, rethrows as the nested exception type so the load failure reaches the
         ' caller.
         Throw New AddRewriteLicenseNException
      End Try
   End Sub


   ''' <summary>
   ''' 登録して閉じる
   ''' </summary>
   Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
      Try
         Dim db = New clsDatabase
         Dim strSQL As String
         ' Narrowing from Long raises OverflowException above Integer.MaxValue, which the generic
         ' handler logs; the INSERT never reads @ID.
         Dim ID As Integer = mlngAttachCD

         If mintEventValue = clsCommon.enmBtnEvent._Edit Then
            strSQL = "UPDATE TB_NewModModDocMain SET UpdateDate=@UpdateDate,Title=@Title,CompanyCD=@CompanyCD,Entry=@Entry WHERE ID=@ID"
         Else
            strSQL = "insert into TB_NewModModDocMain(UpdateDate,ID,Title,AddDate,CompanyCD,Entry) 
                                            select @UpdateDate,ISNULL(MAX(ID),0)+1,@Title,@AddDate,@CompanyCD,@Entry from TB_NewModModDocMain WITH (UPDLOCK, HOLDLOCK)"
            ' A new row takes the next free ID in the insert itself, which holds a lock on the
            ' table; an edit keeps the ID passed in through pAttachCD.
         End If

         Dim paramList As New List(Of SqlClient.SqlParameter)
         If mintEventValue = clsCommon.enmBtnEvent._Add Then
            paramList.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
         End If
         paramList.AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
         paramList.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = ID
         ' Only an exactly empty box falls back to 新規書類; a single space is saved as " ".
         paramList.AddSqlParameter(New SqlClient.SqlParameter("@Title", SqlDbType.NVarChar)).Value = IIf(txtNewTitle.Text = String.Empty,
                                                                             "新規書類",
                                                                             txtNewTitle.Text
                                                                            )
         ' Every row written here gets Entry = 4.
         paramList.AddSqlParameter(New SqlClient.SqlParameter("@Entry", SqlDbType.NVarChar)).Value = 4
         paramList.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
         ' The statement returns no rows, so the scalar result is ignored.
         db.ExecuteScalar(strSQL, paramList)

         ' Reached only on success; after an error the dialog stays open with its text intact.
         Me.Close()

      Catch ex As DBConcurrencyException
         gErrMsg("frmAddRewriteLicense - cmdSaveClose_Click", gstrDBConcurrencyException & vbNewLine & ex.StackTrace, enmErrMsg.errStop, "")
      Catch ex As Exception
         gErrMsg("frmAddRewriteLicense - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
      End Try
   End Sub

   ''' <summary>
   ''' 閉じる
   ''' </summary>
   Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
      Me.Close()
   End Sub


   ''' <summary>
   ''' Raised only by Load, after the failure has been logged.
   ''' </summary>
   Private Class AddRewriteLicenseNException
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

End Class
