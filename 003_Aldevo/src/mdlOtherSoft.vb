' Copies the current company's data from the main database into two external Access files,
' zaimu3.mdb and keisin3.mdb, and looks up addresses by postal code in Address.mdb. Each export
' connects an AccessMdb to the target file and adds a T_MainData row for the company when none
' carries its code. It then rewrites that row from T_CompanyInfo, replaces T_User from T_UserInfo,
' disconnects, and writes an INI file under the executable's folder. Source rows are read through
' OleDb with gstrCon, while the target is written through the one AccessMdb the helpers share, so
' each helper opens its transaction and must commit or roll it back before the next one starts.
' Text values are quote-doubled by mstrSqlText before being placed in SQL.
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.DataRowView
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Friend Module mdlOtherSoft
' AutoUpdate (002) builds this file for AccessMdb alone.
#If Not AUTOUPDATE Then

    ''' <summary>
    ''' Used for the gvarNullToEmpty and gvarNullToZero conversions applied to every source column
    ''' value before it is placed in SQL text.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase

    Private myLeft As Integer
    Private myTop As Integer
    Private myWidth As Integer
    Private myHeight As Integer
    Private myTxt As String

    ''' <summary>
    ''' CharSet.Auto binds to the Unicode entry point on NT-based Windows; the caller supplies a
    ''' StringBuilder whose capacity is passed as nSize.
    ''' </summary>
    <DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileString", CharSet:=CharSet.Auto)>
    Public Function GetPrivateProfileString(ByVal lpAppName As String,
                                            ByVal lpKeyName As String,
                                            ByVal lpDefault As String,
                                            ByVal lpReturnedString As StringBuilder,
                                            ByVal nSize As Integer,
                                            ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' With no CharSet the strings marshal as ANSI and the ANSI entry point is used, so INI values
    ''' written here take the system code page.
    ''' </summary>
    <DllImport("KERNEL32.DLL", EntryPoint:="WritePrivateProfileString")>
    Public Function WritePrivateProfileString(ByVal lpAppName As String,
                                              ByVal lpKeyName As String,
                                              ByVal lpString As String,
                                              ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Returns nDefault when the key or file is absent, as the Win32 function does.
    ''' </summary>
    <DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileInt", CharSet:=CharSet.Auto)>
    Public Function GetPrivateProfileInt(ByVal lpAppName As String,
                                         ByVal lpKeyName As String,
                                         ByVal nDefault As Integer,
                                         ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Returns True once zaimu3.mdb has been updated and zwork.ini written. It returns False after
    ''' reporting through gErrMsg when the connection, the existence query, mMainDataUpdate or the
    ''' disconnect throws, and in that case the INI file is not written. gCompanyInfo must already
    ''' hold the current company.
    ''' </summary>
    Public Function gblnSaveZaimu3mdb(strZaimu3Program As String) As Boolean

        Dim mblnExport As Boolean = False

        Try
            Dim lngCompCD_Save As Long = gCompanyInfo.lngCompanyCD

            'export
            Dim mdb As New AccessMdb
            'Zaimu3'zaimu3.mdb

            '---------------------------------------------------------------------------------------------
            '--> Mod 2019/10/08 電子申告...住所入力の誤り
            mdb.Connect("", -1, gConfigOption.strPathZaimuData & "zaimu3.mdb")
            ' The inner Try...Finally closes zaimu3.mdb even when mMainDataUpdate rethrows. The
            ' file path just above is gConfigOption.strPathZaimuData with the file name appended
            ' directly, so that setting has to end with a path separator.
            Try
            '<-- Mod 2019/10/08
            '---------------------------------------------------------------------------------------------

            Dim dst As DataTable
            ' Only the row count is used: an empty result means the company has no T_MainData row
            ' yet, so one is created before the update below can match it.
            dst = mdb.ExecuteSql("SELECT * FROM T_MainData" &
                                      " WHERE OtherSoftCode = " & gCompanyInfo.lngCompanyCD)

            If dst.Rows.Count <= 0 Then
                '会社コードがＭＡＸ以内なら
                mMainDataCodeSave(mdb)
            End If

            '会社更新時
            mMainDataUpdate(mdb)

            ' blnKeisin is left False here, so T_User is rebuilt in the default column layout with
            ' president and company flags.
            mUserUpdate(mdb)

            Finally
                mdb.Disconnect()
            End Try


            'zwork.ini書き込み
            Dim strPath As String = ""
            ' WritePrivateProfileString creates the file and its sections when they are absent,
            ' but the Zaimu3 folder under the executable's directory has to exist already.
            strPath = Application.StartupPath + "\Zaimu3\zwork.ini"
            Dim lRet As Integer

            lRet = WritePrivateProfileString("PATH", "ZAIMU3PATH", strZaimu3Program, strPath)
            ' The Long company code is converted to text implicitly, so code 12 is written as
            ' CORPCD=12.
            lRet = WritePrivateProfileString("CORP", "CORPCD", gCompanyInfo.lngCompanyCD, strPath)
            lRet = WritePrivateProfileString("CORP", "CORPNAME", gCompanyInfo.strCorporateNM, strPath)

            ' The helpers report their own errors through gErrMsg. Only mMainDataUpdate rethrows, so
            ' a failure in the other helpers does not by itself make this function return False.
            mblnExport = True

        Catch ex As Exception
            Call gErrMsg("mdlOtherSoft - gblnSaveZaimu3mdb", ex.Message & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        End Try

        Return mblnExport

    End Function

    '   Access mdb
    Private Sub mMainDataCodeSave(db As AccessMdb)
        ' Creates the T_MainData row that links the next free MainDataCode to the current company
        ' code. mlngMax reads the table before the transaction opens, so that read runs on the
        ' plain connection. Errors are reported through gErrMsg and are not rethrown.
        Try
            Dim lngMainDataCode As Long
            lngMainDataCode = mlngMax(db)

            db.BeginTransaction()
            db.ExecuteSql("INSERT INTO T_MainData (MainDataCode, OtherSoftCode) VALUES (" &
                               lngMainDataCode & "," &
                               gCompanyInfo.lngCompanyCD & ")", -1)
            db.CommitTransaction()


        Catch ex As Exception
            Call gErrMsg("mdlOtherSoft - mMainDataCodeSave", ex.Message & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the company's T_MainData row from its T_CompanyInfo record. blnKeisin selects the
    ''' columns: the keisin3 layout gets telephone, city code, capital, permit number and permit
    ''' type, plus KessanDay when a KessanDate exists. The default layout gets the president's title
    ''' and name instead.
    ''' </summary>
    Private Sub mMainDataUpdate(db As AccessMdb, Optional blnKeisin As Boolean = False)

        Try

            Dim strsql As String = String.Empty
            Dim dbCon As New OleDbConnection
            Dim dbAdapter As New OleDbDataAdapter
            Dim dbPra As OleDbParameter
            Dim dtsData As New DataSet
            Dim dtblData As DataTable
            Dim dtvData As DataView

            ' The source is the main database named by gstrCon, separate from the target db; Fill
            ' opens and closes this connection by itself because it starts closed.
            dbCon.ConnectionString = gstrCon

            ' OleDb binds ? placeholders by position, so the name given to the parameter below
            ' plays no part in matching.
            strsql = "SELECT * FROM T_CompanyInfo " &
                         "WHERE CompanyCD = ?;"
            dbAdapter.SelectCommand = New OleDbCommand(strsql, dbCon)
            '
            dbPra = New OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            dbAdapter.SelectCommand.Parameters.Add(dbPra)
            dtsData.Clear()
            dbAdapter.Fill(dtsData)

            ' Only the first row is read. If the company has no T_CompanyInfo record, dtvData(0)
            ' throws, and the Catch rolls back, reports and rethrows.
            dtblData = dtsData.Tables(0)
            dtvData = dtblData.DefaultView

            ' One UPDATE runs inside this transaction. Its WHERE uses the company code, so it
            ' touches only the row the caller found or just created.
            db.BeginTransaction()
            If blnKeisin = True Then
                ' When KessanDate is null the KessanDay column is left out of the statement, so a
                ' value already stored in the target keeps it instead of being blanked.
                If IsDBNull(dtvData(0)("KessanDate")) = True Then '決算日データがない
                    ' PermitNo joins JpEra and LicenseNo with a hyphen: values 3 and 12345 give
                    ' '3-12345', and two nulls give '-'.
                    db.ExecuteSql("UPDATE T_MainData " &
                                       "SET MainDataNameKana = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("TRNKana"))) & "'," &
                                       "MainDataName = '" & mstrSqlText(gCompanyInfo.strCorporateNM) & "'," &
                                       "Distinction = " & gCompanyInfo.lngCorporatePrivate & "," &
                                       "MainDataAddress1 = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("Address1"))) & "'," &
                                       "MainDataAddress2 = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("Address2"))) & "'," &
                                       "Tel = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("TEL"))) & "'," &
                                       "CityCode = " & mclsCP.gvarNullToZero(dtvData(0)("OfficeCityCD")) & "," &
                                       "Capital = " & mclsCP.gvarNullToZero(dtvData(0)("Shihonkin")) & "," &
                                       "PermitNo = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("JpEra"))) & "-" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("LicenseNo"))) & "'," &
                                       "PermitType = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("LicenseWorkType"))) & "'" &
                                       " WHERE OtherSoftCode = " & gCompanyInfo.lngCompanyCD, -1)
                Else
                    ' Same statement as above plus KessanDay, which receives KessanDate as quoted
                    ' text after the same null and quote handling as the other strings.
                    db.ExecuteSql("UPDATE T_MainData " &
                                       "SET MainDataNameKana = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("TRNKana"))) & "'," &
                                       "MainDataName = '" & mstrSqlText(gCompanyInfo.strCorporateNM) & "'," &
                                       "Distinction = " & gCompanyInfo.lngCorporatePrivate & "," &
                                       "MainDataAddress1 = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("Address1"))) & "'," &
                                       "MainDataAddress2 = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("Address2"))) & "'," &
                                       "Tel = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("TEL"))) & "'," &
                                       "CityCode = " & mclsCP.gvarNullToZero(dtvData(0)("OfficeCityCD")) & "," &
                                       "Capital = " & mclsCP.gvarNullToZero(dtvData(0)("Shihonkin")) & "," &
                                       "PermitNo = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("JpEra"))) & "-" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("LicenseNo"))) & "'," &
                                       "KessanDay = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("KessanDate"))) & "'," &
                                       "PermitType = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("LicenseWorkType"))) & "'" &
                                       " WHERE OtherSoftCode = " & gCompanyInfo.lngCompanyCD, -1)
                End If

            Else '闊会計
                ' The default layout writes no telephone, city, capital or permit columns, but
                ' adds the president's title and name from DaihyouExecutive and DaihyouNM.
                db.ExecuteSql("UPDATE T_MainData " &
                                   "SET MainDataNameKana = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("TRNKana"))) & "'," &
                                   "MainDataName = '" & mstrSqlText(gCompanyInfo.strCorporateNM) & "'," &
                                   "Distinction = " & gCompanyInfo.lngCorporatePrivate & "," &
                                   "PresidentOfficialName = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("DaihyouExecutive"))) & "'," &
                                   "PresidentName = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("DaihyouNM"))) & "'," &
                                   "MainDataAddress1 = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("Address1"))) & "'," &
                                   "MainDataAddress2 = '" & mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(0)("Address2"))) & "'" &
                                   " WHERE OtherSoftCode = " & gCompanyInfo.lngCompanyCD, -1)
            End If

            db.CommitTransaction()
        Catch ex As Exception
            ' RollbackTransaction also clears the stored transaction, so after the rethrow the
            ' caller's Finally can disconnect without a pending transaction on db.
            db.RollbackTransaction()
            Call gErrMsg("mdlOtherSoft - mMainDataUpdate", ex.Message & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Replaces every T_User row with the rows of T_UserInfo from the main database. blnKeisin
    ''' chooses between two column layouts. Failures are rolled back and reported but not rethrown.
    ''' </summary>
    Private Sub mUserUpdate(db As AccessMdb, Optional blnKeisin As Boolean = False)

        Try

            Dim strsql As String = String.Empty
            Dim dbCon As New OleDbConnection
            Dim dbAdapter As New OleDbDataAdapter
            Dim dtsData As New DataSet
            Dim dtblData As DataTable
            Dim dtvData As DataView

            dbCon.ConnectionString = gstrCon

            ' No filter is applied, so every row of T_UserInfo is copied, whatever company is
            ' current.
            strsql = "SELECT * FROM T_UserInfo;"
            dbAdapter.SelectCommand = New OleDbCommand(strsql, dbCon)

            dtsData.Clear()
            dbAdapter.Fill(dtsData)

            dtblData = dtsData.Tables(0)
            dtvData = dtblData.DefaultView

            '全部削除
            db.BeginTransaction()
            ' The delete and every insert share one transaction, so an error partway through
            ' rolls T_User back to the rows it held before.
            db.ExecuteSql("DELETE FROM T_User", -1)

            ' With zero source rows the loop does nothing, and T_User is left empty after the
            ' commit.
            For ix = 0 To dtblData.Rows.Count - 1
                'Insert

                If blnKeisin = True Then
                    ' The keisin3 layout adds fax and postal code and has no flag columns. ID goes
                    ' in unquoted as a number, and a null ID becomes 0.
                    db.ExecuteSql("Insert into T_User (ID, UserName, UserAddress1, UserAddress2, UserTel, UserFax, UserZipCode)" &
                                      " VALUES (" &
                                 mclsCP.gvarNullToZero(dtvData(ix)("ID")) & ",'" &
                                 mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("UserNM"))) & "','" &
                                 mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("Address1"))) & "','" &
                                 mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("Address2"))) & "','" &
                                 mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("Tel"))) & "','" &
                                 mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("Fax"))) & "','" &
                                 mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("ZipCD"))) & "')", -1)
                Else
                    ' The two flag columns are written as 0 or -1, the Yes/No values Jet stores. A
                    ' null or zero source flag gives 0, and any other value gives -1.
                    db.ExecuteSql("Insert into T_User (ID, UserName, UserName2, UserAddress1, UserAddress2, UserTel, PresidentOfficialFlag, PresidentOfficialName, CompanyFlag)" &
                          " VALUES (" &
                         mclsCP.gvarNullToZero(dtvData(ix)("ID")) & ",'" &
                         mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("UserNM"))) & "','" &
                         mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("DaihyouNM"))) & "','" &
                         mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("Address1"))) & "','" &
                         mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("Address2"))) & "','" &
                         mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("Tel"))) & "'," &
                         IIf(mclsCP.gvarNullToZero(dtvData(ix)("DaihyouExecutiveFlg")) = False, 0, -1) & ",'" &
                         mstrSqlText(mclsCP.gvarNullToEmpty(dtvData(ix)("DaihyouExecutive"))) & "'," &
                         IIf(mclsCP.gvarNullToZero(dtvData(ix)("CorporateFlg")) = False, 0, -1) & ")", -1)
                End If

            Next

            db.CommitTransaction()

        Catch ex As Exception
            db.RollbackTransaction()
            Call gErrMsg("mdlOtherSoft - mMainDataUpdate", ex.Message & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        End Try

    End Sub
    ''' <summary>
    ''' Follows the same sequence as gblnSaveZaimu3mdb against keisin3.mdb under
    ''' gConfigOption.strPathKeishinData. It passes blnKeisin True to both helpers so the keisin3
    ''' column layouts are used.
    ''' </summary>
    Public Function gblnSavekeisin3mdb(strkeisin3Program As String, strZaimu3Program As String) As Boolean

        Dim mblnExport As Boolean = False

        Try
            Dim lngCompCD_Save As Long = gCompanyInfo.lngCompanyCD

            'export
            Dim mdb As New AccessMdb
            ' The data path is joined to the file name with no separator added, as in the zaimu3
            ' export.
            mdb.Connect("", -1, gConfigOption.strPathKeishinData & "keisin3.mdb")
            Try

            Dim dst As DataTable
            dst = mdb.ExecuteSql("SELECT * FROM T_MainData" &
                                      " WHERE OtherSoftCode = " & gCompanyInfo.lngCompanyCD)


            If dst.Rows.Count <= 0 Then
                '会社コードがＭＡＸ以内なら
                mMainDataCodeSave(mdb)
            End If

            '会社更新時
            mMainDataUpdate(mdb, True)

            mUserUpdate(mdb, True)

            Finally
                mdb.Disconnect()
            End Try

            'kwork.ini書き込み
            Dim strPath As String = ""
            ' kwork.ini records both program paths, so the keisin3 side gets the zaimu3 program
            ' location as well as its own.
            strPath = Application.StartupPath + "\keisin3\kwork.ini"
            Dim lRet As Integer

            lRet = WritePrivateProfileString("PATH", "ZAIMU3PATH", strZaimu3Program, strPath)
            lRet = WritePrivateProfileString("PATH", "KEISIN3PATH", strkeisin3Program, strPath)
            lRet = WritePrivateProfileString("CORP", "CORPCD", gCompanyInfo.lngCompanyCD, strPath)
            lRet = WritePrivateProfileString("CORP", "CORPNAME", gCompanyInfo.strCorporateNM, strPath)


            mblnExport = True

        Catch ex As Exception
            Call gErrMsg("mdlOtherSoft - gblnSavekeisin3mdb", ex.Message & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        End Try

        Return mblnExport

    End Function

    ''' <summary>
    ''' Joins the prefecture, city and town-area columns, with no separator, from the first
    ''' Address.mdb row whose postal code equals strZipCode. It returns an empty string when nothing
    ''' matches or on any error, which is reported through gErrMsg.
    ''' </summary>
    Public Function gstrLoadAddressFromMDB(strZipCode As String) As String
        gstrLoadAddressFromMDB = String.Empty

        Try
            Dim strData As String = String.Empty

            '   住所を設定する
            Dim db As New AccessMdb
            db.Connect("", -1, Application.StartupPath + "\Address.mdb")
            Try

            '   県名
            Dim dst As DataTable
            ' The match is plain text equality, so a hyphenated and an unhyphenated form of the
            ' same code count as different keys.
            dst = db.ExecuteSql("SELECT * FROM T_住所録" &
                               " WHERE 郵便番号 = '" & mstrSqlText(strZipCode) & "'", -1)

            If dst.Rows.Count > 0 Then
                strData = mclsCP.gvarNullToEmpty(dst.Rows(0)("都道府県名")) & mclsCP.gvarNullToEmpty(dst.Rows(0)("市区町村名")) & mclsCP.gvarNullToEmpty(dst.Rows(0)("町域名"))
            End If

            Finally
                db.Disconnect()
            End Try

            gstrLoadAddressFromMDB = strData

        Catch ex As Exception
            Call gErrMsg("mdlOtherSoft - gstrLoadAddressFromMDB", ex.Message & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        End Try

    End Function

    ''' <summary>
    ''' Does the same lookup and also returns the city ID and the town-area name through the ByRef
    ''' arguments. When no row matches, those arguments keep whatever the caller passed in, and the
    ''' result is empty.
    ''' </summary>
    Public Function gstrLoadAddressFromMDB2(strZipCode As String, ByRef strCityCD As String, ByRef strChoiki As String) As String
        gstrLoadAddressFromMDB2 = String.Empty

        Try
            Dim strData As String = String.Empty

            '   住所を設定する
            Dim db As New AccessMdb
            db.Connect("", -1, Application.StartupPath + "\Address.mdb")
            Try

            '   県名
            Dim dst As DataTable
            dst = db.ExecuteSql("SELECT * FROM T_住所録" &
                               " WHERE 郵便番号 = '" & mstrSqlText(strZipCode) & "'", -1)

            If dst.Rows.Count > 0 Then
                strCityCD = mclsCP.gvarNullToEmpty(dst.Rows(0)("市区町村ID"))
                strChoiki = mclsCP.gvarNullToEmpty(dst.Rows(0)("町域名"))
                strData = mclsCP.gvarNullToEmpty(dst.Rows(0)("都道府県名")) & mclsCP.gvarNullToEmpty(dst.Rows(0)("市区町村名")) & mclsCP.gvarNullToEmpty(dst.Rows(0)("町域名"))
            End If

            Finally
                db.Disconnect()
            End Try

            gstrLoadAddressFromMDB2 = strData

        Catch ex As Exception
            Call gErrMsg("mdlOtherSoft - gstrLoadAddressFromMDB2", ex.Message & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        End Try

    End Function

    ''' <summary>
    ''' Returns one more than the largest MainDataCode in T_MainData, or 1 when the table is empty
    ''' or its largest code is not positive. For example, codes 3 and 7 give 8.
    ''' </summary>
    Private Function mlngMax(db As AccessMdb) As Long

        mlngMax = 0
        Dim dst As DataTable

        dst = db.ExecuteSql("SELECT * " &
                                  " FROM T_MainData", -1)

        If dst.Rows.Count > 0 Then
            Dim drs() As DataRow

            ' DataTable.Select evaluates MAX over the whole table and keeps the rows equal to it,
            ' so drs(0) carries the maximum even when several rows share it.
            drs = dst.Select("MainDataCode = MAX(MainDataCode) ", "")

            ' The maximum is held in an Integer, so a code outside Integer range raises an
            ' overflow that reaches mMainDataCodeSave's Catch.
            Dim intMax As Integer = drs(0)("MainDataCode")
            If intMax > 0 Then
                mlngMax = intMax
            End If
        End If
        mlngMax = mlngMax + 1

    End Function

    '   SQL文字列リテラル用に単一引用符をエスケープする
    Private Function mstrSqlText(ByVal value As Object) As String
        ' CStr runs first, so numbers and dates become text; then each single quote is doubled,
        ' turning it's into it''s, which reads back as one quote inside a quoted literal.
        Return Replace(CStr(value), "'", "''")
    End Function

#End If
    ''' <summary>
    ''' Wraps one Jet OLE DB connection and at most one open transaction. Calls must go Connect,
    ''' optionally BeginTransaction, then ExecuteSql, then CommitTransaction or RollbackTransaction,
    ''' then Disconnect.
    ''' </summary>
    Public Class AccessMdb
        Private _con As OleDbConnection = Nothing
        Private _trn As OleDbTransaction = Nothing

        Public Sub New()
        End Sub

        Public Sub Connect(Optional ByVal dsn As String = "", Optional ByVal tot As Integer = (-1), Optional ByVal strmdbPath As String = "")
            Try
                ' An existing connection object is reused. Connect on an instance that is still
                ' open fails when the connection string is reassigned, and the error surfaces as
                ' Connect Error.
                If _con Is Nothing Then
                    _con = New OleDbConnection
                End If

                Dim connstr As String = ""
                connstr &= "Provider=Microsoft.Jet.OLEDB.4.0"
                connstr &= ";Data Source=" & strmdbPath

                ' The default tot of -1 leaves the provider's timeout; tot 30 appends ;Connect
                ' Timeout=30.
                If tot > (-1) Then
                    connstr &= ";Connect Timeout=" & tot.ToString
                End If

                _con.ConnectionString = connstr
                _con.Open()

            Catch ex As Exception
                Throw New Exception("Connect Error", ex)
            End Try
        End Sub

        Public Sub Disconnect()
            Try
                ' Called before Connect, _con is Nothing, and the failure surfaces as Disconnect
                ' Error.
                _con.Close()

            Catch ex As Exception
                Throw New Exception("Disconnect Error", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Runs any statement through DataAdapter.Fill. A SELECT fills the returned table, while
        ''' INSERT, UPDATE and DELETE produce no result set and return an empty table. tot sets the
        ''' command timeout only when it is 0 or more.
        ''' </summary>
        Public Function ExecuteSql(ByVal sql As String, Optional ByVal tot As Integer = (-1)) As System.Data.DataTable
            Dim dst As System.Data.DataTable = New System.Data.DataTable()
            Try
                ' The command is attached to _trn because OleDb rejects commands on a connection
                ' that has a pending transaction unless they carry that transaction; outside a
                ' transaction _trn is Nothing.
                Dim cmd As OleDbCommand = New OleDbCommand(sql, _con, _trn)

                If tot > (-1) Then
                    cmd.CommandTimeout = tot
                End If

                Dim da As OleDbDataAdapter = New OleDbDataAdapter(cmd)
                da.Fill(dst)
                da.Dispose()
                cmd.Dispose()

            Catch ex As Exception
                ' When Err.Number is 5 the exception is swallowed and the empty table is returned.
                ' Every other failure is wrapped as ExecuteSql Error.
                Select Case Err.Number
                    ' テーブルに別名の定義がありません
                    Case 5
                    Case Else
                        Throw New Exception("ExecuteSql Error", ex)
                End Select
            End Try
            Return dst
        End Function

        ''' <summary>
        ''' Stores the new transaction in _trn so that every later ExecuteSql enlists in it until it
        ''' is committed or rolled back.
        ''' </summary>
        Public Sub BeginTransaction()
            Try
                'Transaction 開始
                _trn = _con.BeginTransaction

            Catch ex As Exception
                Throw New Exception("BeginTransaction Error", ex)
            End Try
        End Sub

        ''' <summary>
        ''' The Finally clears _trn even when Commit throws, so later commands run outside any
        ''' transaction and the next BeginTransaction starts afresh. With no open transaction the
        ''' call does nothing.
        ''' </summary>
        Public Sub CommitTransaction()
            Try
                Try
                    'Commitする
                    If _trn Is Nothing = False Then
                        _trn.Commit()
                    End If

                Catch ex As Exception
                    Throw New Exception("CommitTransaction Error", ex)
                End Try

            Finally
                '　終了処理
                _trn = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Follows the same clearing rule as CommitTransaction, which lets the helpers call it from
        ''' their Catch blocks whether or not BeginTransaction succeeded.
        ''' </summary>
        Public Sub RollbackTransaction()
            Try
                Try
                    'Rollbackする
                    If _trn Is Nothing = False Then
                        _trn.Rollback()
                    End If

                Catch ex As Exception
                    Throw New Exception("RollbackTransaction Error", ex)
                End Try

            Finally
                '　終了処理
                _trn = Nothing
            End Try
        End Sub


    End Class
End Module
