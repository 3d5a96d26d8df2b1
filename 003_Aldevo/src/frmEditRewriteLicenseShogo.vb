' Lets the user record a change of a company's trade name and its kana reading, along with its
' corporate type and whether the type's short name goes before or after the name. On load, the
' company's current values are always read. In edit mode a stored change row is also read, and
' these feed the text boxes, the corporate type combo and the position radio buttons. Saving
' inserts or updates the change row in TB_NewModModDocSub, touches the parent TB_NewModModDocMain
' row and, on a Yes answer, also overwrites the company's own name fields. Callers must set
' btnEvent, pAttachCD and pSubCD before the form loads, because the load code branches on them.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports Aldevo.Extensions

Public Class frmEditRewriteLicenseShogo

    Private mclsCP As New clsCommonProc
    ''' <summary>
    ''' Corporate type list for the combo box, with a blank row inserted first; modes 3 and 4 of
    ''' Set_AddCorporateType look up the selected type here.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Holds the single change row being edited, filled by Set_AllData only in edit mode; the code
    ''' reading it expects row 0 of Tables(0) to exist.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' The company's current name, kana, corporate type and position, read on every load; add mode
    ''' derives the previous values from it.
    ''' </summary>
    Private oldds As New DataSet
    Private dsCtype As DataSet
    Private mdrvCompnyInfo As DataRowView
    Private mdrvNewModModDocSub As DataRowView
    Private WithEvents clsNM As IMEComp.clsGetKana
    Private mobjBefModTRNKana As Object
    ''' <summary>
    ''' Base query for a change row joined to its corporate type through Yobi1; Set_AllData appends
    ''' the WHERE clause on the row ID.
    ''' </summary>
    Private mstrNewModDocSQL As String = "SELECT EntryDate,Submit,BefMod,AftMod,ModDate,Note,TB_NewModModDocSub.ID,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,TB_CorporateType.ShortNM From TB_NewModModDocSub LEFT JOIN TB_CorporateType ON TB_NewModModDocSub.Yobi1 = TB_CorporateType.ID"
    ''' <summary>
    ''' Chooses between add and edit behavior throughout the form; set through btnEvent.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent
    ''' <summary>
    ''' ID of the parent TB_NewModModDocMain row; stored in AttachCD, and used after saving to
    ''' refresh that row's UpdateDate.
    ''' </summary>
    Private mlngAttachCD As Long
    ''' <summary>
    ''' ID of the TB_NewModModDocSub row that edit mode loads and updates.
    ''' </summary>
    Private mlngSubCD As Long

    ''' <summary>
    ''' Thrown by the setup methods after they have logged an error; the load handler catches it and
    ''' closes the form without showing a second message.
    ''' </summary>
    Private Class EditRewriteLicenseShogoException
        Inherits ApplicationException

        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

#Region " プロパティ "

    ''' <summary>
    ''' Write-only inputs from the caller; they must be assigned before the form is shown, since
    ''' Load branches on them.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal value As Long)
            mlngAttachCD = value
        End Set
    End Property

    Public WriteOnly Property pSubCD() As Long
        Set(ByVal value As Long)
            mlngSubCD = value
        End Set
    End Property

#End Region

