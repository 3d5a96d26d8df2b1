' Edits or adds one row of TB_NewModModDocSub that records a trade name (TRN) change and license
' numbers, then stamps UpdateDate on the parent TB_NewModModDocMain row. The caller sets btnEvent,
' pAttachCD, pSubCD and pStaffCD before showing the form, because Load reads them at once. On
' Load, Set_SubData either reads the existing sub row (edit mode, via Set_OfficeMst) or prefills
' the new values from the company's current row (add mode, via Set_OldTRN and TrnEditAldevo).
' Saving goes through updateExec, which runs a parameterized update or insert through clsDatabase.
' Every helper reports its error with gErrMsg and then throws the private exception, which callers
' rethrow unchanged so each failure is shown once.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Aldevo.Extensions

Public Class frmEditChiefChangeNoticeMatters

#Region "定数"
    ''' <summary>
    ''' Marker exception meaning "already reported": callers catch it by type and rethrow or close,
    ''' and they never call gErrMsg for it again.
    ''' </summary>
    Private Class EditChiefChangeNoticeMattersException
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
#End Region

#Region "インスタンス変数"
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    ''' <summary>
    ''' mds holds the sub row read by ID in edit mode, and dsOldTRN holds the company row read in
    ''' add mode; each is cleared before it is filled, so a repeated fill does not stack rows.
    ''' </summary>
    Private mds As New DataSet
    Private ds As New DataSet
    Private dsOldTRN As New DataSet
    Private dsOfficeInfo As New DataSet
    Private mdrvOfficeMst As DataRowView
    Private mblnLoad As Boolean = True
    Private mobjCentralOfficeCD As Object

    Private mlngAttachCD As Long

    Private Const HENKOU_LINE As String = "────────────"

    ''' <summary>
    ''' Base SELECTs; each call site appends its own WHERE clause with the key concatenated as a
    ''' number.
    ''' </summary>
    Private mstrNewModDocSQL As String = "SELECT * From TB_NewModModDocSub"
    Private mstrTRNSQL As String = "SELECT TRN,LicenseNumber1,LicenseNumber2,LicenseNumber3,CorporatePrivate,CorporateType,CorporateTypePos From TB_CompanyInfo"

    ''' <summary>
    ''' Selects edit or add mode. At load, any value other than _Edit or _Add leaves the fields
    ''' blank, and on save every non-_Edit value takes the insert path.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent
    ''' <summary>
    ''' Parent main-row ID: saved as AttachCD and used as the key when stamping the parent's
    ''' UpdateDate; mlngSubCD is the sub row's own ID.
    ''' </summary>
    Private mlngMainAttachCD As Long
    Private mlngSubCD As Long

    ''' <summary>
    ''' Held as a String despite the prefix; pStaffCD converts the Long with CStr, and the value is
    ''' saved into Yobi1.
    ''' </summary>
    Private mlngStaffCD As String

#End Region

#Region "プロパティ"
    ''' <summary>
    ''' These setters only store values; they must run before the form loads, since Set_SubData and
    ''' updateExec read the fields directly.
    ''' </summary>
    Public WriteOnly Property btnEvent As clsCommon.enmBtnEvent
        Set(value As clsCommon.enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

    Public WriteOnly Property pAttachCD As Long
        Set(value As Long)
            mlngMainAttachCD = value
        End Set
    End Property

    Public WriteOnly Property pSubCD As Long
        Set(value As Long)
            mlngSubCD = value
        End Set
    End Property

    Public WriteOnly Property pStaffCD As Long
        Set(value As Long)
            mlngStaffCD = CStr(value)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Any failure during loading reaches here as the marker exception or another exception and
    ''' closes the form. KeyPreview is turned on only after the data is in place, so the form's
    ''' KeyDown sees keys before the text boxes do.
    ''' </summary>
    Private Sub frmEditChiefChangeNoticeMatters_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try

            Set_SubData()

            Me.KeyPreview = True
            mblnLoad = False
        Catch ex As EditChiefChangeNoticeMattersException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmEditChiefChangeNoticeMatters - frmEditChiefChangeNoticeMatters_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills mds with the TB_NewModModDocSub rows whose ID equals mlngSubCD. The inner catch
    ''' reports database errors, and the outer catch passes the marker through untouched so the
    ''' message is not shown twice.
    ''' </summary>
    Private Sub Set_OfficeMst()
        Const FUNCTION_NAME As String = "Set_OfficeMst"
        Try
            Using con As New OleDbConnection, da As New OleDbDataAdapter
                Try
                    mds.Clear()
                    con.ConnectionString = gstrCon
                    da.SelectCommand = New OleDbCommand(mstrNewModDocSQL & " WHERE ID=" & mlngSubCD, con)
                    da.Fill(mds)
                Catch ex As Exception
                    gErrMsg("frmEditChiefChangeNoticeMatters - " & FUNCTION_NAME, ex.StackTrace, enmErrMsg.errStop, "")
                    Throw New EditChiefChangeNoticeMattersException()
                End Try
            End Using
        Catch ex As EditChiefChangeNoticeMattersException
            Throw
        Catch ex As Exception
            gErrMsg("frmEditChiefChangeNoticeMatters - " & FUNCTION_NAME, ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditChiefChangeNoticeMattersException()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as Set_OfficeMst, but it reads the current TRN, the license numbers and the
    ''' corporate type settings of the logged-in company into dsOldTRN.
    ''' </summary>
    Private Sub Set_OldTRN()
        Const FUNCTION_NAME As String = "Set_OfficeMst"
        Try
            Using con As New OleDbConnection, da As New OleDbDataAdapter
                Try
                    dsOldTRN.Clear()
                    con.ConnectionString = gstrCon
                    da.SelectCommand = New OleDbCommand(mstrTRNSQL & " WHERE CompanyCD=" & gCompanyInfo.lngCompanyCD, con)
                    da.Fill(dsOldTRN)
                Catch ex As Exception
                    gErrMsg("frmEditChiefChangeNoticeMatters - " & FUNCTION_NAME, ex.StackTrace, enmErrMsg.errStop, "")
                    Throw New EditChiefChangeNoticeMattersException()
                End Try
            End Using
        Catch ex As EditChiefChangeNoticeMattersException
            Throw
        Catch ex As Exception
            gErrMsg("frmEditChiefChangeNoticeMatters - " & FUNCTION_NAME, ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditChiefChangeNoticeMattersException()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the text boxes according to the mode. An empty result set makes Rows(0) throw; the
    ''' generic catch reports that and converts it into the marker, so Load closes the form.
    ''' </summary>
    Private Sub Set_SubData()
        Try

            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Set_OfficeMst()
                ' Null dates leave the boxes as designed; dates that are present are shown with
                ' the current culture's long date format.
                If IsDBNull(mds.Tables(0).Rows(0).Item("EntryDate")) = False Then
                    With CDate(mds.Tables(0).Rows(0).Item("EntryDate"))
                        txtModDateBef.Text = .ToLongDateString
                    End With
                End If

                If IsDBNull(mds.Tables(0).Rows(0).Item("ModDate")) = False Then
                    With CDate(mds.Tables(0).Rows(0).Item("ModDate"))
                        txtModDate.Text = .ToLongDateString
                    End With
                End If

                ' Column mapping kept in step with updateExec: BefMod/AftMod are the old and new
                ' TRN, Yobi2-4 are the old license numbers and Yobi5-7 are the new ones.
                txtOldTRN.Text = CStr(mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("BefMod")))
                txtTRN.Text = CStr(mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("AftMod")))
                txtOldLicenseNumber1.Text = CStr(mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("Yobi2")))
                txtOldLicenseNumber2.Text = CStr(mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("Yobi3")))
                txtOldLicenseNumber3.Text = CStr(mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("Yobi4")))
                txtLicenseNumber1.Text = CStr(mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("Yobi5")))
                txtLicenseNumber2.Text = CStr(mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("Yobi6")))
                txtLicenseNumber3.Text = CStr(mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("Yobi7")))

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then

                ' In add mode the "old" boxes stay empty, the change date defaults to today, and
                ' the "new" boxes start from the company's current values.
                Set_OldTRN()
                txtModDate.Text = Date.Today.ToLongDateString
                Dim Trn As String = String.Empty
                ' A null CorporatePrivate becomes "" through Nz, and CDbl("") throws; that
                ' exception ends in the generic catch and closes the form. A value of 1 formats
                ' the name with its corporate type, and any other number uses the raw TRN.
                If CDbl(Nz(dsOldTRN.Tables(0).Rows(0).Item("CorporatePrivate"), "")) = 1 Then
                    Trn = TrnEditAldevo(Nz(dsOldTRN.Tables(0).Rows(0).Item("TRN")), CInt(Nz(dsOldTRN.Tables(0).Rows(0).Item("CorporateType"), 0)), CInt(Nz(dsOldTRN.Tables(0).Rows(0).Item("CorporateTypePos"), 1)), 1)
                Else
                    Trn = Nz(dsOldTRN.Tables(0).Rows(0).Item("TRN"), "")
                End If

                txtTRN.Text = Trn
                txtLicenseNumber1.Text = CStr(mclsCP.gvarNullToEmpty(dsOldTRN.Tables(0).Rows(0).Item("LicenseNumber1")))
                txtLicenseNumber2.Text = CStr(mclsCP.gvarNullToEmpty(dsOldTRN.Tables(0).Rows(0).Item("LicenseNumber2")))
                txtLicenseNumber3.Text = CStr(mclsCP.gvarNullToEmpty(dsOldTRN.Tables(0).Rows(0).Item("LicenseNumber3")))

            Else


            End If

        Catch ex As EditChiefChangeNoticeMattersException
            Throw
        Catch ex As Exception
            gErrMsg("frmEditChiefChangeNoticeMatters - Set_SubData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditChiefChangeNoticeMattersException()
        End Try
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so that it moves focus to the next control. Errors here are
    ''' reported with errResumeNext and the form stays open.
    ''' </summary>
    Private Sub frmEditChiefChangeNoticeMatters_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Try

            ' Space on either date box opens the date builder. SuppressKeyPress is set so the space is not
            ' typed into the box.
            If e.KeyCode = Keys.Space And (txtModDate.Focused = True Or txtModDateBef.Focused = True) Then
                e.Handled = True
                e.SuppressKeyPress = True
                Dim txtTarget As TextBox = txtModDate
                If txtModDateBef.Focused = True Then txtTarget = txtModDateBef
                ' Opens the shared date builder on whichever date box has focus; the builder is
                ' expected to write its result back into that box.
                Call mclsCP.Set_DateBuilder(txtTarget, clsCommon.DateBuilderModeEnum._BirthDate, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
                Exit Sub
            End If

        Catch ex As Exception
            gErrMsg("frmEditChiefChangeNoticeMatters - frmEditChiefChangeNoticeMatters_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' A click on either date box opens the same builder that Space does.
    ''' </summary>
    Private Sub txtModDate_Click(sender As Object, e As EventArgs) Handles txtModDate.Click
        Call mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum._BirthDate, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub txtModDateBef_Click(sender As Object, e As EventArgs) Handles txtModDateBef.Click
        Call mclsCP.Set_DateBuilder(txtModDateBef, clsCommon.DateBuilderModeEnum._BirthDate, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Dim intMsgResult As Integer
        Try

            ' When the SubSerial registry value is non-empty, the form closes without saving
            ' anything.
            If Registry.GetValue(String.Concat(gRegKeyBase, "\Serial\"), "SubSerial", String.Empty) <> String.Empty Then
                Me.Close()
            Else
                ' updateExec reports its own errors and throws EditChiefChangeNoticeMattersException,
                ' so the dialog closes here only after a successful save.
                updateExec(intMsgResult)

                Me.Close()
            End If
        Catch ex As EditChiefChangeNoticeMattersException
        Catch ex As Exception
            gErrMsg("frmEditChiefChangeNoticeMatters - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Closes only when the user confirms the question; otherwise the form and its edits stay
        ' open.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes the sub row, then stamps the parent row, as two separate ExecuteScalar calls.
    ''' Failures are reported inside and rethrown as the marker, so cmdSaveClose_Click skips its own
    ''' Close.
    ''' </summary>
    Private Sub updateExec(intMsgResult As Integer)
        Try
            Try
                Dim sqlDB As New clsDatabase
                Dim strSQL As String
                If (mintEventValue = clsCommon.enmBtnEvent._Edit) Then
                    strSQL = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note,
                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,Yobi5=@Yobi5,Yobi6=@Yobi6,Yobi7=@Yobi7,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry,
                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg
                                                       where ID=@ID"

                Else
                    strSQL = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,Yobi7,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) 
                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@Yobi5,@Yobi6,@Yobi7,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"

                End If

                Dim paramList As New List(Of SqlParameter)

                ' AddDate is bound only for inserts; @ID is always added, but only the update text
                ' refers to it.
                If mintEventValue <> clsCommon.enmBtnEvent._Edit Then
                    paramList.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
                End If
                paramList.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now

                paramList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
                paramList.AddSqlParameter(New SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 34
                paramList.AddSqlParameter(New SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value

                '20210723
                paramList.AddSqlParameter(New SqlParameter("@Submit", SqlDbType.NVarChar)).Value = "宅地建物取引業者に関する事項"


                paramList.AddSqlParameter(New SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = txtOldTRN.Text
                paramList.AddSqlParameter(New SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = txtTRN.Text

                ' If the text parses as a date, the raw string is passed and converted by the
                ' parameter; if not, the current time is saved. Note stores the unparsed text of
                ' txtModDateBef as it stands.
                paramList.AddSqlParameter(New SqlParameter("@ModDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDate.Text) = True, txtModDate.Text, DateTime.Now)
                paramList.AddSqlParameter(New SqlParameter("@Note", SqlDbType.NVarChar)).Value = txtModDateBef.Text
                paramList.AddSqlParameter(New SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDateBef.Text) = True, txtModDateBef.Text, DateTime.Now)

                ' Staff code captured through pStaffCD.
                paramList.AddSqlParameter(New SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = mlngStaffCD

                '旧免許証番号
                paramList.AddSqlParameter(New SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = txtOldLicenseNumber1.Text
                paramList.AddSqlParameter(New SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = txtOldLicenseNumber2.Text
                paramList.AddSqlParameter(New SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = txtOldLicenseNumber3.Text

                '免許証番号
                paramList.AddSqlParameter(New SqlParameter("@Yobi5", SqlDbType.NVarChar)).Value = txtLicenseNumber1.Text
                paramList.AddSqlParameter(New SqlParameter("@Yobi6", SqlDbType.NVarChar)).Value = txtLicenseNumber2.Text
                paramList.AddSqlParameter(New SqlParameter("@Yobi7", SqlDbType.NVarChar)).Value = txtLicenseNumber3.Text

                paramList.AddSqlParameter(New SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
                paramList.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                paramList.AddSqlParameter(New SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value
                paramList.AddSqlParameter(New SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = DBNull.Value
                paramList.AddSqlParameter(New SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngMainAttachCD
                paramList.AddSqlParameter(New SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
                paramList.AddSqlParameter(New SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
                paramList.AddSqlParameter(New SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value

                '実行
                sqlDB.ExecuteScalar(strSQL, paramList)

                ' Stamps the parent document so that its UpdateDate reflects this sub-row edit;
                ' the list is cleared first so that only @ID and @UpdateDate are bound.
                strSQL = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"

                paramList.Clear()
                paramList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngMainAttachCD
                paramList.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now

                '実行
                sqlDB.ExecuteScalar(strSQL, paramList)

                Me.Close()

            Catch ex As EditChiefChangeNoticeMattersException
            Catch ex As DBConcurrencyException
                ' Concurrency failures get the shared concurrency text in front of the stack
                ' trace; other errors show the trace alone.
                gErrMsg("frmEditChiefChangeNoticeMatters - cmdSaveClose_Click", gstrDBConcurrencyException & vbNewLine & ex.StackTrace, enmErrMsg.errStop, "")
                Throw New EditChiefChangeNoticeMattersException()
            Catch ex As Exception
                gErrMsg("frmEditChiefChangeNoticeMatters - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New EditChiefChangeNoticeMattersException()
            End Try

        Catch ex As EditChiefChangeNoticeMattersException
            Throw
        Catch ex As Exception
            ' Only errors from outside the inner Try reach this catch, and they are reported
            ' without being rethrown.
            gErrMsg("frmEditChiefChangeNoticeMatters - entryExec", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns TRN decorated with its corporate type from TB_CorporateType. NorS picks the column:
    ''' 1 CorporateType, 2 CorporateTypeKana, anything else ShortNM. NorS 1 and 2 join with a
    ''' full-width space, and other values join with no space. When no type row is found, or
    ''' CorporateType is 0 or 8, TRN is returned as given. Example: NorS 3, position not _Before,
    ''' ShortNM "S", TRN "ABC" gives "ABCS". Fill opens and closes the connection by itself.
    ''' </summary>
    Private Function TrnEditAldevo(TRN As String, CorporateType As Int32, CorporateTypePos As Int32, NorS As Integer) As String
        Dim Con As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds18 As New DataSet
        Dim dt18 As New DataTable

        Dim dv18 As DataView
        Dim TrnJapan As String = ""
        Dim TrnShort As String = ""


        Con.ConnectionString = gstrCon

        strSQL = "Select * From TB_CorporateType Where CorporateCD=" & CorporateType
        da.SelectCommand = New OleDbCommand(strSQL, Con)
        ds18.Clear()
        da.Fill(ds18)
        dt18 = ds18.Tables(0)
        dv18 = dt18.DefaultView
        If dv18.Count = 0 Then

            TrnJapan = TRN

        Else
            'TB_CorporateType
            If NorS = 1 Then
                ' A null column becomes "" through Nz, so the result is TRN plus the separator
                ' alone.
                TrnShort = Nz(dv18(0)("CorporateType"), Nothing)
            ElseIf NorS = 2 Then
                TrnShort = Nz(dv18(0)("CorporateTypeKana"), Nothing)
            Else
                TrnShort = Nz(dv18(0)("ShortNM"), Nothing)

            End If

            If NorS = 1 Or NorS = 2 Then
                If CorporateTypePos = clsCommon.enmCorporateTypePos._Before Then
                    TrnJapan = TrnShort & "　" & TRN

                Else
                    TrnJapan = TRN & "　" & TrnShort

                End If
            Else
                If CorporateTypePos = clsCommon.enmCorporateTypePos._Before Then
                    TrnJapan = TrnShort & TRN

                Else
                    TrnJapan = TRN & TrnShort

                End If
            End If


            If CorporateType = 0 Or CorporateType = 8 Then
                TrnJapan = TRN
            Else

            End If
        End If


        Return TrnJapan

    End Function

    ''' <summary>
    ''' Returns Value.ToString, or ValueIfNull as a string when Value is DBNull or Nothing; an
    ''' omitted fallback gives "". Example: Nz(DBNull.Value, 0) gives "0", and Nz(5) gives "5".
    ''' </summary>
    Public Shared Function Nz(ByVal Value As Object, Optional ByVal ValueIfNull As Object = Nothing) As String
        '
        ' 引数をチェックして、Null値、Empty、DBNull.Valueなら空白を返す
        '
        Dim _Str As String = ""
        Dim _Value As Object
        _Str = ""

        If ValueIfNull Is Nothing Then
            _Value = Space(0)
        Else
            _Value = ValueIfNull
        End If


        If IsDBNull(Value) Or Value Is Nothing Then
            'NULLの場合は空白を返す
            _Str = CStr(_Value)
        Else
            'NULLでない場合は文字列の値を返す
            _Str = Value.ToString
        End If

        Return _Str
    End Function

    ''' <summary>
    ''' These event handlers are empty and have no effect.
    ''' </summary>
    Private Sub txtModDate_TextChanged(sender As Object, e As EventArgs) Handles txtModDate.TextChanged

    End Sub

    Private Sub txtOldLicenseNumber2_TextChanged(sender As Object, e As EventArgs) Handles txtLicenseNumber2.TextChanged

    End Sub

    Private Sub txtTRN_TextChanged(sender As Object, e As EventArgs) Handles txtTRN.TextChanged

    End Sub

    Private Sub txtOldLicenseNumber3_TextChanged(sender As Object, e As EventArgs) Handles txtLicenseNumber3.TextChanged

    End Sub

    Private Sub txtLicenseNumber1_TextChanged(sender As Object, e As EventArgs) Handles txtLicenseNumber1.TextChanged

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    Private Sub panFullTimeFlg_Paint(sender As Object, e As PaintEventArgs) Handles panFullTimeFlg.Paint

    End Sub
End Class
