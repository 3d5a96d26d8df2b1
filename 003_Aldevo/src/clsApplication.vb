' Gathers the program's user settings and its database lookups in one class. The properties read
' and write My.Settings values. Each Get method builds one SELECT, fills a new DataSet through an
' OleDbDataAdapter using the connection string in gstrCon, and returns the first table's
' DefaultView. Fill opens the connection itself and closes it again, so no caller has to open
' anything first, and no connection or DataSet is kept between calls. Most methods paste the
' integer key into the SQL text between quotes; GetUserData(Long) leaves it unquoted, and
' GetTBDocData binds its file name as a positional parameter. Apart from the settings and the
' gMsgbox and gPrintCancel use in GetApplicantData, the methods share no state and can be called
' in any order.
Imports System.Data.OleDb
Public Class clsApplication
    Implements IDisposable

    Public ReadOnly Property ProductNameAndVersion
        Get
            Return Application.ProductName & "(" & Application.ProductVersion & ")"
        End Get
    End Property
    ''' <summary>
    ''' Only the first character of the executable's full path is taken. A program run from
    ''' D:\Tools\app.exe gives D without the colon, and a path starting with \\, as for a network
    ''' share, gives a backslash.
    ''' </summary>
    Public ReadOnly Property BootDrive() As String
        Get
            Dim path As String = Application.ExecutablePath
            Return Left(path, 1)
        End Get
    End Property
    '***************************************************************************
    '設定
    '***************************************************************************
    Public Property BootDBPath() As String
        Get
            ' Each settings property below passes straight through to the My.Settings value of the
            ' same name. A setter only changes the in-memory value, which reaches the user
            ' settings file when My.Settings.Save runs or settings are saved on exit.
            Return My.Settings.BootDBPath
        End Get
        Set(ByVal value As String)
            My.Settings.BootDBPath = value
        End Set
    End Property
    Public Property DBPath() As String
        Get
            Return My.Settings.DBPath
        End Get
        Set(ByVal value As String)
            My.Settings.DBPath = value
        End Set
    End Property
    Public Property YoshikiPath() As String
        Get
            Return My.Settings.YoshikiPath
        End Get
        Set(ByVal value As String)
            My.Settings.YoshikiPath = value
        End Set
    End Property
    Public Property CdeBoot() As Boolean
        Get
            Return My.Settings.CdeBoot
        End Get
        Set(ByVal value As Boolean)
            My.Settings.CdeBoot = value
        End Set
    End Property

    Public Property FirstBoot() As Boolean
        Get
            Return My.Settings.FirstBoot
        End Get
        Set(ByVal value As Boolean)
            My.Settings.FirstBoot = value
        End Set
    End Property
    Public Property DispErr() As Boolean
        Get
            Return My.Settings.DispErr
        End Get
        Set(ByVal value As Boolean)
            My.Settings.DispErr = value
        End Set
    End Property
    Public Property ScreenColor() As System.Drawing.Color
        Get
            Return My.Settings.ScreenColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            My.Settings.ScreenColor = value
        End Set
    End Property
    Public Property LoginPass() As Boolean
        Get
            Return My.Settings.LoginPass
        End Get
        Set(ByVal value As Boolean)
            My.Settings.LoginPass = value
        End Set
    End Property
    Public Property AutoTitle() As Boolean
        Get
            Return My.Settings.AutoTitle
        End Get
        Set(ByVal value As Boolean)
            My.Settings.AutoTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Reads every row and column of TB_UserInfo with no filter or ordering. An empty table still
    ''' yields a view with the table's columns and a Count of 0, because Fill builds the schema even
    ''' when no rows come back.
    ''' </summary>
    Public Function GetUserData() As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        ' Only the connection string is set here; the connection stays closed until Fill needs it.
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_UserInfo"
        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        ' Fill opens the closed connection, runs the SELECT and closes it again. A bad query or an
        ' unreachable database throws at this call, and no method in this class catches the
        ' exception, so it reaches the caller.
        oleAdapter.Fill(DtsGetData)
        ' Fill names the new table Table, so index 0 is the only table this DataSet holds.
        ' DefaultView gives an unsorted, unfiltered view of it that keeps the SQL row order.
        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function
    ''' <summary>
    ''' This overload is keyed on ID. The Long is appended without quotes, so an ID of 42 produces
    ''' WHERE ID=42 and the column is compared as a number.
    ''' </summary>
    Public Function GetUserData(ByVal lngID As Long) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_UserInfo WHERE ID=" & lngID
        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    '会社基本情報
    Public Function GetCompanyData(ByVal lngID As Integer) As DataView
        ' Looks up a company by CompanyCD. The integer is wrapped in quotes, so lngID 7 gives
        ' WHERE CompanyCD='7' and the column is compared with the text 7. A code with no row
        ' returns an empty view, not Nothing.
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_CompanyInfo WHERE CompanyCD='" & lngID & "'"
        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Follows the same pattern for TB_Death, matching ID as quoted text and returning every column
    ''' of the matching rows.
    ''' </summary>
    Public Function GetDeathData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_Death WHERE ID='" & lngID & "'"
        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Follows the same pattern for TB_Closed, matching ID as quoted text. An unknown ID gives a
    ''' view with Count 0.
    ''' </summary>
    Public Function GetClosedData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_Closed WHERE ID='" & lngID & "'"
        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    '会社基本情報
    Public Function GetLicenseHolderData(ByVal lngID As Integer) As DataView
        ' Returns only the license holder and regional bureau codes of one company, together with
        ' their names. Both joins are LEFT JOINs, so the company row still comes back when a code
        ' has no match in MB_LicenseHolders or T_RegionalBureau; the missing name is DBNull.
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT TB_CompanyInfo.LicenseHoldersCD,MB_LicenseHolders.LicenseHoldersNM,TB_CompanyInfo.RegionalBureauCD,T_RegionalBureau.RegionalBureauNM" _
                    & " FROM TB_CompanyInfo LEFT JOIN MB_LicenseHolders ON TB_CompanyInfo.LicenseHoldersCD=MB_LicenseHolders.LicenseHoldersCD" _
                    & " LEFT JOIN T_RegionalBureau ON TB_CompanyInfo.RegionalBureauCD=T_RegionalBureau.RegionalBureauCD WHERE CompanyCD='" & lngID & "'"
        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)
        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Resolves a staff member's RegistNumber1 to a license holder name by joining it to
    ''' LicenseHoldersCD. A staff row whose number matches no holder still appears, with
    ''' LicenseHoldersNM as DBNull. An unknown StaffCD gives an empty view.
    ''' </summary>
    Public Function GetLicenseHolderDataFromApply(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT TB_StaffMst.RegistNumber1,MB_LicenseHolders.LicenseHoldersNM FROM TB_StaffMst LEFT JOIN MB_LicenseHolders ON TB_StaffMst.RegistNumber1=MB_LicenseHolders.LicenseHoldersCD WHERE StaffCD='" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)
        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Fetches the whole TB_StaffMst row of one StaffCD; callers reading Item(0) must first check
    ''' that Count is above 0.
    ''' </summary>
    Public Function GetStaffData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_StaffMst WHERE StaffCD='" & lngID & "'"
        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Lists the offices of one company. Rows are sorted first by CentralOfficeFlg descending, then
    ''' by Seq descending, and ID ascending settles rows that tie on both. The returned view keeps
    ''' this order, because DefaultView applies no sort of its own.
    ''' </summary>
    Public Function GetOfficeInfoData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_OfficeMst WHERE BelongCompanyCD='" & lngID & "' ORDER BY CentralOfficeFlg DESC, Seq DESC , ID"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Returns one office with the three prefecture name columns of its city. Because of the LEFT
    ''' JOIN, an office whose CityCD has no TB_City row still comes back, with those three columns
    ''' as DBNull.
    ''' </summary>
    Public Function GetOfficeData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT TB_OfficeMst.*,TB_City.PrefName1,TB_City.PrefName2,TB_City.PrefName3 FROM TB_OfficeMst" _
                    & " LEFT JOIN TB_City ON TB_OfficeMst.CityCD=TB_City.CityCode" _
                    & " WHERE OfficeCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Selects the staff of one office whose EmployeeFlag equals the text True, and adds a computed
    ''' PrintSort column. PrintSort is RosterRanking as stored, except that an empty string or NULL
    ''' becomes 999999. For example, rankings 1, blank and 3 give 1, 999999 and 3, so unranked staff
    ''' go last when the view is sorted on PrintSort. The query has no ORDER BY, so the rows
    ''' themselves arrive unsorted.
    ''' </summary>
    Public Function GetEmployeeStaffData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT *,CASE WHEN RosterRanking = '' THEN 999999 WHEN RosterRanking IS NULL THEN 999999 ELSE RosterRanking END AS PrintSort FROM TB_StaffMst" _
                  & " WHERE EmployeeFlag='True' AND OfficeCD='" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Gathers a company's full-time trading chiefs together with the columns of their office.
    ''' SELECT * covers both tables, so a column present in both, such as OfficeCD, appears twice;
    ''' the adapter renames the later copy by appending a number, for example OfficeCD1.
    ''' BelongCompanyCD is qualified with TB_StaffMst, so the filter uses the staff member's
    ''' company.
    ''' </summary>
    Public Function GetCompanyTradingChiefData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_StaffMst LEFT JOIN TB_OfficeMst ON TB_StaffMst.OfficeCD=TB_OfficeMst.OfficeCD " _
                    & "WHERE FullTimeTradingChiefFlag='True' AND TB_StaffMst.BelongCompanyCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Applies the same trading-chief filter, narrowed to one office and ordered by the raw
    ''' RosterRanking value. The 999999 substitution used for PrintSort elsewhere is not applied
    ''' here.
    ''' </summary>
    Public Function GetOfficeTradingChiefData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_StaffMst" _
                    & " WHERE FullTimeTradingChiefFlag='True' AND OfficeCD = '" & lngID & "'Order By RosterRanking"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Lists the staff of one office whose DecreeNo2ServantFlag is the text True. Note that the key
    ''' here is an OfficeCD, not a company code.
    ''' </summary>
    Public Function GetDecreeNo2ServantData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_StaffMst" _
                    & " WHERE DecreeNo2ServantFlag='True' AND OfficeCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function
    ''' <summary>
    ''' Lists a company's advisers. Unlike the two methods above, this one filters on
    ''' BelongCompanyCD, so the key is a company code.
    ''' </summary>
    Public Function GetAdviserData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_StaffMst" _
                    & " WHERE AdviserFlag='True' AND BelongCompanyCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Counts the employees of one office. COUNT(*) always returns exactly one row, so an office
    ''' with no employees gives a view with one row holding 0, not an empty view. The single unnamed
    ''' column is best read by index.
    ''' </summary>
    Public Function GetOfficeBelongNumData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT COUNT(*) FROM TB_StaffMst" _
                    & " WHERE EmployeeFlag='True' AND OfficeCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Counts the full-time trading chiefs of one office and returns a one-row view in the same
    ''' way, whether or not the chiefs are also flagged as employees.
    ''' </summary>
    Public Function GetOfficeTradingBelongNumData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT COUNT(*) FROM TB_StaffMst" _
                    & " WHERE FullTimeTradingChiefFlag='True' AND OfficeCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Counts a staff row only when it carries both the employee flag and the trading-chief flag.
    ''' The result can therefore never exceed either of the two counts above for the same office.
    ''' </summary>
    Public Function GetEmployeeOfTradingBelongNumData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT COUNT(*) FROM TB_StaffMst" _
                    & " WHERE EmployeeFlag='True' AND FullTimeTradingChiefFlag='True' AND OfficeCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''添付書類

    Public Function GetDocData(ByVal lngID As Integer) As DataView
        ' Fetches the attachment rows that share one AttachCD, sorted by Yobi1. An AttachCD with
        ' no attachments yields an empty view.
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_NewModModDocSub WHERE AttachCD='" & lngID & "' ORDER BY Yobi1"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function
    ''' <summary>
    ''' Returns the same rows as GetDocData, ordered by Yobi6, plus a PrintSort column. PrintSort
    ''' turns a blank, NULL or non-numeric Yobi6 into 999999, so values 2, blank and x give 2,
    ''' 999999 and 999999. The ORDER BY uses Yobi6 itself, so PrintSort only changes the order when
    ''' the view is sorted on it.
    ''' </summary>
    Public Function GetDocData_B02(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        'Yobi6順に並び替え
        sqlString = "SELECT *,CASE WHEN Yobi6 = '' THEN 999999 WHEN Yobi6 IS NULL THEN 999999 WHEN ISNUMERIC(Yobi6)=0 THEN 999999 ELSE Yobi6 END AS PrintSort FROM TB_NewModModDocSub WHERE AttachCD='" & lngID & "' ORDER BY Yobi6"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Joins a company's business rows to MB_Business to add Name and Code. The condition
    ''' BusinessCode &gt; 0 drops codes of 0 or below, and also drops NULL codes, because a
    ''' comparison with NULL is never true.
    ''' </summary>
    Public Function GetBussinessData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT TB_Business.*, MB_Business.Name, MB_Business.Code" _
                & " FROM TB_Business LEFT JOIN MB_Business ON TB_Business.BusinessCode = MB_Business.Code" _
                & " WHERE TB_Business.BusinessCode > 0 AND TB_Business.BelongCompanyCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Applies the same pattern to groups. Only GroupCD values above 0 are kept, and a group code
    ''' missing from MB_GROUP still returns the row, with Name and Code as DBNull.
    ''' </summary>
    Public Function GetGROUPData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT TB_GROUP.*, MB_GROUP.Name, MB_GROUP.Code" _
                    & " FROM TB_GROUP LEFT JOIN MB_GROUP ON TB_GROUP.GroupCD = MB_GROUP.Code" _
                    & " WHERE TB_GROUP.GroupCD > 0 AND TB_GROUP.BelongCompanyCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function
    ''' <summary>
    ''' Looks up a single city row by CityCode, compared as quoted text.
    ''' </summary>
    Public Function GetCityCDData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_City WHERE CityCode = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Looks up one prefecture in T_PrefMst by PrefCD, compared as quoted text.
    ''' </summary>
    Public Function GetPrefData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM T_PrefMst WHERE PrefCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Looks up one license holder row by LicenseHoldersCD. An unknown code gives an empty view.
    ''' </summary>
    Public Function GetLicenseHoldersNMData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM MB_LicenseHolders WHERE LicenseHoldersCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Finds a staff member's job code by matching the ExecutiveNM text against JobNM, so a code is
    ''' found only when the two names are exactly equal. Otherwise the LEFT JOIN still returns the
    ''' staff row, with DBNull in both columns.
    ''' </summary>
    Public Function GetJoBData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT TB_JobNMMst.JobNMCD,TB_JobNMMst.JobNM FROM TB_StaffMst LEFT JOIN TB_JobNMMst ON TB_StaffMst.ExecutiveNM = TB_JobNMMst.JobNM WHERE StaffCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Returns all TB_WORK rows of one company, with no ordering.
    ''' </summary>
    Public Function GetWorkHistoryData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_WORK WHERE BelongCompanyCD='" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' [Order] is bracketed because Order is an SQL keyword. Rows are sorted by it, and by
    ''' PeriodYear1 within equal Order values.
    ''' </summary>
    Public Function GetMediationInfoData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_MediationInfo WHERE BelongCompanyCD='" & lngID & "' ORDER BY [Order],PeriodYear1"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Returns a company's trade rows using the same two-level order as the mediation query: Order
    ''' first, then PeriodYear1.
    ''' </summary>
    Public Function GetTradeInfoData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_Trade_Info" _
                & " WHERE BelongCompanyCD='" & lngID & "' ORDER BY [Order],PeriodYear1"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Returns every stockholder of one company, in Sort order.
    ''' </summary>
    Public Function GetSTOCKHOLDERData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_STOCKHOLDER" _
                    & " WHERE BelongCompanyCD='" & lngID & "' ORDER BY Sort"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function
    ''' <summary>
    ''' Keeps only holders with a Proportion of at least 5, so 5 is included and 4.9 is not. NULL
    ''' proportions fail the comparison and are left out.
    ''' </summary>
    Public Function GetOver5STOCKHOLDERData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_STOCKHOLDER" _
                    & " WHERE Proportion >= 5 AND BelongCompanyCD='" & lngID & "' ORDER BY Sort"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Starts from the staff row and left-joins its history. A staff member with no history entries
    ''' still returns one row whose history columns are DBNull. One with three entries returns three
    ''' rows, each repeating the staff columns, ordered by PeriodFrom.
    ''' </summary>
    Public Function GetHistoryData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_StaffMst LEFT JOIN TB_History ON TB_StaffMst.StaffCD=TB_History.StaffCD WHERE TB_StaffMst.StaffCD ='" & lngID & "' ORDER BY TB_History.PeriodFrom"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Returns all TB_FORTUNE rows of one company, with no ordering.
    ''' </summary>
    Public Function GetFortuneData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_FORTUNE WHERE BelongCompanyCD='" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Lists a company's executives with their job code and a PrintSort column, using the same
    ''' 999999 rule for a blank or NULL RosterRanking. SELECT * already includes
    ''' TB_JobNMMst.JobNMCD, so naming it again adds a second copy that the adapter renames with a
    ''' numeric suffix.
    ''' </summary>
    Public Function GetExecutiveData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT *,TB_JobNMMst.JobNMCD,CASE WHEN TB_StaffMst.RosterRanking = '' THEN 999999 WHEN RosterRanking IS NULL THEN 999999 ELSE RosterRanking END AS PrintSort" _
                    & " FROM TB_StaffMst LEFT JOIN TB_JobNMMst ON TB_StaffMst.ExecutiveNM = TB_JobNMMst.JobNM" _
                    & " WHERE ExecutiveFlg='True' AND BelongCompanyCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Returns the office flagged as central for a company, together with the prefecture names of
    ''' its city. A company with several flagged offices gets several rows.
    ''' </summary>
    Public Function GetCentralOfficeData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT *,TB_City.PrefName1,TB_City.PrefName2,TB_City.PrefName3" _
                    & " FROM TB_OfficeMst LEFT JOIN TB_City ON TB_OfficeMst.CityCD=TB_City.CityCode" _
                    & " WHERE CentralOfficeFlg='True' AND BelongCompanyCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function
    ''' <summary>
    ''' Issues the same SQL as GetCentralOfficeData, so both methods return identical views for the
    ''' same company code.
    ''' </summary>
    Public Function GetCentralOfficeInfo(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT *,TB_City.PrefName1,TB_City.PrefName2,TB_City.PrefName3" _
                    & " FROM TB_OfficeMst LEFT JOIN TB_City ON TB_OfficeMst.CityCD=TB_City.CityCode" _
                    & " WHERE CentralOfficeFlg='True' AND BelongCompanyCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function
    'Profile 申請者
    Public Function GetApplicantData(ByVal lngID As Integer, Optional blnFromPrint As Boolean = False) As DataView
        ' Returns the staff flagged as applicant for a company. If blnFromPrint is left at its
        ' default of False, an empty result is returned silently.
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_StaffMst WHERE ApplicantFlag='True' AND BelongCompanyCD = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView
        ' The message appears only for a print call that finds no applicant. It asks the user to
        ' mark a staff member as the applicant representative in the staff list.
        If dtlist.Count = 0 And blnFromPrint = True Then
            gMsgbox(enmMsgbox.msgInfo, "申請者欄記載者(代表者)が存在しません。" & vbCrLf & "職員登録一覧から職員を選択して、申請者欄記載者(代表者)にチェックを入れてください。", "")
            ' Setting gPrintCancel is how the empty result is signalled beyond the message. This
            ' method never sets the flag back to False, so it stays True until something else
            ' resets it.
            gPrintCancel = True
            Return dtlist
        End If



        Return dtlist
    End Function

    Public Function GetBelongExecutiveData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon

        ' The parentheses group the three role flags so that the company filter applies to all of
        ' them. Without them, AND would bind tighter than OR, and an adviser or executive from any
        ' company would match.
        sqlString = "SELECT * FROM TB_StaffMst WHERE (DecreeNo2ServantFlag='True' OR AdviserFlag='True' OR ExecutiveFlg='True') AND BelongCompanyCD = '" & lngID & "'"


        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' TB_SecurityInfo
    ''' 担保していることを証する書面提供申出書（TB_SecurityInfo）
    ''' </summary>
    Public Function GetSecurityInfoData(ByVal lngID As Integer) As DataView
        ' Reads the TB_SecurityInfo rows of one DocID. Selecting TB_SecurityInfo.* returns only
        ' that table's columns.
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT TB_SecurityInfo.* FROM TB_SecurityInfo WHERE DocID = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' TB_SecurityDeposit
    ''' </summary>
    Public Function GetSecurityDepositData(ByVal lngID As Integer) As DataView
        ' Reads the deposit rows of one DocID, compared as quoted text.
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT TB_SecurityDeposit.* FROM TB_SecurityDeposit WHERE DocID = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' TB_SecurityOffice
    ''' 事務所ごとに書面を担保に供した旨を証する書面」（非併記用）
    ''' </summary>
    Public Function GetSecurityOfficeData(ByVal lngID As Integer) As DataView
        ' Reads the per-office security rows of one DocID. An unknown DocID gives an empty view.
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT TB_SecurityOffice.* FROM TB_SecurityOffice WHERE DocID = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Returns the TB_Apology row whose ID matches the quoted key.
    ''' </summary>
    Public Function GetApologyData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_Apology WHERE ID = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function
    ''' <summary>
    ''' Returns the TB_Promise row whose ID matches the quoted key.
    ''' </summary>
    Public Function GetPromiseData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_Promise WHERE ID = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Returns the TB_Proxy row whose ID matches the quoted key.
    ''' </summary>
    Public Function GetProxyData(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_Proxy WHERE ID = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Returns the TB_BusinessGuaranteeBack row whose ID matches the quoted key.
    ''' </summary>
    Public Function GetBussinessRegain(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_BusinessGuaranteeBack WHERE ID = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Returns the TB_NoLoanOffer row whose ID matches the quoted key.
    ''' </summary>
    Public Function GetNoLoanOffer(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_NoLoanOffer WHERE ID = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Returns the TB_Reissue row whose ID matches the quoted key.
    ''' </summary>
    Public Function GetReissue(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_Reissue WHERE ID = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function

    ''' <summary>
    ''' Returns the TB_502 row whose ID matches the quoted key; like the methods above, it returns
    ''' an empty view when nothing matches.
    ''' </summary>
    Public Function Get502(ByVal lngID As Integer) As DataView
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_502 WHERE ID = '" & lngID & "'"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView

        Return dtlist
    End Function


    ''' <summary>
    ''' Looks up TB_Doc by form file name and returns a single DataRow instead of a view.
    ''' </summary>
    Public Function GetTBDocData(ByVal strFileName As String) As DataRow
        Dim oleConn As New OleDbConnection
        Dim oleAdapter As New OleDbDataAdapter
        Dim sqlString As String = String.Empty
        Dim DtsGetData As New DataSet
        oleConn.ConnectionString = gstrCon
        sqlString = "SELECT * FROM TB_Doc WHERE Form = ?"

        oleAdapter.SelectCommand = New OleDbCommand(sqlString, oleConn)
        ' OleDb binds ? placeholders by position, so the name @Form is only a label. A Nothing
        ' file name is sent as an empty string, so the parameter always carries a value.
        oleAdapter.SelectCommand.Parameters.AddWithValue("@Form", If(strFileName, String.Empty))
        DtsGetData.Clear()
        oleAdapter.Fill(DtsGetData)

        Dim tblGetData As DataTable = DtsGetData.Tables(0)
        Dim dtlist As DataView = tblGetData.DefaultView
        ' With no matching row, Rows(0) throws, and the caller gets an exception instead of
        ' Nothing. With several matches, only the first in the order the provider returned them is
        ' used.
        Return DtsGetData.Tables(0).Rows(0)

    End Function
  
    ''' <summary>
    ''' The class holds no connection or other resource between calls, because each method creates
    ''' its own connection, adapter and DataSet locally. Wrapping an instance in Using therefore
    ''' releases nothing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