#Region " フォームロード"
    ''' <summary>
    ''' Order matters: oldds must be filled before Set_Controls. In edit mode mds must also be
    ''' filled before Set_Bindings and Set_Controls, because each of them reads row 0 of those
    ''' tables.
    ''' </summary>
    Private Sub frmEditRewriteLicenseShogo_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Hooks IME conversion on the name box so that clsGetKana_Converted can append the
            ' reading to the kana box.
            clsNM = New IMEComp.clsGetKana(txtTRN)

            Set_OldData()
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Set_AllData()
                Set_Bindings()
            Else
                ' A new entry starts with today's date; edit mode instead shows the stored
                ' EntryDate from Set_Bindings.
                txtModDate.Text = DateTime.Now.ToLongDateString
            End If
            Set_Controls()
            ' Lets the form's KeyDown handler see Space and Enter before the focused control does.
            Me.KeyPreview = True
        Catch ex As EditRewriteLicenseShogoException
            Me.Close()
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - frmEditRewriteLicenseShogo_Load", ex.StackTrace)
            Me.Close()
        End Try

    End Sub
#End Region

#Region "データセットの初期化"
    ''' <summary>
    ''' Reads the change row whose ID is mlngSubCD into mds. On failure it logs and throws
    ''' GroupCodeException, which the load handler's general catch logs again before closing the
    ''' form.
    ''' </summary>
    Private Sub Set_AllData()
        Dim VBConnect As New OleDbConnection
        Dim VBAdapter As New OleDbDataAdapter
        Try
            mds.Clear()
            VBConnect.ConnectionString = gstrCon
            VBAdapter.SelectCommand = New OleDbCommand(mstrNewModDocSQL & " " & "WHERE TB_NewModModDocSub.ID=" & mlngSubCD, VBConnect)
            VBAdapter.Fill(mds)
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - Set_AllData", ex.StackTrace)
            Throw New GroupCodeException
        Finally
            VBConnect.Dispose()
            VBAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the current company's record together with its corporate type's short name and kana.
    ''' In add mode it also fills the name boxes with the current values, so the user edits from
    ''' them.
    ''' </summary>
    Private Sub Set_OldData()

        Dim VBConnect As New OleDbConnection
        Dim VBAdapter As New OleDbDataAdapter
        Try
            oldds.Clear()
            VBConnect.ConnectionString = gstrCon
            VBAdapter.SelectCommand = New OleDbCommand("SELECT TRN,TRNKana,CorporatePrivate,TB_CompanyInfo.CorporateType,CorporateTypePos,TB_CorporateType.ShortNM,TB_CorporateType.CorporateTypeKana" & " " & "FROM TB_CompanyInfo LEFT JOIN TB_CorporateType ON TB_CompanyInfo.CorporateType = TB_CorporateType.ID" & " " & "WHERE CompanyCD=" & gCompanyInfo.lngCompanyCD, VBConnect)
            VBAdapter.Fill(oldds)
            If mintEventValue = clsCommon.enmBtnEvent._Add Then
                ' Kana is set before the name; if the stored name is empty, the name box's
                ' TextChanged handler clears the kana again.
                txtTRNKana.Text = oldds.Tables(0).Rows(0).Item("TRNKana")
                txtTRN.Text = oldds.Tables(0).Rows(0).Item("TRN")
            End If
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - Set_AllData", ex.StackTrace)
            Throw New GroupCodeException
        Finally
            VBConnect.Dispose()
            VBAdapter.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a display string from a corporate type short name (or its kana) and a trade name (or
    ''' its kana), putting the type before or after the name. Modes 1 and 2 use the stored company
    ''' values in oldds. Modes 3 and 4 use the text boxes, the combo selection looked up in ds, and
    ''' the radio buttons. Any other mode, or an oldds with no tables, returns an empty string.
    ''' </summary>
    Public Function Set_AddCorporateType(blnNewOld As Integer)
        Dim VBConnect As New OleDbConnection
        Dim VBAdapter As New OleDbDataAdapter
        Dim strJPNM As String = String.Empty
        Dim dr() As DataRow
        Try
            Select Case blnNewOld
                Case 1
                    If oldds.Tables.Count > 0 Then
                        ' The type is added only when CorporatePrivate is 1; otherwise the bare
                        ' name is returned. For example, with ShortNM "A" and TRN "B", position
                        ' _Before gives "AB", _After gives "BA", and any other position gives "B".
                        If oldds.Tables(0).Rows(0).Item("CorporatePrivate") = 1 Then
                            If oldds.Tables(0).Rows(0).Item("CorporateTypePos") = clsCommon.enmCorporateTypePos._Before Then
                                strJPNM = oldds.Tables(0).Rows(0).Item("ShortNM") + oldds.Tables(0).Rows(0).Item("TRN")
                            ElseIf oldds.Tables(0).Rows(0).Item("CorporateTypePos") = clsCommon.enmCorporateTypePos._After Then
                                strJPNM = oldds.Tables(0).Rows(0).Item("TRN") + oldds.Tables(0).Rows(0).Item("ShortNM")
                            Else
                                strJPNM = oldds.Tables(0).Rows(0).Item("TRN")
                            End If
                        Else
                            strJPNM = oldds.Tables(0).Rows(0).Item("TRN")
                        End If
                    End If
                Case 2
                    If oldds.Tables.Count > 0 Then
                        If oldds.Tables(0).Rows(0).Item("CorporatePrivate") = 1 Then
                            If oldds.Tables(0).Rows(0).Item("CorporateTypePos") = clsCommon.enmCorporateTypePos._Before Then
                                ' Same layout as mode 1, but built from CorporateTypeKana and
                                ' TRNKana.
                                strJPNM = oldds.Tables(0).Rows(0).Item("CorporateTypeKana") + oldds.Tables(0).Rows(0).Item("TRNKana")
                            ElseIf oldds.Tables(0).Rows(0).Item("CorporateTypePos") = clsCommon.enmCorporateTypePos._After Then
                                strJPNM = oldds.Tables(0).Rows(0).Item("TRNKana") + oldds.Tables(0).Rows(0).Item("CorporateTypeKana")
                            Else
                                strJPNM = oldds.Tables(0).Rows(0).Item("TRNKana")
                            End If
                        Else
                            strJPNM = oldds.Tables(0).Rows(0).Item("TRNKana")
                        End If
                    End If
                Case 3
                    If oldds.Tables.Count > 0 Then
                        If oldds.Tables(0).Rows(0).Item("CorporatePrivate") = 1 Then

                            ' Filters the type list by the combo's value compared as a string; the
                            ' blank row with ID 0 has an empty ShortNM, so it yields just the
                            ' typed name.
                            dr = ds.Tables(0).Select("ID = '" & cmbCorporateType.SelectedValue & "'", "ID")

                            If dr.Count > 0 Then
                                ' If neither radio is checked there is no position, so only the
                                ' name is used.
                                If radPos1.Checked = True Then
                                    strJPNM = dr(0)("ShortNM").ToString() + txtTRN.Text
                                ElseIf radPos2.Checked = True Then
                                    strJPNM = txtTRN.Text + dr(0)("ShortNM").ToString()
                                Else
                                    strJPNM = txtTRN.Text
                                End If
                            Else
                                strJPNM = txtTRN.Text
                            End If

                        Else
                            strJPNM = txtTRN.Text
                        End If
                    End If

                Case 4
                    If oldds.Tables.Count > 0 Then
                        If oldds.Tables(0).Rows(0).Item("CorporatePrivate") = 1 Then

                            ' As in mode 3, but built from CorporateTypeKana and the kana box.
                            dr = ds.Tables(0).Select("ID = '" & cmbCorporateType.SelectedValue & "'", "ID")

                            If dr.Count > 0 Then
                                If radPos1.Checked = True Then
                                    strJPNM = dr(0)("CorporateTypeKana").ToString() + txtTRNKana.Text
                                ElseIf radPos2.Checked = True Then
                                    strJPNM = txtTRNKana.Text + dr(0)("CorporateTypeKana").ToString()
                                Else
                                    strJPNM = txtTRNKana.Text
                                End If
                            Else
                                strJPNM = txtTRNKana.Text
                            End If

                        Else
                            strJPNM = txtTRNKana.Text
                        End If
                    End If
            End Select

            Return strJPNM

        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - Set_AllData", ex.StackTrace)
            Throw New GroupCodeException
        Finally
            VBConnect.Dispose()
            VBAdapter.Dispose()
        End Try
    End Function
#End Region

#Region "キーダウンイベント"
    ''' <summary>
    ''' Space in the date box opens the date picker instead of typing a space. Enter is turned into
    ''' Tab so that it moves focus to the next control.
    ''' </summary>
    Private Sub frmNewModModDocSubTRN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Space And txtModDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.Selection, clsCommon.enmObjectType._msTextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(VB.ChrW(Keys.Tab))
            End If
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - frmNewModModDocSubTRN_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
#End Region

#Region " フリガナのコントロール "
    ''' <summary>
    ''' Appends the IME reading to the kana box only when every character is single-byte; any other
    ''' reading is dropped.
    ''' </summary>
    Private Sub clsGetKana_Converted(ByVal sender As Object, ByVal e As IMEComp.ConvertedEventArgs) Handles clsNM.Converted
        If IsNarrow(e.FuriganaString) = True Then
            txtTRNKana.Text &= e.FuriganaString
        End If

    End Sub

    ''' <summary>
    ''' Returns True when every character's Asc code lies in 0 to 255, and returns False at the
    ''' first character outside that range. An empty string returns True. Asc works in the system
    ''' code page, so a double-byte character gives a code outside the range.
    ''' </summary>
    Private Function IsNarrow(ByVal s As String) As Boolean
        Dim i As Integer
        Dim n As Integer
        Dim ret As Boolean
        ret = True

        n = Len(s)
        For i = 1 To n
            Dim intAsc As Integer
            intAsc = Asc(Mid(s, i, 1))

            If intAsc < 0 Or intAsc > 255 Then
                ret = False
                Exit For
            End If

        Next i
        Return ret
    End Function
