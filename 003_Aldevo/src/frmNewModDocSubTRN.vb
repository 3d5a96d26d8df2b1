' Records a change of the current company's trade name and its kana reading as a row in
' TB_NewModModDocSub, attached to a parent TB_NewModModDocMain row. On load the form reads the
' company's current name, kana, corporate type and type position from TB_CompanyInfo into oldds.
' In edit mode it also reads the existing sub row into mds and shows it. It then fills the
' corporate-type combo and sets the position radios. On save, Set_AddCorporateType composes the
' before and after display strings, updateExec writes the sub row and touches the parent's
' UpdateDate, and it can also overwrite TB_CompanyInfo.
Imports VBReport8.Document
Imports System.Transactions
Imports System.Data.OleDb
Imports Aldevo.Extensions
Imports Aldevo.IMEComp

''' <summary>
''' The caller must set btnEvent, pAttachCD and, for edits, pSubCD before the form loads, because
''' Load reads them straight away.
''' </summary>
Public Class frmNewModDocSubTRN
    Private mclsCP As New clsCommonProc
    ''' <summary>
    ''' Corporate-type list from TB_CorporateType, with a blank row inserted at index 0. It is the
    ''' combo's data source, and cases 3 and 4 of Set_AddCorporateType look selected types up in it.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' In edit mode, the single TB_NewModModDocSub row being edited, loaded by Set_AllData; row 0
    ''' is read throughout.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' The company's current TB_CompanyInfo row joined to its corporate type; row 0 is the source
    ''' of the "before" values in add mode.
    ''' </summary>
    Private oldds As New DataSet
    Private dsCtype As DataSet
    Private mdrvCompnyInfo As DataRowView
    Private mdrvNewModModDocSub As DataRowView
    ''' <summary>
    ''' Declared WithEvents so its Converted event feeds kana readings of txtAfterTRN into
    ''' txtAfterTRNKana.
    ''' </summary>
    Private WithEvents clsNM As clsGetKana
    Private mobjBefModTRNKana As Object
    ''' <summary>
    ''' Base query for the sub row. Yobi1 holds the corporate type ID, so the LEFT JOIN still
    ''' returns the row when Yobi1 matches no type.
    ''' </summary>
    Private mstrNewModDocSQL As String = "SELECT Submit,BefMod,AftMod,ModDate,Note,TB_NewModModDocSub.ID,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,TB_CorporateType.ShortNM From TB_NewModModDocSub LEFT JOIN TB_CorporateType ON TB_NewModModDocSub.Yobi1 = TB_CorporateType.ID"
    ''' <summary>
    ''' Chooses edit versus add behaviour in Load, Set_Controls, Set_MultiColumnCC_Business and
    ''' updateExec.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent
    ''' <summary>
    ''' ID of the parent TB_NewModModDocMain row; it is stored as AttachCD, and that parent's
    ''' UpdateDate is refreshed after each save.
    ''' </summary>
    Private mlngAttachCD As Long
    ''' <summary>
    ''' ID of the sub row to load and update in edit mode.
    ''' </summary>
    Private mlngSubCD As Long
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
    ''' <summary>
    ''' The order matters: oldds must be loaded before Set_Controls and Set_MultiColumnCC_Business
    ''' read it in add mode, and mds must be loaded before Set_Bindings.
    ''' </summary>
    Private Sub frmNewModModDocSubTRN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Watches txtAfterTRN so that typed kana readings arrive through clsGetKana_Converted.
            clsNM = New clsGetKana(txtAfterTRN)
            Set_OldData()
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Set_AllData()
                Set_Bindings()
            Else
                ' In add mode the change date starts as today in long date form, which updateExec
                ' later parses back with IsDate.
                txtModDate.Text = DateTime.Now.ToLongDateString
            End If
            Set_Controls()
            ' Lets the form's KeyDown handler see keys before the focused control does, for the
            ' Enter-to-Tab and Space date-picker behaviour.
            Me.KeyPreview = True
        Catch ex As NewModModDocSubTRNException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmNewModDocSubTRN - frmNewModDocSubTRN_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills mds with the sub row whose ID is mlngSubCD. Any failure is reported and then thrown
    ''' on, so Load closes the form.
    ''' </summary>
    Private Sub Set_AllData()
        Dim cnn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Try
            cnn.ConnectionString = gstrCon
            ' mlngSubCD is a Long, so it is concatenated into the WHERE clause as a number.
            da.SelectCommand = New OleDbCommand(mstrNewModDocSQL & " WHERE TB_NewModModDocSub.ID=" & mlngSubCD, cnn)
            da.Fill(mds)
        Catch ex As Exception
            'ここにエラー発生時の処理
            gErrMsg("frmNewModDocSubTRN - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New GroupCodeException
        Finally
            cnn.Dispose()
            da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the company's current name data into oldds. In add mode it also shows the current name
    ''' and kana as the "before" values.
    ''' </summary>
    Private Sub Set_OldData()
        Dim cnn As New OleDbConnection
        Dim da As New OleDbDataAdapter

        Dim strSQLs As String

        Try
            ' Clearing first stops a second call from adding rows beside the old ones.
            oldds.Clear()

            cnn.ConnectionString = gstrCon
            ' CorporateType is aliased as CorporateNM so the full type name does not clash with
            ' TB_CompanyInfo.CorporateType, which is the type ID.
            strSQLs = "SELECT TRN,TRNKana,CorporatePrivate,TB_CompanyInfo.CorporateType,CorporateTypePos,TB_CorporateType.ShortNM,TB_CorporateType.CorporateTypeKana,TB_CorporateType.CorporateType AS CorporateNM FROM TB_CompanyInfo LEFT JOIN TB_CorporateType ON TB_CompanyInfo.CorporateType = TB_CorporateType.ID WHERE CompanyCD=" & gCompanyInfo.lngCompanyCD


            da.SelectCommand = New OleDbCommand(strSQLs, cnn)

            da.Fill(oldds)

            ' In edit mode the before fields come from the stored sub row in Set_Bindings instead.
            ' Row 0 must exist, or the throw closes the form.
            If mintEventValue = clsCommon.enmBtnEvent._Add Then
                txtBeforeTRNKana.Text = mclsCP.gvarNullToEmpty(oldds.Tables(0).Rows(0)("TRNKana"))
                txtBeforeTRN.Text = mclsCP.gvarNullToEmpty(oldds.Tables(0).Rows(0)("TRN"))
            End If

        Catch ex As Exception
            'ここにエラー発生時の処理
            gErrMsg("frmNewModDocSubTRN - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New GroupCodeException
        Finally
            cnn.Dispose()
            da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a composed name string. blnNewOld selects the case: 1 is the old name, 2 the old
    ''' kana, 3 the new name and 4 the new kana. Any value outside 1 to 4 returns an empty string.
    ''' </summary>
    Public Function Set_AddCorporateType(ByVal blnNewOld As Integer)
        Dim cnn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strNewModTRN As String = String.Empty

        Try
            Select Case blnNewOld
                Case 1
                    ' A type name is added only when CorporatePrivate is 1. Otherwise, and when
                    ' the position is neither _Before nor _After, the bare name is used.
                    If oldds.Tables(0).Rows(0)("CorporatePrivate") = 1 Then
                        If oldds.Tables(0).Rows(0)("CorporateTypePos") = clsCommon.enmCorporateTypePos._Before Then
                            ' Joins the parts with ChrW(12288), the full-width ideographic space.
                            ' With type name "A", name "B" and position _Before, the result is
                            ' "A", U+3000, "B"; _After gives "B", U+3000, "A".
                            strNewModTRN = oldds.Tables(0).Rows(0)("CorporateNM") + ChrW(12288) + oldds.Tables(0).Rows(0)("TRN")
                        ElseIf oldds.Tables(0).Rows(0)("CorporateTypePos") = clsCommon.enmCorporateTypePos._After Then
                            strNewModTRN = oldds.Tables(0).Rows(0)("TRN") + ChrW(12288) + oldds.Tables(0).Rows(0)("CorporateNM")
                        Else
                            strNewModTRN = oldds.Tables(0).Rows(0)("TRN")
                        End If
                    Else
                        strNewModTRN = oldds.Tables(0).Rows(0)("TRN")
                    End If
                ' Same rule as case 1, using the kana of the type and of the name.
                Case 2
                    If oldds.Tables(0).Rows(0)("CorporatePrivate") = 1 Then
                        If oldds.Tables(0).Rows(0)("CorporateTypePos") = clsCommon.enmCorporateTypePos._Before Then
                            strNewModTRN = oldds.Tables(0).Rows(0)("CorporateTypeKana") + ChrW(12288) + oldds.Tables(0).Rows(0)("TRNKana")
                        ElseIf oldds.Tables(0).Rows(0)("CorporateTypePos") = clsCommon.enmCorporateTypePos._After Then
                            strNewModTRN = oldds.Tables(0).Rows(0)("TRNKana") + ChrW(12288) + oldds.Tables(0).Rows(0)("CorporateTypeKana")
                        Else
                            strNewModTRN = oldds.Tables(0).Rows(0)("TRNKana")
                        End If
                    Else
                        strNewModTRN = oldds.Tables(0).Rows(0)("TRNKana")
                    End If
                ' The new name takes its type from the combo and its position from the radios, not
                ' from oldds. Only the gate on CorporatePrivate still comes from the company's
                ' current row.
                Case 3
                    If oldds.Tables(0).Rows(0)("CorporatePrivate") = 1 Then
                        Dim drA As DataRow() = Nothing
                        ' If nothing is selected, the bare name is used.
                        If Not (cmbCorporateType.SelectedValue = Nothing) Then
                            ' Finds the selected type in ds by ID. An empty match falls back to
                            ' the bare name typed in txtAfterTRN.
                            drA = ds.Tables(0).Select("ID = '" & cmbCorporateType.SelectedValue & "'", "ID")
                            If drA.Count > 0 Then
                                If radPos1.Checked Then
                                    strNewModTRN = drA(0)("CorporateType").ToString & ChrW(12288) & txtAfterTRN.Text
                                ElseIf radPos2.Checked Then
                                    strNewModTRN = txtAfterTRN.Text & ChrW(12288) & drA(0)("CorporateType").ToString
                                Else
                                    strNewModTRN = txtAfterTRN.Text
                                End If
                            Else
                                strNewModTRN = txtAfterTRN.Text
                            End If
                        Else
                            strNewModTRN = txtAfterTRN.Text
                        End If
                    Else
                        strNewModTRN = txtAfterTRN.Text
                    End If
                ' Kana version of case 3: it uses CorporateTypeKana and txtAfterTRNKana.
                Case 4
                    If oldds.Tables(0).Rows(0)("CorporatePrivate") = 1 Then
                        If Not (cmbCorporateType.SelectedValue = Nothing) Then
                            Dim drA As DataRow() = ds.Tables(0).Select("ID = '" & cmbCorporateType.SelectedValue & "'", "ID")
                            If drA.Count > 0 Then
                                If radPos1.Checked Then
                                    strNewModTRN = drA(0)("CorporateTypeKana").ToString & ChrW(12288) & txtAfterTRNKana.Text
                                ElseIf radPos2.Checked Then
                                    strNewModTRN = txtAfterTRNKana.Text & ChrW(12288) & drA(0)("CorporateTypeKana").ToString
                                Else
                                    strNewModTRN = txtAfterTRNKana.Text
                                End If
                            Else
                                strNewModTRN = txtAfterTRNKana.Text
                            End If
                        Else
                            strNewModTRN = txtAfterTRNKana.Text
                        End If
                    Else
                        strNewModTRN = txtAfterTRNKana.Text
                    End If
            End Select
            ' The connection and adapter are created but never opened; Finally only disposes them.
            Return strNewModTRN
        Catch ex As Exception
            'ここにエラー発生時の処理
            gErrMsg("frmNewModDocSubTRN - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New GroupCodeException
        Finally
            cnn.Dispose()
            da.Dispose()
        End Try
    End Function
    Private Sub frmNewModModDocSubTRN_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Keys are ignored entirely while txtSubmit has focus, so Enter is not turned into Tab
            ' there.
            If txtSubmit.Focused = True Then Exit Sub
            ' Space in the date box opens the date builder. SuppressKeyPress stops the space from
            ' being typed into the text.
            If e.KeyCode = Keys.Space And txtModDate.Focused = True Then
                ' e.Handledプロパティに trueを設定します。
                e.Handled = True
                e.SuppressKeyPress = True
                Call mclsCP.Set_DateBuilder(txtModDate)
            End If
            ' Enter is turned into a Tab keystroke so focus moves to the next control.
            If e.KeyCode = Keys.Enter Then
                ' e.Handledプロパティに trueを設定します。
                e.Handled = True
                ' Enterキー


                SendKeys.Send(vbTab)

            End If
        Catch ex As Exception
            'ここにエラー発生時の処理
            gErrMsg("frmNewModDocSubTRN - frmNewModModDocSubTRN_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try


    End Sub
    ''' <summary>
    ''' Appends each converted reading to the kana box, but only readings that pass IsNarrow.
    ''' </summary>
    Private Sub clsGetKana_Converted(sender As Object, e As ConvertedEventArgs) Handles clsNM.Converted
        If IsNarrow(e.FuriganaString) Then
            txtAfterTRNKana.Text &= e.FuriganaString
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when every character's Asc value lies between 0 and 255. An empty string
    ''' returns True.
    ''' </summary>
    Private Function IsNarrow(s As String) As Boolean
        Dim i, n As Integer

        IsNarrow = True
        For i = 1 To Len(s)
            n = Asc(Mid(s, i, 1))
            If n < 0 Or n > 255 Then
                IsNarrow = False
                Exit For
            End If
        Next i
    End Function

    ''' <summary>
    ''' Clearing the new name also clears its kana, so readings from the old text do not stay
    ''' behind.
    ''' </summary>
    Private Sub txtNM_TextChanged(sender As Object, e As EventArgs) Handles txtAfterTRN.TextChanged
        If Len(txtAfterTRN.Text) = 0 Then
            txtAfterTRNKana.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Cuts the kana to the box's MaxLength on each change, including text appended by
    ''' clsGetKana_Converted.
    ''' </summary>
    Private Sub txtStaffKana_TextChanged(sender As Object, e As EventArgs) Handles txtAfterTRNKana.TextChanged
        txtAfterTRNKana.Text = gTextCut(txtAfterTRNKana.Text, txtAfterTRNKana.MaxLength)

    End Sub

    Private Sub txtModDate_Click(sender As Object, e As EventArgs) Handles txtModDate.Click
        mclsCP.Set_DateBuilder(txtModDate)
    End Sub

    ''' <summary>
    ''' Saving requires a new name. A rejected entry leaves the form open without a prompt.
    ''' </summary>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try

            If txtAfterTRN.Text = String.Empty Then
                MsgBox("変更後の商号・名称を入力してください。", MsgBoxStyle.Question, "確認")
                Exit Sub
            End If

            ' MsgBoxStyle.OkCancel (1) plus AbortRetryIgnore (2) add up to the YesNoCancel value
            ' (3), so the prompt shows Yes, No and Cancel.
            Dim intMsgResult As Integer = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, "確認")

            ' Yes saves the record and also updates the company's master data, No saves only the
            ' record, and Cancel does nothing and keeps the form open.
            If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then
                Call updateExec(intMsgResult)
                ' updateExec already closes the form on success. If it throws, this line is
                ' skipped and the catch below keeps the form open.
                Me.Close()
            End If
        Catch ex As NewModModDocSubTRNException
        Catch ex As Exception
            'ここにエラー発生時の処理
            gErrMsg("frmNewModDocSubTRN - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Closes only after the user confirms abandoning the input.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Dim msgResult As Boolean = gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle)
        If msgResult = True Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Copies the stored sub row to the screen in edit mode, using the same column roles that
    ''' updateExec writes: Yobi3 and Yobi4 hold the bare new name and kana, and BefMod and Yobi6
    ''' hold the composed old name and kana.
    ''' </summary>
    Private Sub Set_Bindings()
        Try
            ' These assignments throw on a DBNull column, which is reported and turned into the
            ' exception that makes Load close the form.
            txtAfterTRNKana.Text = mds.Tables(0).Rows(0)("Yobi4")
            txtAfterTRN.Text = mds.Tables(0).Rows(0)("Yobi3")
            txtSubmit.Text = mds.Tables(0).Rows(0)("Submit")
            txtBeforeTRNKana.Text = mds.Tables(0).Rows(0)("Yobi6")
            txtBeforeTRN.Text = mds.Tables(0).Rows(0)("BefMod")
            ' The change date is optional, so a null value leaves the box empty.
            If Not IsDBNull(mds.Tables(0).Rows(0)("Moddate")) Then
                Dim dtDate As Date = mds.Tables(0).Rows(0)("Moddate")
                txtModDate.Text = dtDate.ToLongDateString
            End If
        Catch ex As NewModModDocSubTRNException
            Throw New NewModModDocSubTRNException
        Catch ex As Exception
            'ここにエラー発生時の処理
            gErrMsg("frmNewModDocSubTRN - Set_Bindings", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModModDocSubTRNException
        End Try
    End Sub
    ''' <summary>
    ''' Fills the type combo, then sets the position radio. In edit mode the position comes from the
    ''' stored Yobi2, in add mode from the company's current position.
    ''' </summary>
    Private Sub Set_Controls()
        Try
            Call Set_MultiColumnCC_Business()
            ' If the stored position is null or matches neither constant, neither radio is
            ' checked. The composed strings then use the bare name.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("Yobi2")) Then
                    If mds.Tables(0).Rows(0)("Yobi2") = clsCommon.enmCorporateTypePos._Before Then
                        radPos1.Checked = True
                    ElseIf mds.Tables(0).Rows(0)("Yobi2") = clsCommon.enmCorporateTypePos._After Then
                        radPos2.Checked = True
                    Else
                        '単に起業者名,商号・名称の変更のため
                    End If
                End If
            Else
                If Not IsDBNull(oldds.Tables(0).Rows(0)("CorporateTypePos")) Then
                    If oldds.Tables(0).Rows(0)("CorporateTypePos") = clsCommon.enmCorporateTypePos._Before Then
                        radPos1.Checked = True
                    ElseIf oldds.Tables(0).Rows(0)("CorporateTypePos") = clsCommon.enmCorporateTypePos._After Then
                        radPos2.Checked = True
                    Else
                        '単に起業者名,商号・名称の変更のため
                    End If
                End If
            End If
        Catch ex As NewModModDocSubTRNException
            Throw New NewModModDocSubTRNException
        Catch ex As Exception
            'ここにエラー発生時の処理
            gErrMsg("frmNewModDocSubTRN - Set_Controls", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModModDocSubTRNException
        End Try
    End Sub
    ''' <summary>
    ''' Fills ds from TB_CorporateType and binds it to the combo, showing CorporateType with ID as
    ''' the value.
    ''' </summary>
    Private Sub Set_MultiColumnCC_Business()
        Dim cnn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Try
            cnn.ConnectionString = gstrCon
            da.SelectCommand = New OleDbCommand("SELECT ID, CorporateCD, CorporateType,CorporateTypeKana,ShortNM FROM TB_CorporateType", cnn)
            da.Fill(ds)
            Dim dt As DataTable = ds.Tables(0)
            ' The inserted blank row (ID 0, empty names) lets the user choose no corporate type;
            ' saving then stores type 0.
            Dim nr As DataRow = dt.NewRow
            nr("ID") = 0
            nr("CorporateCD") = 0
            nr("CorporateType") = ""
            nr("CorporateTypeKana") = ""
            nr("ShortNM") = ""
            dt.Rows.InsertAt(nr, 0)
            cmbCorporateType.DataSource = dt
            cmbCorporateType.DisplayMember = "CorporateType"
            cmbCorporateType.ValueMember = "ID"
            ' In edit mode the stored type ID from Yobi1 is selected, and in add mode the
            ' company's current type. CInt throws on a null Yobi1, which makes Load close the
            ' form.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                cmbCorporateType.SelectedValue = CInt(mds.Tables(0).Rows(0)("Yobi1"))
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                cmbCorporateType.SelectedValue = oldds.Tables(0).Rows(0)("CorporateType")
            End If
        Catch ex As Exception
            'ここにエラー発生時の処理
            gErrMsg("frmNewModDocSubTRN - Set_MultiColumnCC_Business", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModModDocSubTRNException
        Finally
            cnn.Dispose()
            da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the sub row, refreshes the parent row's UpdateDate and, when intMsgResult is Yes,
    ''' overwrites the company's name data, then closes the form.
    ''' </summary>
    Private Sub updateExec(ByVal intMsgResult As Integer)
        Try
            Dim clsDB As New clsDatabase
            Dim strSQLs As String
            ' Edit updates the row with ID mlngSubCD. Add inserts a new row, and only the insert
            ' sets AddDate.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                strSQLs = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note,
                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,Yobi5=@Yobi5,Yobi6=@Yobi6,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry,
                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg
                                                       where ID=@ID"
            Else
                strSQLs = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) 
                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@Yobi5,@Yobi6,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
            End If
            Dim strBefModTRN As String
            Dim strBefModTRNKana As String
            Dim strAftModTRN As String
            Dim strAftModTRNKana As String
            ' In edit mode the before values are kept as first saved, so later changes to the
            ' company's data do not alter them. In add mode they are composed from oldds.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then

                strBefModTRN = mds.Tables(0).Rows(0)("BefMod")
                strBefModTRNKana = mds.Tables(0).Rows(0)("Yobi6")
            Else
                strBefModTRN = Set_AddCorporateType(1)
                strBefModTRNKana = Set_AddCorporateType(2)
            End If
            ' The after values are always recomposed from the current screen input.
            strAftModTRN = Set_AddCorporateType(3)
            strAftModTRNKana = Set_AddCorporateType(4)

            Dim sqlParameColl As New List(Of SqlClient.SqlParameter)()
            ' Parameters are added by name, so their order does not have to follow the SQL.
            If mintEventValue = clsCommon.enmBtnEvent._Add Then sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 1
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value
            ' Submit is fixed to "商号の変更" for every row this form writes.
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@Submit", SqlDbType.NVarChar)).Value = "商号の変更"
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = strBefModTRN
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = strAftModTRN
            ' Uses the typed date when it parses and otherwise falls back to the current time.
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@ModDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDate.Text), txtModDate.Text, DateTime.Now)
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@Note", SqlDbType.NVarChar)).Value = String.Empty
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = DateTime.Now
            ' Yobi1 stores the selected type ID, or 0 when nothing is selected.
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = IIf(cmbCorporateType.SelectedValue = Nothing, 0, cmbCorporateType.SelectedValue)
            ' Yobi2 records which radio is checked: 1 for radPos1 and 2 for radPos2. Set_Controls
            ' reads it back on edit.
            If radPos1.Checked Then sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = Convert.ToInt16(1)
            If radPos2.Checked Then sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = Convert.ToInt16(2)
            ' The bare name and kana are stored as well as the composed strings, so an edit can
            ' show the raw input again.
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = txtAfterTRN.Text
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = txtAfterTRNKana.Text
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@Yobi5", SqlDbType.NVarChar)).Value = strAftModTRNKana
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@Yobi6", SqlDbType.NVarChar)).Value = strBefModTRNKana
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = DBNull.Value
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngAttachCD
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value
            ' The statement runs through clsDatabase. Any failure is reported and rethrown as
            ' NewModModDocSubTRNException, so the form stays open.
            clsDB.ExecuteScalar(strSQLs, sqlParameColl)
            ' Marks the parent document, identified by mlngAttachCD, as updated whenever one of
            ' its sub rows is saved.
            strSQLs = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"
            sqlParameColl.Clear()
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngAttachCD
            sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
            clsDB.ExecuteScalar(strSQLs, sqlParameColl)
        Catch ex As NewModModDocSubTRNException
        Catch ex As DBConcurrencyException
            gErrMsg("frmNewModDocSubTRN - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModModDocSubTRNException
        Catch ex As Exception
            gErrMsg("frmNewModDocSubTRN - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModModDocSubTRNException
        End Try

        ' Only the Yes answer pushes the new name into TB_CompanyInfo. Errors here are reported
        ' but not rethrown, so the form still closes.
        If intMsgResult = MsgBoxResult.Yes Then
            Try
                Dim clsDB As New clsDatabase
                Dim strSQLs As String
                ' The company's stored name becomes the bare typed name and kana, not the composed
                ' strings; the type and position go into their own columns.
                strSQLs = "update TB_CompanyInfo set TRN=@TRN,TRNKana=@TRNKana,CorporateType=@CorporateType,CorporateTypePos=@CorporateTypePos where CompanyCD=@CompanyCD"
                Dim sqlParameColl As New List(Of SqlClient.SqlParameter)()
                sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@TRN", SqlDbType.NVarChar)).Value = txtAfterTRN.Text
                sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@TRNKana", SqlDbType.NVarChar)).Value = txtAfterTRNKana.Text
                ' Stores 0 as the type when the combo has no selection, matching the fallback used
                ' for Yobi1.
                If Not (cmbCorporateType.SelectedValue = Nothing) Then
                    sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@CorporateType", SqlDbType.Int)).Value = cmbCorporateType.SelectedValue
                Else
                    sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@CorporateType", SqlDbType.Int)).Value = 0
                End If
                ' As with Yobi2, 1 stands for radPos1 and 2 for radPos2.
                If radPos1.Checked Then sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@CorporateTypePos", SqlDbType.Int)).Value = Convert.ToInt16(1)
                If radPos2.Checked Then sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@CorporateTypePos", SqlDbType.Int)).Value = Convert.ToInt16(2)

                sqlParameColl.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                clsDB.ExecuteScalar(strSQLs, sqlParameColl)
            Catch ex As NewModModDocSubTRNException
            Catch ex As DBConcurrencyException
                gErrMsg("frmNewModDocSubTRN - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
            Catch ex As Exception
                gErrMsg("frmNewModDocSubTRN - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
            End Try
        End If
        ' Reached after the sub row is saved, whether or not the company update succeeded.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Used to stop loading or saving once an error has been reported. The catch in Load then
    ''' closes the form; a failed save leaves it open.
    ''' </summary>
    Private Class NewModModDocSubTRNException
        Inherits ApplicationException
        ''' <summary>
        ''' The parameterless constructor is the one the form uses; the message is not needed
        ''' because errors are reported before the throw.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, _
                ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
End Class
