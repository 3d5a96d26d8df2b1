' For each company ticked in the grid, copies its data between two stores: the company row, its
' offices, and its staff. Rows are read with OleDb from the T_ tables into form-level datasets,
' then written as parameterised INSERTs into the TB_ tables through clsDatabase. Each copied row
' gets a fresh code from GetCompanyCD, GetOfficeCD or GetStaffCD, and a code of 0 from any of them
' ends the import. The company is inserted before its offices, and each office before its staff,
' because the new company code and new office code are written into the child rows. Staff are
' copied in three passes: by source office, then with OfficeCD 0, then with a null OfficeCD.
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization
Imports Aldevo.Extensions
Partial Public Class frmApplyNetConvert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import on the UI thread. Each ticked grid row is handled completely (company,
    ''' offices, every staff pass) before the next ticked row is read.
    ''' </summary>
    Private Sub cmdSelectImport_Click(sender As Object, e As EventArgs) Handles cmdSelectImport.Click
        ' The confirmation is asked only when mblnAll is False; when it is True the import starts
        ' without asking. If the user declines, gMsgbox returns False and nothing is read or
        ' written.
        If Not mblnAll Then
            If Not gMsgbox(enmMsgbox.msgQuestion, "選択したデータをインポートします。" & vbNewLine & "現在入力されている既存のデータ上書きされず、追加されます。" & vbNewLine & "よろしいですか？",
        "選択したテーブルをインポート") Then
                'INSERT開始確認
                Exit Sub
            End If
        End If

        ' The wait cursor is set before backUp so that it shows during that call too; Finally
        ' restores the default cursor on every exit path inside the Try.
        Me.Cursor = Cursors.WaitCursor

        gLog("mblnBuild2Conv-インポート開始-")
        ' backUp runs before the source connection is opened, so it finishes before any source row
        ' is read or any target row is inserted.
        backUp()
        Dim strSQL = String.Empty
        Dim tarns As System.Data.OleDb.OleDbTransaction = Nothing

        Me.Cursor = Cursors.WaitCursor
        Dim strQuery As String = String.Empty '照会用
        Dim strAppHantei As String = String.Empty
        Dim lvCulture As CultureInfo
        lvCulture = CultureInfo.CreateSpecificCulture("ja-JP")
        lvCulture.DateTimeFormat.Calendar = New GregorianCalendar()

        ' This one OleDb connection serves every SELECT in the loop, for all companies. Inserts do
        ' not use it; they go through clsDatabase. Finally closes it on normal completion, on an
        ' early Exit Sub, or after an exception.
        Dim cn As New OleDbConnection(gstrCon)
        cn.Open()
        ' Declared outside the Try so the Catch block can name the company being processed when an
        ' error occurs.
        Dim intCustomerNo As Integer = 0
        Try
            Dim gdblCompanyCD As Long = 0

            Dim strGyosyaNM = String.Empty
            With dgvCompanyInfo.Rows
                ' Column 0 of the grid holds the tick box and column 1 holds the source company
                ' code. Unticked rows are skipped, so the order of the grid is the order of the
                ' import.
                For M = 0 To dgvCompanyInfo.Rows.Count - 1 Step 1
                    If Not CBool(.Item(M).Cells(0).Value) Then
                        Continue For
                    End If
                    ' Assigned first for each ticked row, so an exception anywhere later in this
                    ' iteration is reported with this company's code.
                    intCustomerNo = .Item(M).Cells(1).Value

                    ' A new adapter is created for each company and reused for the office query
                    ' and all staff queries of that company. Only its SelectCommand is swapped
                    ' each time. It is disposed at the end of the iteration.
                    Dim da As New OleDb.OleDbDataAdapter
                    ' The source code is concatenated into the SQL text rather than passed as a
                    ' parameter. It comes from the grid's code column, not from free text.
                    strGyosyaNM = "SELECT * FROM T_CompanyInfo WHERE CompanyCD = " & intCustomerNo

                    da.SelectCommand = New OleDb.OleDbCommand(strGyosyaNM, cn)
                    ' Fill adds rows to whatever the dataset already holds. Clearing first keeps
                    ' rows from the previous company out of the view, so dvApply(0) below is this
                    ' company's row.
                    mdsApply.Clear()
                    da.Fill(mdsApply)

                    With mdsApply.Tables(0)
                        dvApply = .DefaultView
                    End With
                    ' If the source has no row for this code, nothing is inserted for the company
                    ' and its offices and staff are not read either.
                    If dvApply.Count <= 0 Then
                        Continue For
                    End If

                    'MAX値を取得する
                    Dim intCompanyCD As Long = GetCompanyCD(tarns, cn)
                    ' GetCompanyCD is given the connection and an unset transaction object. A
                    ' result of 0 ends the whole import at once. Companies already inserted, and
                    ' rows inserted earlier, stay; Finally still closes the connection and
                    ' restores the cursor, but the completion message is not shown.
                    If intCompanyCD = 0 Then
                        Exit Sub
                    End If

                    Dim clsSQL As New clsDatabase

                    ' The column list and the VALUES list must stay in the same order, and each
                    ' @name must have a matching entry in lstParameters. Adding a column means
                    ' adding it in all three places.
                    Dim strCompanySQL As String =
                    "INSERT INTO TB_CompanyInfo (CompanyCD,CustomerLv,CorporatePrivate,
                                                            CorporateType,CorporateTypePos,TRN,CompanyNM,DaihyouExecutive,
                                                            DaihyouNM,DaihyouKana,OfficeCityCD,OfficeAddress,ZipCD,Address1,
                                                            Address2,Shihonkin,FormationDate,KessanDate,InitiationDate,Address1Kana,
                                                            Address2Kana,DelFlg,MailAddress,TRNKana,Tel,Fax,
                                                            UserStaffCD,ClosedFlg,CurUnit,LicenseHoldersCD,
                                                            AfterLicenseHoldersCD) VALUES (@CompanyCD,@CustomerLv,@CorporatePrivate,@CorporateType,@CorporateTypePos,@TRN,@CompanyNM,@DaihyouExecutive,@DaihyouNM,@DaihyouKana,@OfficeCityCD,@OfficeAddress,@ZipCD,@Address1,@Address2,@Shihonkin,@FormationDate,@KessanDate,@InitiationDate,@Address1Kana,@Address2Kana,@DelFlg,@MailAddress,@TRNKana,@Tel,@Fax,@UserStaffCD,@ClosedFlg,@CurUnit,@LicenseHoldersCD,@AfterLicenseHoldersCD)"
                    Dim lstParameters As New List(Of SqlParameter)

                    ' Only the first row of the company query is copied. The new code replaces the
                    ' source code; the source code is used only to look up the source rows.
                    lstParameters.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = intCompanyCD
                    ' Text columns go through gvarNullToEmpty, while numeric and bit columns go
                    ' through gvarNullToZero, so database nulls in the source are not passed on as
                    ' they are for these fields.
                    lstParameters.AddSqlParameter(New SqlParameter("@CustomerLv", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("CustomerLv"))
                    lstParameters.AddSqlParameter(New SqlParameter("@CorporatePrivate", SqlDbType.Int)).Value = mclsCP.gvarNullToZero(dvApply(0).Item("CorporatePrivate"))
                    lstParameters.AddSqlParameter(New SqlParameter("@CorporateType", SqlDbType.Int)).Value = mclsCP.gvarNullToZero(dvApply(0).Item("CorporateType"))
                    lstParameters.AddSqlParameter(New SqlParameter("@CorporateTypePos", SqlDbType.Int)).Value = mclsCP.gvarNullToZero(dvApply(0).Item("CorporateTypePos"))
                    lstParameters.AddSqlParameter(New SqlParameter("@TRN", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("TRN"))
                    lstParameters.AddSqlParameter(New SqlParameter("@CompanyNM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("CompanyNM"))
                    lstParameters.AddSqlParameter(New SqlParameter("@DaihyouExecutive", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("DaihyouExecutive"))
                    lstParameters.AddSqlParameter(New SqlParameter("@DaihyouNM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("DaihyouNM"))
                    lstParameters.AddSqlParameter(New SqlParameter("@DaihyouKana", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("DaihyouKana"))
                    lstParameters.AddSqlParameter(New SqlParameter("@OfficeCityCD", SqlDbType.Int)).Value = mclsCP.gvarNullToZero(dvApply(0).Item("OfficeCityCD"))
                    lstParameters.AddSqlParameter(New SqlParameter("@OfficeAddress", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("OfficeAddress"))
                    lstParameters.AddSqlParameter(New SqlParameter("@ZipCD", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("ZipCD"))
                    lstParameters.AddSqlParameter(New SqlParameter("@Address1", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("Address1"))
                    lstParameters.AddSqlParameter(New SqlParameter("@Address2", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("Address2"))
                    ' Shihonkin is sent as Money, so the source value must convert to a decimal
                    ' amount.
                    lstParameters.AddSqlParameter(New SqlParameter("@Shihonkin", SqlDbType.Money)).Value = mclsCP.gvarNullToZero(dvApply(0).Item("Shihonkin"))
                    ' Dates are checked with IsDate and not by null helpers. Example: a DBNull or
                    ' non-date value makes IsDate False, so DBNull.Value is sent and the target
                    ' column is left null; a valid date is passed through unchanged. IIf evaluates
                    ' both arms, which is harmless here because both are plain reads.
                    lstParameters.AddSqlParameter(New SqlParameter("@FormationDate", SqlDbType.DateTime)).Value = IIf(IsDate(dvApply(0).Item("FormationDate")), dvApply(0).Item("FormationDate"), DBNull.Value)
                    lstParameters.AddSqlParameter(New SqlParameter("@KessanDate", SqlDbType.DateTime)).Value = IIf(IsDate(dvApply(0).Item("KessanDate")), dvApply(0).Item("KessanDate"), DBNull.Value)
                    lstParameters.AddSqlParameter(New SqlParameter("@InitiationDate", SqlDbType.DateTime)).Value = IIf(IsDate(dvApply(0).Item("InitiationDate")), dvApply(0).Item("InitiationDate"), DBNull.Value)
                    lstParameters.AddSqlParameter(New SqlParameter("@Address1Kana", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("Address1Kana"))
                    lstParameters.AddSqlParameter(New SqlParameter("@Address2Kana", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("Address2Kana"))
                    lstParameters.AddSqlParameter(New SqlParameter("@DelFlg", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("DelFlg"))
                    lstParameters.AddSqlParameter(New SqlParameter("@MailAddress", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("MailAddress"))
                    lstParameters.AddSqlParameter(New SqlParameter("@TRNKana", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("TRNKana"))
                    lstParameters.AddSqlParameter(New SqlParameter("@Tel", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("Tel"))
                    lstParameters.AddSqlParameter(New SqlParameter("@Fax", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(0).Item("Fax"))
                    ' ClosedFlg is a Bit parameter; a null source flag becomes 0 through
                    ' gvarNullToZero.
                    lstParameters.AddSqlParameter(New SqlParameter("@ClosedFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApply(0).Item("ClosedFlg"))
                    ' UserStaffCD is not copied from the source; every imported company gets the
                    ' current user's staff ID.
                    lstParameters.AddSqlParameter(New SqlParameter("@UserStaffCD", SqlDbType.VarChar)).Value = glngUserStaffID
                    ' CurUnit, LicenseHoldersCD and AfterLicenseHoldersCD are fixed values for
                    ' every imported company, whatever the source row holds.
                    lstParameters.AddSqlParameter(New SqlParameter("@CurUnit", SqlDbType.NVarChar)).Value = "0"
                    lstParameters.AddSqlParameter(New SqlParameter("@LicenseHoldersCD", SqlDbType.Int)).Value = 0
                    lstParameters.AddSqlParameter(New SqlParameter("@AfterLicenseHoldersCD", SqlDbType.Int)).Value = 0
                    ' ExecuteScalar is used to run the INSERT; its return value is not read.
                    clsSQL.ExecuteScalar(strCompanySQL, lstParameters)
                    ' The same parameter list is reused for every following insert. Without this
                    ' Clear, the office insert would carry the company's parameters too, including
                    ' duplicate names such as @ZipCD and @Tel.
                    lstParameters.Clear()

                    Dim strAN As String = String.Empty
                    ' Offices are selected by the source company code, not the new one, because
                    ' the target rows do not exist in the source store.
                    strAN = "SELECT * FROM T_OfficeMst WHERE CompanyCD = " & intCustomerNo

                    da.SelectCommand = New OleDb.OleDbCommand(strAN, cn)
                    ' Same reason as the company dataset: clear before Fill so dvApplyOffice holds
                    ' only this company's offices.
                    mdsApplyOffice.Clear()
                    da.Fill(mdsApplyOffice)

                    With mdsApplyOffice.Tables(0)
                        dvApplyOffice = .DefaultView
                    End With

                    ' One pass per source office. Each office gets its own new code, and its staff
                    ' are copied inside the same pass.
                    For i = 0 To dvApplyOffice.Count - 1

                        ' A new office code is fetched per office row. A result of 0 ends the
                        ' whole import in the same way as a zero company code.
                        Dim intOfficeCD = GetOfficeCD()
                        If intOfficeCD = 0 Then
                            Exit Sub
                        End If

                        ' The source office code is kept because the staff lookup below needs the
                        ' old code, while the inserted rows use the new one. Example: source
                        ' office 12 given new code 57 means staff are selected with OfficeCD = 12
                        ' and written with OfficeCD 57.
                        Dim intSourceOfficeCD As Long = mclsCP.gvarNullToEmpty(dvApplyOffice(i).Item("OfficeCD"))

                        Dim strOfficeSQL As String =
                        "INSERT INTO TB_OfficeMst (BelongCompanyCD,OfficeCD,OfficeNM,CentralOfficeFlg,CityCD,ZipCD,Address1,Address2,Seq,Tel,Fax,OfficeNMKana,OfficeCityCD,OfficeAddress) VALUES (@BelongCompanyCD,@OfficeCD,@OfficeNM,@CentralOfficeFlg,@CityCD,@ZipCD,@Address1,@Address2,@Seq,@Tel,@Fax,@OfficeNMKana,@OfficeCityCD,@OfficeAddress)"

                        ' BelongCompanyCD links the office to the company just inserted. It is
                        ' declared NVarChar although the value is the numeric company code.
                        lstParameters.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.NVarChar)).Value = intCompanyCD
                        lstParameters.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = intOfficeCD
                        lstParameters.AddSqlParameter(New SqlParameter("@OfficeNM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyOffice(i).Item("OfficeNM"))
                        lstParameters.AddSqlParameter(New SqlParameter("@CentralOfficeFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyOffice(i).Item("CentralOfficeFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@CityCD", SqlDbType.Int)).Value = mclsCP.gvarNullToZero(dvApplyOffice(i).Item("CityCD"))
                        lstParameters.AddSqlParameter(New SqlParameter("@ZipCD", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyOffice(i).Item("ZipCD"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Address1", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyOffice(i).Item("Address1"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Address2", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyOffice(i).Item("Address2"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Seq", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyOffice(i).Item("Seq"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Tel", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyOffice(i).Item("Tel"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Fax", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyOffice(i).Item("Fax"))
                        lstParameters.AddSqlParameter(New SqlParameter("@OfficeNMKana", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyOffice(i).Item("OfficeNMKana"))
                        lstParameters.AddSqlParameter(New SqlParameter("@OfficeCityCD", SqlDbType.Int)).Value = mclsCP.gvarNullToZero(dvApplyOffice(i).Item("OfficeCityCD"))
                        lstParameters.AddSqlParameter(New SqlParameter("@OfficeAddress", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyOffice(i).Item("OfficeAddress"))
                        ' The office row is inserted before its staff, so the new office code
                        ' exists in the target before staff rows refer to it.
                        clsSQL.ExecuteScalar(strOfficeSQL, lstParameters)
                        ' Cleared after each office insert for the same reason as after the
                        ' company insert; the staff insert below refills the list.
                        lstParameters.Clear()

                        Dim strS = String.Empty

                        ' Staff for this pass are selected only by the source office code, without
                        ' a company filter.
                        strS = "SELECT * FROM T_StaffMst WHERE OfficeCD = " & intSourceOfficeCD

                        da.SelectCommand = New OleDb.OleDbCommand(strS, cn)
                        ' Cleared before each Fill, because mdsApplyStaff is also reused by the
                        ' two later staff passes of this company.
                        mdsApplyStaff.Clear()
                        da.Fill(mdsApplyStaff)

                        With mdsApplyStaff.Tables(0)
                            dvApplyStaff = .DefaultView
                        End With

                        ' One insert per staff row of this office. Each staff member gets a new
                        ' code from GetStaffCD.
                        For N = 0 To dvApplyStaff.Count - 1

                            ' A staff code of 0 ends the whole import, leaving offices and staff
                            ' already inserted for this company in place.
                            Dim lngStaffCD = GetStaffCD()
                            If lngStaffCD = 0 Then
                                Exit Sub
                            End If

                            Dim strStaffSQL As String =
                        "INSERT INTO TB_StaffMst (BelongCompanyCD,StaffCD,NM,StaffKana,Sex,JobType,EngineerFlg,ExecutiveFlg,FullTimeFlg,FullTimeEngineerFlg,CheifEngineerFlg,ManageAdminFlg,ExecutiveNM,OfficeCD,ZipCD,Address1,Address2,Birthday,Prt,PrtNo,JoinedDate,LeaveDate,EmployeeNo,JoinedNend,Seq,AdviserFlag) VALUES (@BelongCompanyCD,@StaffCD,@NM,@StaffKana,@Sex,@JobType,@EngineerFlg,@ExecutiveFlg,@FullTimeFlg,@FullTimeEngineerFlg,@CheifEngineerFlg,@ManageAdminFlg,@ExecutiveNM,@OfficeCD,@ZipCD,@Address1,@Address2,@Birthday,@Prt,@PrtNo,@JoinedDate,@LeaveDate,@EmployeeNo,@JoinedNend,@Seq,@AdviserFlag)"

                            ' Staff are tied to the new company code, not to the company the
                            ' source row names.
                            lstParameters.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.NVarChar)).Value = intCompanyCD
                            ' Office mapping for staff: a null or 0 source OfficeCD is written as
                            ' 0, and any other value is replaced by the new code of the office
                            ' being copied. Example: source OfficeCD 12 in the pass for new office
                            ' 57 gives 57.
                            If IsDBNull(dvApplyStaff(N).Item("OfficeCD")) Then
                                lstParameters.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = 0
                            Else
                                If dvApplyStaff(N).Item("OfficeCD") = 0 Then
                                    lstParameters.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = 0
                                Else
                                    lstParameters.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = intOfficeCD
                                End If
                            End If
                            ' The staff code comes from GetStaffCD; the source staff code is not
                            ' carried over.
                            lstParameters.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = lngStaffCD
                            lstParameters.AddSqlParameter(New SqlParameter("@NM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("NM"))
                            lstParameters.AddSqlParameter(New SqlParameter("@StaffKana", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("StaffKana"))
                            lstParameters.AddSqlParameter(New SqlParameter("@Sex", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("Sex"))
                            lstParameters.AddSqlParameter(New SqlParameter("@JobType", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("JobType"))
                            lstParameters.AddSqlParameter(New SqlParameter("@EngineerFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(N).Item("EngineerFlg"))
                            lstParameters.AddSqlParameter(New SqlParameter("@ExecutiveFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(N).Item("ExecutiveFlg"))
                            lstParameters.AddSqlParameter(New SqlParameter("@FullTimeFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(N).Item("FullTimeFlg"))
                            lstParameters.AddSqlParameter(New SqlParameter("@FullTimeEngineerFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(N).Item("FullTimeEngineerFlg"))
                            lstParameters.AddSqlParameter(New SqlParameter("@CheifEngineerFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(N).Item("CheifEngineerFlg"))
                            lstParameters.AddSqlParameter(New SqlParameter("@ManageAdminFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(N).Item("ManageAdminFlg"))
                            lstParameters.AddSqlParameter(New SqlParameter("@ExecutiveNM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("ExecutiveNM"))
                            lstParameters.AddSqlParameter(New SqlParameter("@ZipCD", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("ZipCD"))
                            lstParameters.AddSqlParameter(New SqlParameter("@Address1", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("Address1"))
                            lstParameters.AddSqlParameter(New SqlParameter("@Address2", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("Address2"))
                            ' Birthday, JoinedDate, LeaveDate and JoinedNend all use the IsDate
                            ' rule. A value that is not a date becomes DBNull, not an empty string
                            ' or zero.
                            lstParameters.AddSqlParameter(New SqlParameter("@Birthday", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(N).Item("Birthday")), dvApplyStaff(N).Item("Birthday"), DBNull.Value)
                            lstParameters.AddSqlParameter(New SqlParameter("@Prt", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("Prt"))
                            lstParameters.AddSqlParameter(New SqlParameter("@PrtNo", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("PrtNo"))
                            lstParameters.AddSqlParameter(New SqlParameter("@JoinedDate", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(N).Item("JoinedDate")), dvApplyStaff(N).Item("JoinedDate"), DBNull.Value)
                            lstParameters.AddSqlParameter(New SqlParameter("@LeaveDate", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(N).Item("LeaveDate")), dvApplyStaff(N).Item("LeaveDate"), DBNull.Value)
                            lstParameters.AddSqlParameter(New SqlParameter("@EmployeeNo", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("EmployeeNo"))
                            lstParameters.AddSqlParameter(New SqlParameter("@JoinedNend", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(N).Item("JoinedNend")), dvApplyStaff(N).Item("JoinedNend"), DBNull.Value)
                            lstParameters.AddSqlParameter(New SqlParameter("@Seq", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(N).Item("Seq"))
                            ' The source column is AdviserFlg while the target parameter and
                            ' column are AdviserFlag; the two names must stay paired like this.
                            lstParameters.AddSqlParameter(New SqlParameter("@AdviserFlag", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(N).Item("AdviserFlg"))
                            clsSQL.ExecuteScalar(strStaffSQL, lstParameters)
                            ' Cleared after every staff insert so the next row, or the next
                            ' office, starts from an empty list.
                            lstParameters.Clear()
                        Next
                    Next

                    'None
                    Dim strND = String.Empty
                    ' Second staff pass: staff of the source company whose OfficeCD is 0. These
                    ' have no source office to match, so the per-office pass above does not copy
                    ' them unless a source office itself has code 0.
                    strND = "SELECT * FROM T_StaffMst WHERE BelongCompanyCD = " & intCustomerNo & " AND OfficeCD = " & 0

                    da.SelectCommand = New OleDb.OleDbCommand(strND, cn)
                    ' The per-office results are discarded here; the dataset now holds only this
                    ' company's staff with OfficeCD 0.
                    mdsApplyStaff.Clear()
                    da.Fill(mdsApplyStaff)

                    With mdsApplyStaff.Tables(0)
                        dvApplyStaff = .DefaultView
                    End With

                    ' Same copy steps as the per-office staff loop, with its own new staff code
                    ' per row.
                    For K = 0 To dvApplyStaff.Count - 1

                        ' Same early-exit rule: a zero staff code stops the import for all
                        ' remaining companies.
                        Dim lngStaffCD = GetStaffCD()
                        If lngStaffCD = 0 Then
                            Exit Sub
                        End If

                        Dim strStaffSQL As String =
                        "INSERT INTO TB_StaffMst (BelongCompanyCD,StaffCD,NM,StaffKana,Sex,JobType,EngineerFlg,ExecutiveFlg,FullTimeFlg,FullTimeEngineerFlg,CheifEngineerFlg,ManageAdminFlg,ExecutiveNM,OfficeCD,ZipCD,Address1,Address2,Birthday,Prt,PrtNo,JoinedDate,LeaveDate,EmployeeNo,JoinedNend,Seq,AdviserFlag) VALUES (@BelongCompanyCD,@StaffCD,@NM,@StaffKana,@Sex,@JobType,@EngineerFlg,@ExecutiveFlg,@FullTimeFlg,@FullTimeEngineerFlg,@CheifEngineerFlg,@ManageAdminFlg,@ExecutiveNM,@OfficeCD,@ZipCD,@Address1,@Address2,@Birthday,@Prt,@PrtNo,@JoinedDate,@LeaveDate,@EmployeeNo,@JoinedNend,@Seq,@AdviserFlag)"

                        ' Staff from this pass are linked to the new company code.
                        lstParameters.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.NVarChar)).Value = intCompanyCD
                        ' Every branch here writes 0, so staff from this pass are always stored
                        ' with OfficeCD 0.
                        If IsDBNull(dvApplyStaff(K).Item("OfficeCD")) Then
                            lstParameters.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = 0
                        Else
                            If dvApplyStaff(K).Item("OfficeCD") = 0 Then
                                lstParameters.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = 0
                            Else
                                lstParameters.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = 0
                            End If
                        End If
                        ' A new staff code per row, as in the per-office pass.
                        lstParameters.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = lngStaffCD
                        lstParameters.AddSqlParameter(New SqlParameter("@NM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("NM"))
                        lstParameters.AddSqlParameter(New SqlParameter("@StaffKana", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("StaffKana"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Sex", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("Sex"))
                        lstParameters.AddSqlParameter(New SqlParameter("@JobType", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("JobType"))
                        lstParameters.AddSqlParameter(New SqlParameter("@EngineerFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(K).Item("EngineerFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@ExecutiveFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(K).Item("ExecutiveFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@FullTimeFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(K).Item("FullTimeFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@FullTimeEngineerFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(K).Item("FullTimeEngineerFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@CheifEngineerFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(K).Item("CheifEngineerFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@ManageAdminFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(K).Item("ManageAdminFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@ExecutiveNM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("ExecutiveNM"))
                        lstParameters.AddSqlParameter(New SqlParameter("@ZipCD", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("ZipCD"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Address1", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("Address1"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Address2", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("Address2"))
                        ' Dates follow the IsDate rule: a valid date is copied and anything else
                        ' becomes DBNull.
                        lstParameters.AddSqlParameter(New SqlParameter("@Birthday", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(K).Item("Birthday")), dvApplyStaff(K).Item("Birthday"), DBNull.Value)
                        lstParameters.AddSqlParameter(New SqlParameter("@Prt", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("Prt"))
                        lstParameters.AddSqlParameter(New SqlParameter("@PrtNo", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("PrtNo"))
                        lstParameters.AddSqlParameter(New SqlParameter("@JoinedDate", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(K).Item("JoinedDate")), dvApplyStaff(K).Item("JoinedDate"), DBNull.Value)
                        lstParameters.AddSqlParameter(New SqlParameter("@LeaveDate", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(K).Item("LeaveDate")), dvApplyStaff(K).Item("LeaveDate"), DBNull.Value)
                        lstParameters.AddSqlParameter(New SqlParameter("@EmployeeNo", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("EmployeeNo"))
                        lstParameters.AddSqlParameter(New SqlParameter("@JoinedNend", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(K).Item("JoinedNend")), dvApplyStaff(K).Item("JoinedNend"), DBNull.Value)
                        lstParameters.AddSqlParameter(New SqlParameter("@Seq", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(K).Item("Seq"))
                        ' AdviserFlg in the source feeds @AdviserFlag in the target, as in the
                        ' other staff passes.
                        lstParameters.AddSqlParameter(New SqlParameter("@AdviserFlag", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(K).Item("AdviserFlg"))
                        ' The insert runs through clsDatabase, not through the OleDb connection
                        ' used to read the source.
                        clsSQL.ExecuteScalar(strStaffSQL, lstParameters)
                        ' Cleared so the next row of this pass starts from an empty parameter
                        ' list.
                        lstParameters.Clear()
                    Next

                    'None
                    Dim strN = String.Empty
                    ' Third staff pass: staff of the source company whose OfficeCD is null. In
                    ' SQL, "OfficeCD = 0" and "OfficeCD = n" never match a null, so these rows are
                    ' found by neither earlier pass, and the three passes do not select the same
                    ' row twice unless a source office has code 0.
                    strN = "SELECT * FROM T_StaffMst WHERE OfficeCD IS NULL AND BelongCompanyCD = " & intCustomerNo

                    da.SelectCommand = New OleDb.OleDbCommand(strN, cn)
                    ' Cleared again so only the null-office staff of this company are in the view.
                    mdsApplyStaff.Clear()
                    da.Fill(mdsApplyStaff)

                    With mdsApplyStaff.Tables(0)
                        dvApplyStaff = .DefaultView
                    End With

                    ' Same copy steps as the earlier staff passes; each row gets a new staff code.
                    For P = 0 To dvApplyStaff.Count - 1

                        ' A zero staff code ends the import here too, after the company, its
                        ' offices and the earlier staff passes have been inserted.
                        Dim lngStaffCD = GetStaffCD()
                        If lngStaffCD = 0 Then
                            Exit Sub
                        End If

                        Dim strStaffSQL As String =
                        "INSERT INTO TB_StaffMst (BelongCompanyCD,StaffCD,NM,StaffKana,Sex,JobType,EngineerFlg,ExecutiveFlg,FullTimeFlg,FullTimeEngineerFlg,CheifEngineerFlg,ManageAdminFlg,ExecutiveNM,OfficeCD,ZipCD,Address1,Address2,Birthday,Prt,PrtNo,JoinedDate,LeaveDate,EmployeeNo,JoinedNend,Seq,AdviserFlag) VALUES (@BelongCompanyCD,@StaffCD,@NM,@StaffKana,@Sex,@JobType,@EngineerFlg,@ExecutiveFlg,@FullTimeFlg,@FullTimeEngineerFlg,@CheifEngineerFlg,@ManageAdminFlg,@ExecutiveNM,@OfficeCD,@ZipCD,@Address1,@Address2,@Birthday,@Prt,@PrtNo,@JoinedDate,@LeaveDate,@EmployeeNo,@JoinedNend,@Seq,@AdviserFlag)"

                        ' Linked to the new company code like the other staff passes.
                        lstParameters.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.NVarChar)).Value = intCompanyCD
                        ' The query only returns null OfficeCD rows, and every branch writes 0
                        ' anyway, so these staff are stored with OfficeCD 0.
                        If IsDBNull(dvApplyStaff(P).Item("OfficeCD")) Then
                            lstParameters.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = 0
                        Else
                            If dvApplyStaff(P).Item("OfficeCD") = 0 Then
                                lstParameters.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = 0
                            Else
                                lstParameters.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = 0
                            End If
                        End If
                        ' The staff code is fresh; the source staff code is not used.
                        lstParameters.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = lngStaffCD
                        lstParameters.AddSqlParameter(New SqlParameter("@NM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("NM"))
                        lstParameters.AddSqlParameter(New SqlParameter("@StaffKana", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("StaffKana"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Sex", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("Sex"))
                        lstParameters.AddSqlParameter(New SqlParameter("@JobType", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("JobType"))
                        lstParameters.AddSqlParameter(New SqlParameter("@EngineerFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(P).Item("EngineerFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@ExecutiveFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(P).Item("ExecutiveFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@FullTimeFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(P).Item("FullTimeFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@FullTimeEngineerFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(P).Item("FullTimeEngineerFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@CheifEngineerFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(P).Item("CheifEngineerFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@ManageAdminFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(P).Item("ManageAdminFlg"))
                        lstParameters.AddSqlParameter(New SqlParameter("@ExecutiveNM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("ExecutiveNM"))
                        lstParameters.AddSqlParameter(New SqlParameter("@ZipCD", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("ZipCD"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Address1", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("Address1"))
                        lstParameters.AddSqlParameter(New SqlParameter("@Address2", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("Address2"))
                        ' Dates are copied only when IsDate accepts them, otherwise DBNull is
                        ' sent.
                        lstParameters.AddSqlParameter(New SqlParameter("@Birthday", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(P).Item("Birthday")), dvApplyStaff(P).Item("Birthday"), DBNull.Value)
                        lstParameters.AddSqlParameter(New SqlParameter("@Prt", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("Prt"))
                        lstParameters.AddSqlParameter(New SqlParameter("@PrtNo", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("PrtNo"))
                        lstParameters.AddSqlParameter(New SqlParameter("@JoinedDate", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(P).Item("JoinedDate")), dvApplyStaff(P).Item("JoinedDate"), DBNull.Value)
                        lstParameters.AddSqlParameter(New SqlParameter("@LeaveDate", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(P).Item("LeaveDate")), dvApplyStaff(P).Item("LeaveDate"), DBNull.Value)
                        lstParameters.AddSqlParameter(New SqlParameter("@EmployeeNo", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("EmployeeNo"))
                        lstParameters.AddSqlParameter(New SqlParameter("@JoinedNend", SqlDbType.DateTime)).Value = IIf(IsDate(dvApplyStaff(P).Item("JoinedNend")), dvApplyStaff(P).Item("JoinedNend"), DBNull.Value)
                        lstParameters.AddSqlParameter(New SqlParameter("@Seq", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApplyStaff(P).Item("Seq"))
                        ' The flag is read from AdviserFlg, matching the other passes.
                        lstParameters.AddSqlParameter(New SqlParameter("@AdviserFlag", SqlDbType.Bit)).Value = mclsCP.gvarNullToZero(dvApplyStaff(P).Item("AdviserFlg"))
                        ' Inserted through clsDatabase, like all target rows in this method.
                        clsSQL.ExecuteScalar(strStaffSQL, lstParameters)
                        ' Cleared so that the next staff row, or the next company's company
                        ' insert, starts from an empty list.
                        lstParameters.Clear()

                    Next
                    ' Disposes this company's adapter. The next ticked row creates a new one at
                    ' the top of the loop.
                    da.Dispose()
                    gdblCompanyCD = 0

                Next
            End With

            ' Logged only after every ticked company has been processed. An early Exit Sub or an
            ' exception skips both this log line and the completion message.
            gLog("mblnBuild2Conv-インポート終了-")
            MsgBox("処理が完了しました。", MsgBoxStyle.OkOnly, "確認")
        Catch ex As Exception
            ' The new error line is put before the existing text, so the most recent failure is
            ' shown first and earlier ones stay below. The company named is the source code of the
            ' ticked row being processed when the exception was raised.
            txtErr.Text = "顧客コード" & intCustomerNo & "でエラーが発生しました。データをご確認ください。" & vbCrLf & txtErr.Text
            ' gErrMsg receives the message and stack trace; the import does not go on to the
            ' remaining ticked companies after an exception.
            gErrMsg("mdlOtherSoft - mblnBuild2Conv", ex.Message & vbNewLine & ex.StackTrace & vbNewLine & strSQL, enmErrMsg.errStop, "")
        Finally
            ' Runs after success, an early Exit Sub from a zero code, or an exception, so the wait
            ' cursor never stays on.
            Me.Cursor = Cursors.Default
            ' Closes the source connection shared by every SELECT in this method; the datasets and
            ' views filled from it stay populated for the form.
            cn.Close()
        End Try
    End Sub

End Class