#End Region

#Region "名称の最初が未入力の時にフリガナに値を消すメソッド"
    ''' <summary>
    ''' Clearing the name also clears the kana, so readings appended by IME conversion start fresh
    ''' when the name is retyped.
    ''' </summary>
    Private Sub txtNM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTRN.TextChanged
        If Len(txtTRN.Text) = 0 Then
            txtTRNKana.Text = String.Empty
        End If
    End Sub
#End Region

#Region "文字数制限をかける"
    ''' <summary>
    ''' フリガナのテキストボックスに文字数制限をかけるメソッド
    ''' </summary>
    Private Sub txtStaffKana_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTRNKana.TextChanged
        ' Cuts the kana to the box's MaxLength through gTextCut after each change, including text
        ' appended by clsGetKana_Converted.
        txtTRNKana.Text = gTextCut(txtTRNKana.Text, txtTRNKana.MaxLength)
    End Sub
#End Region

#Region "textboxのクリックイベント"
    ''' <summary>
    ''' Clicking the date box opens the same date picker as pressing Space in it.
    ''' </summary>
    Private Sub txtModDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtModDate.Click
        mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.Selection, clsCommon.enmObjectType._msTextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub
#End Region

#Region "登録・キャンセルのイベント"

    ''' <summary>
    ''' Requires a corporate type, then asks Yes/No/Cancel. Yes saves the change row and also
    ''' overwrites the company record, and No saves only the change row. Cancel leaves the form open
    ''' with nothing written.
    ''' </summary>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            ' SelectedValue is compared through late binding, so both having no selection and
            ' picking the blank row whose ID is 0 count as no type chosen.
            If cmbCorporateType.SelectedValue = Nothing Then
                Call gMsgbox(enmMsgbox.msgInfo, "法人の種類を選択してください。", "")
                Exit Sub
            End If
            Dim intMsgResult As Integer = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", VB.MsgBoxStyle.YesNoCancel + VB.MsgBoxStyle.Question, "確認")
            If intMsgResult = vbYes Or intMsgResult = vbNo Then
                updateExec(intMsgResult)
                Me.Close()
            End If
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    'キャンセルボタン（戻る）
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        ' Closes only after the user confirms the cancel prompt.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) = True Then Me.Close()
    End Sub

#End Region

#Region "データバインディング"
    ''' <summary>
    ''' Fills the boxes from the stored change row. Yobi3 and Yobi4 hold the new name and kana, and
    ''' BefMod and Yobi6 hold the previous ones, matching what updateExec writes.
    ''' </summary>
    Private Sub Set_Bindings()

        Try
            txtTRNKana.Text = mds.Tables(0).Rows(0).Item("Yobi4")
            txtTRN.Text = mds.Tables(0).Rows(0).Item("Yobi3")
            txtBeforeTRNKana.Text = mds.Tables(0).Rows(0).Item("Yobi6")
            txtBeforeTRN.Text = mds.Tables(0).Rows(0).Item("BefMod")

            ' A null EntryDate leaves the date box as it was.
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("EntryDate")) Then
                Dim dtmModDate As Date = mds.Tables(0).Rows(0).Item("EntryDate")
                txtModDate.Text = dtmModDate.ToLongDateString
            End If

        Catch ex As EditRewriteLicenseShogoException
            Throw New EditRewriteLicenseShogoException
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - Set_Bindings", ex.StackTrace)
            Throw New EditRewriteLicenseShogoException
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Loads the corporate type combo, then checks a position radio. Edit mode takes the position
    ''' from the change row's Yobi2, and add mode from the company's CorporateTypePos. A null or any
    ''' other value leaves both radios unchecked.
    ''' </summary>
    Private Sub Set_Controls()

        Try
            Set_MultiColumnCC_Business()
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Yobi2")) Then
                    If mds.Tables(0).Rows(0).Item("Yobi2") = clsCommon.enmCorporateTypePos._Before Then
                        radPos1.Checked = True
                    ElseIf mds.Tables(0).Rows(0).Item("Yobi2") = clsCommon.enmCorporateTypePos._After Then
                        radPos2.Checked = True
                    Else
                        'なにもしない
                    End If
                End If
            Else
                If Not IsDBNull(oldds.Tables(0).Rows(0).Item("CorporateTypePos")) Then
                    If oldds.Tables(0).Rows(0).Item("CorporateTypePos") = clsCommon.enmCorporateTypePos._Before Then
                        radPos1.Checked = True
                    ElseIf oldds.Tables(0).Rows(0).Item("CorporateTypePos") = clsCommon.enmCorporateTypePos._After Then
                        radPos2.Checked = True
                    Else
                        'なにもしない
                    End If
                End If
            End If

        Catch ex As EditRewriteLicenseShogoException
            Throw New EditRewriteLicenseShogoException
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - Set_Controls", ex.StackTrace)
            Throw New EditRewriteLicenseShogoException
        End Try
    End Sub

