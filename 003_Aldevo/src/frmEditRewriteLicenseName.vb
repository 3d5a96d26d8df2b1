Imports VB = Microsoft.VisualBasic
Imports Aldevo.Extensions

''' <summary>
''' 免許証書換え交付申請：代表者氏名の変更（ModType 42）。BefMod/AftMod に変更前後の氏名、
''' Yobi3/Yobi4 に変更前後のフリガナ、EntryDate に変更日を持つ。
''' </summary>
Public Class frmEditRewriteLicenseName
    Private Sub frmEditRewriteLicenseName_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The change date box is registered, and in both modes it is filled in long date
            ' format.
            mtxtDates = {txtModDate}
            ' Edit needs only the saved change row. New mode reads the current representative from
            ' the customer data as the before values.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Dim dr As DataRow = Get_SubRow(mlngSelectID)
                txtBeforeNM.Text = mclsCP.gvarNullToEmpty(dr("BefMod"))
                txtBeforeKana.Text = mclsCP.gvarNullToEmpty(dr("Yobi3"))
                txtNM.Text = mclsCP.gvarNullToEmpty(dr("AftMod"))
                txtKana.Text = mclsCP.gvarNullToEmpty(dr("Yobi4"))
                If Not IsDBNull(dr("EntryDate")) Then txtModDate.Text = CDate(dr("EntryDate")).ToLongDateString
            Else
                Using clsApp As New clsApplication
                    Dim dv As DataView = clsApp.GetCompanyData(gCompanyInfo.lngCompanyCD)
                    txtBeforeNM.Text = mclsCP.gvarNullToEmpty(dv(0)("DaihyouNM"))
                    txtBeforeKana.Text = mclsCP.gvarNullToEmpty(dv(0)("DaihyouKana"))
                End Using
                ' New mode presets the change date to today, and the new name and kana start
                ' empty.
                txtModDate.Text = DateTime.Now.ToLongDateString
            End If
        Catch ex As Exception
            ' A load error is reported and the dialog closes.
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseName - frmEditRewriteLicenseName_Load", ex.StackTrace)
            Me.Close()
        End Try
    End Sub

    ''' <summary>変更内容の1行（TB_NewModModDocSub）を読む</summary>
    Friend Shared Function Get_SubRow(ByVal lngSubCD As Long) As DataRow
        ' Reads one TB_NewModModDocSub row by ID over OleDb. OleDb binds the ? placeholder by
        ' position, so the parameter name plays no part in matching. With no matching row, Rows(0)
        ' throws, and the callers' load handlers catch it.
        Dim ds As New DataSet
        Using cn As New OleDb.OleDbConnection(gstrCon), da As New OleDb.OleDbDataAdapter("SELECT * FROM TB_NewModModDocSub WHERE ID = ?", cn)
            da.SelectCommand.Parameters.Add(New OleDb.OleDbParameter("@ID", lngSubCD))
            da.Fill(ds)
        End Using
        Return ds.Tables(0).Rows(0)
    End Function

    ''' <summary>
    ''' 変更内容の1行を追加（lngSubCD=0）又は更新し、書類の更新日を付け替える。
    ''' yobi は Yobi1 から順の値。
    ''' </summary>
    Friend Shared Sub Save_SubRow(ByVal lngSubCD As Long, ByVal lngAttachCD As Long, ByVal intModType As Integer, ByVal strSubmit As String,
                                  ByVal strBefMod As String, ByVal strAftMod As String, ByVal strEntryDate As String, ParamArray yobi() As Object)
        ' Writes the change row, then stamps UpdateDate on the parent TB_NewModModDocMain row
        ' whose ID is lngAttachCD. The statements run one after the other, so the parent is
        ' stamped only if the first does not throw.
        Dim cls As New clsDatabase
        Dim strCols As String = "UpdateDate,ModType,Submit,BefMod,AftMod,ModDate,EntryDate,CompanyCD,AttachCD"
        ' Each extra value adds a Yobi column in order: with four values the list ends
        ' ,Yobi1,Yobi2,Yobi3,Yobi4, and with none, no Yobi column is touched.
        For i As Integer = 1 To yobi.Length
            strCols &= ",Yobi" & i
        Next
        Dim strSQL As String
        If lngSubCD = 0 Then
            ' The insert also sets AddDate. Replace puts @ after every comma and the literal
            ' supplies the first one, so the values read (@AddDate,@UpdateDate,@ModType,...).
            strSQL = "insert into TB_NewModModDocSub(AddDate," & strCols & ") values(@AddDate,@" & strCols.Replace(",", ",@") & ")"
        Else
            ' The update turns each column into c=@c, for example
            ' UpdateDate=@UpdateDate,ModType=@ModType, and leaves AddDate as it was.
            strSQL = "update TB_NewModModDocSub set " & String.Join(",", Array.ConvertAll(strCols.Split(","c), Function(c) c & "=@" & c)) & " where ID=@ID"
        End If
        Dim prms As New List(Of SqlClient.SqlParameter)
        ' @ID and @AddDate are always added, although each statement uses only one of them.
        prms.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = lngSubCD
        prms.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
        prms.AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
        prms.AddSqlParameter(New SqlClient.SqlParameter("@ModType", SqlDbType.NVarChar)).Value = intModType
        prms.AddSqlParameter(New SqlClient.SqlParameter("@Submit", SqlDbType.NVarChar)).Value = strSubmit
        prms.AddSqlParameter(New SqlClient.SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = strBefMod
        prms.AddSqlParameter(New SqlClient.SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = strAftMod
        ' ModDate is always the save time. EntryDate is the user's date when IsDate accepts it,
        ' and the save time otherwise.
        prms.AddSqlParameter(New SqlClient.SqlParameter("@ModDate", SqlDbType.DateTime)).Value = DateTime.Now
        prms.AddSqlParameter(New SqlClient.SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(strEntryDate), strEntryDate, DateTime.Now)
        prms.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
        prms.AddSqlParameter(New SqlClient.SqlParameter("@AttachCD", SqlDbType.Int)).Value = lngAttachCD
        For i As Integer = 1 To yobi.Length
            ' yobi is Object, so DBNull.Value passes through and stores NULL, as the name form
            ' does for Yobi1 and Yobi2.
            prms.AddSqlParameter(New SqlClient.SqlParameter("@Yobi" & i, SqlDbType.NVarChar)).Value = yobi(i - 1)
        Next
        cls.ExecuteScalar(strSQL, prms)

        ' The list is cleared and refilled so the second statement gets only its two parameters.
        prms.Clear()
        prms.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = lngAttachCD
        prms.AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
        cls.ExecuteScalar("update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID", prms)
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        CloseWithConfirm()
    End Sub

    ''' <summary>
    ''' Yes saves the change and also writes the new name into the company master, No saves only the
    ''' change, Cancel keeps the dialog open (as the trade-name change does).
    ''' </summary>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            ' Cancel leaves the dialog open with nothing written.
            Dim intMsgResult As Integer = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", VB.MsgBoxStyle.YesNoCancel + VB.MsgBoxStyle.Question, "確認")
            If intMsgResult = vbCancel Then Exit Sub
            ' Yobi1 and Yobi2 are NULL here, and Yobi3 and Yobi4 take the before and after kana.
            Save_SubRow(mlngSelectID, mlngAttachCD, 42, "代表者氏名の変更", txtBeforeNM.Text, txtNM.Text, txtModDate.Text, DBNull.Value, DBNull.Value, txtBeforeKana.Text, txtKana.Text)
            ' Yes also copies the new name and kana into TB_CompanyInfo for this customer. The
            ' change row is already saved, so an error here leaves it saved and the dialog open.
            If intMsgResult = vbYes Then
                Dim prms As New List(Of SqlClient.SqlParameter)
                prms.AddSqlParameter(New SqlClient.SqlParameter("@DaihyouNM", SqlDbType.NVarChar)).Value = txtNM.Text
                prms.AddSqlParameter(New SqlClient.SqlParameter("@DaihyouKana", SqlDbType.NVarChar)).Value = txtKana.Text
                prms.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                Call New clsDatabase().ExecuteScalar("update TB_CompanyInfo set DaihyouNM=@DaihyouNM,DaihyouKana=@DaihyouKana where CompanyCD=@CompanyCD", prms)
            End If
            Me.Close()
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseName - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
End Class