#Region "法人の種類マルチコンボボックスの設定"
    ''' <summary>
    ''' Fills ds from TB_CorporateType and inserts a blank row at the top with ID 0, so the combo
    ''' can show no type. It then selects the stored type: Yobi1 of the change row when editing, or
    ''' the company's current type when adding. When adding, it also composes the previous name and
    ''' kana through modes 1 and 2 of Set_AddCorporateType.
    ''' </summary>
    Private Sub Set_MultiColumnCC_Business()
        Dim VBConnect As New OleDbConnection
        Dim VBAdapter As New OleDbDataAdapter
        Try
            VBConnect.ConnectionString = gstrCon
            VBAdapter.SelectCommand = New OleDbCommand("SELECT ID, CorporateCD, CorporateType,CorporateTypeKana,ShortNM FROM TB_CorporateType", VBConnect)
            VBAdapter.Fill(ds)

            Dim dt As DataTable = ds.Tables(0)
            Dim newDr As DataRow = dt.NewRow()
            newDr.Item("ID") = 0
            newDr.Item("CorporateCD") = 0
            newDr.Item("CorporateType") = ""
            newDr.Item("CorporateTypeKana") = ""
            newDr.Item("ShortNM") = ""
            dt.Rows.InsertAt(newDr, 0)

            cmbCorporateType.DataSource = dt
            cmbCorporateType.DisplayMember = "CorporateType"
            cmbCorporateType.ValueMember = "ID"

            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                ' CInt turns the stored Yobi1 into an integer before it is matched against the
                ' combo's ID values.
                cmbCorporateType.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi1"))
                txtBeforeTRNKana.Text = mds.Tables(0).Rows(0).Item("Yobi6")
                txtBeforeTRN.Text = mds.Tables(0).Rows(0).Item("BefMod")

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                cmbCorporateType.SelectedValue = oldds.Tables(0).Rows(0).Item("CorporateType")
                Dim strBeforeKana As String = Set_AddCorporateType(2)
                txtBeforeTRNKana.Text = strBeforeKana
                Dim strBefore As String = Set_AddCorporateType(1)
                txtBeforeTRN.Text = strBefore

            End If

        Catch ex As EditRewriteLicenseShogoException
            Throw New EditRewriteLicenseShogoException
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - Set_MultiColumnCC_Business", ex.StackTrace)
            Throw New EditRewriteLicenseShogoException
        Finally
            VBConnect.Dispose()
            VBAdapter.Dispose()
        End Try
    End Sub
#End Region

#Region "更新"

    ''' <summary>
    ''' Writes the change row, then refreshes the parent row's UpdateDate, then updates the
    ''' company's name, kana, type and position only when intMsgResult is Yes. Each stage logs its
    ''' own errors and does not rethrow, so a failure in the first stage does not stop the company
    ''' update. The form closes at the end either way.
    ''' </summary>
    Private Sub updateExec(ByVal intMsgResult As Integer)

        '変更履歴書（方式7号）本体更新
        Try
            Dim cls As New clsDatabase
            Dim strSQL As String
            Dim strMdBefMod As String
            Dim strMdBefModKana As String
            Dim strSubKana As String
            Dim strSubNM As String
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                strSQL = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note,
                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,Yobi5=@Yobi5,Yobi6=@Yobi6,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry,
                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg
                                                       where ID=@ID"
            Else
                strSQL = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) 
                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@Yobi5,@Yobi6,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
            End If

            ' Editing keeps the previous name and kana already stored in the row; adding composes
            ' them now from the company's current values in oldds.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                strMdBefMod = mds.Tables(0).Rows(0).Item("BefMod")
                strMdBefModKana = mds.Tables(0).Rows(0).Item("Yobi6")
            Else
                strMdBefMod = Set_AddCorporateType(1)
                strMdBefModKana = Set_AddCorporateType(2)
            End If
            ' Modes 3 and 4 compose the new values from the text boxes, combo and radios; they are
            ' stored in AftMod and Yobi5.
            strSubKana = Set_AddCorporateType(3)
            strSubNM = Set_AddCorporateType(4)
            Dim VBCM As New List(Of SqlClient.SqlParameter)

            If mintEventValue = clsCommon.enmBtnEvent._Add Then
                VBCM.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
            End If

            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
            ' The fixed ModType 41 and Submit text mark this row as a trade name change.
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 41
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = System.DBNull.Value
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@Submit", SqlDbType.NVarChar)).Value = "商号の変更"
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = strMdBefMod
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = strSubKana
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@ModDate", SqlDbType.DateTime)).Value = DateTime.Now
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@Note", SqlDbType.NVarChar)).Value = String.Empty
            ' A date string that IsDate accepts is stored as entered; otherwise the current time
            ' is stored.
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDate.Text), txtModDate.Text, DateTime.Now)
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = cmbCorporateType.SelectedValue
            ' Yobi2 records _Before or _After according to the checked position radio.
            If radPos1.Checked = True Then
                VBCM.AddSqlParameter(New SqlClient.SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = Convert.ToInt16(clsCommon.enmCorporateTypePos._Before)
            End If
            If radPos2.Checked = True Then
                VBCM.AddSqlParameter(New SqlClient.SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = Convert.ToInt16(clsCommon.enmCorporateTypePos._After)
            End If
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = txtTRN.Text
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = txtTRNKana.Text
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@Yobi5", SqlDbType.NVarChar)).Value = strSubNM
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@Yobi6", SqlDbType.NVarChar)).Value = strMdBefModKana
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@PrtNo", SqlDbType.Int)).Value = System.DBNull.Value
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@Entry", SqlDbType.NVarChar)).Value = System.DBNull.Value
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = System.DBNull.Value
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngAttachCD
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@KbnType", SqlDbType.Int)).Value = System.DBNull.Value
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = System.DBNull.Value
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = System.DBNull.Value

            cls.ExecuteScalar(strSQL, VBCM)

            ' Refreshes the parent document's UpdateDate; the parameter list is cleared and
            ' rebuilt for this statement.
            strSQL = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"
            VBCM.Clear()
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngAttachCD
            VBCM.AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now

            cls.ExecuteScalar(strSQL, VBCM)

        Catch ex As EditRewriteLicenseShogoException
        Catch ex As DBConcurrencyException
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - cmdSaveClose_Click", gstrDBConcurrencyException & vbNewLine & ex.StackTrace)
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - cmdSaveClose_Click", ex.StackTrace)
        End Try

        ' Only a Yes answer also writes the new name, kana, type and position into the company's
        ' TB_CompanyInfo row.
        If intMsgResult = vbYes Then
            Try
                Dim cls As New clsDatabase
                Dim strSQL As String
                strSQL = "update TB_CompanyInfo set TRN=@TRN,TRNKana=@TRNKana,CorporateType=@CorporateType,CorporateTypePos=@CorporateTypePos where CompanyCD=@CompanyCD"
                Dim VBCM As New List(Of SqlClient.SqlParameter)
                VBCM.AddSqlParameter(New SqlClient.SqlParameter("@TRN", SqlDbType.NVarChar)).Value = txtTRN.Text
                VBCM.AddSqlParameter(New SqlClient.SqlParameter("@TRNKana", SqlDbType.NVarChar)).Value = txtTRNKana.Text
                VBCM.AddSqlParameter(New SqlClient.SqlParameter("@CorporateType", SqlDbType.Int)).Value = cmbCorporateType.SelectedValue
                If radPos1.Checked = True Then
                    VBCM.AddSqlParameter(New SqlClient.SqlParameter("@CorporateTypePos", SqlDbType.Int)).Value = Convert.ToInt16(clsCommon.enmCorporateTypePos._Before)
                End If
                If radPos2.Checked = True Then
                    VBCM.AddSqlParameter(New SqlClient.SqlParameter("@CorporateTypePos", SqlDbType.Int)).Value = Convert.ToInt16(clsCommon.enmCorporateTypePos._After)
                End If
                VBCM.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD

                cls.ExecuteScalar(strSQL, VBCM)

            Catch ex As EditRewriteLicenseShogoException
            Catch ex As DBConcurrencyException
                Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - cmdSaveClose_Click", gstrDBConcurrencyException & vbNewLine & ex.StackTrace)
            Catch ex As Exception
                Call mdlMassage.gErrMsg("frmEditRewriteLicenseShogo - cmdSaveClose_Click", ex.StackTrace)
            End Try
        End If
        ' Closes the form after saving, whatever the outcome of the statements above.
        Me.Close()
    End Sub
#End Region

End Class
