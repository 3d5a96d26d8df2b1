' Loads the staff-entry form and, in edit and applicant modes, brings up an existing staff record
' for the caller's company. The caller sets the company code, staff code and button mode through
' the write properties before the form is shown. Load then fills the shared dataset mds, binds the
' edit controls in edit and applicant modes, and loads an updatable table that the binding source
' ends up pointing at. Each loading step reports its own failure and rethrows it as
' AddStaffException, so Load only closes the form. In edit and applicant modes the requested staff
' code must exist among the company's rows, or the user is told and the form closes.
Imports System.Data.OleDb
Imports System.Runtime
Imports Aldevo.IMEComp.clsGetKana
Imports GrapeCity.Win.MultiColumnComboBox

Partial Public Class frmAddStaff
    Inherits System.Windows.Forms.Form

    '追加・更新時
    Private WithEvents clsNM As IMEComp.clsGetKana

    ''' <summary>
    ''' Company code passed as the only parameter of every query here; it must be set before the
    ''' form loads, because Load uses it at once.
    ''' </summary>
    Public WriteOnly Property CompanyCDInfo() As Long
        Set(ByVal Value As Long)
            mlngCompanyCD = Value
        End Set
    End Property

    ''' <summary>
    ''' Staff code of the record to open; in edit and applicant modes the binding source is
    ''' positioned on the row whose StaffCD equals it.
    ''' </summary>
    Public Property StaffCDInfo() As Long
        Get
            Return mlngStaffCD
        End Get
        Set(ByVal Value As Long)
            mlngStaffCD = Value
        End Set
    End Property

    ''' <summary>
    ''' Mode set by the caller: _Edit and _Applicant load, bind and position on an existing row,
    ''' while _Add skips binding and table loading.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    Public WriteOnly Property FormInfo() As clsCommon.enmForm
        Set(ByVal Value As clsCommon.enmForm)
            mintForm = Value
        End Set
    End Property

    Public Property StaffNM() As String
        Get
            Return mstrStaffNM
        End Get
        Set(ByVal Value As String)
            mstrStaffNM = Value
        End Set
    End Property

    Public Property ExecutiveNM() As String
        Get
            Return mstrExecutiveNM
        End Get
        Set(ByVal Value As String)
            mstrExecutiveNM = Value
        End Set
    End Property

    Public Property StaffKana() As String
        Get
            Return mstrStaffKana
        End Get
        Set(ByVal Value As String)
            mstrStaffKana = Value
        End Set
    End Property

    Public Property IsCancel() As Boolean
        Get
            Return mblnCancel
        End Get
        Set(ByVal Value As Boolean)
            mblnCancel = Value
        End Set
    End Property

    ''' <summary>
    ''' Order matters: Set_AllData fills mds before Set_Bindings binds to mds.Tables(0), and
    ''' Set_DataSetTableData later repoints the same binding source, so controls bound through it
    ''' follow the newer table.
    ''' </summary>
    Private Sub frmAddStaff_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'IMEコンポーネント用イベント作成
            clsNM = New IMEComp.clsGetKana(txtNM)

            'アプリケーションクラスをインスタンス化
            Using clsApp As New clsApplication

            End Using

            'データセットセット
            Set_AllData()
            If mintEventValue = clsCommon.enmBtnEvent._Edit Or mintEventValue = clsCommon.enmBtnEvent._Applicant Then
                'データバインディングセット
                Set_Bindings()
            End If

            '会社テーブル等データセット
            Set_DataSetTableData()

            'コントロール操作セット
            Set_Controls()

            mblnLoad = False
            ' Lets the form receive key presses before the focused control does.
            KeyPreview = True

        Catch ex As AddStaffException
            ' The failing step has already shown its message or the not-found notice before
            ' AddStaffException arrives, so the form just closes.
            Close()
        Catch ex As Exception
            ' Any other exception, such as one from Set_Controls, is reported here at stop level
            ' before the form closes.
            Call gErrMsg("frmAddStaff - frmAddStaff_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Close()
        End Try
    End Sub

    Private Sub Set_AllData()

        Dim OleDbConnection As New OleDbConnection
        Dim adapter As New OleDbDataAdapter

        Try

            OleDbConnection.ConnectionString = gstrCon

            ' Applicant mode reads with its own SQL text; in either mode a single positional
            ' parameter, the company code, is added below.
            If mintEventValue = clsCommon.enmBtnEvent._Applicant Then
                adapter.SelectCommand = New OleDbCommand(mstrAddStaffSQLApp, OleDbConnection)
            Else
                adapter.SelectCommand = New OleDbCommand(mstrAddStaffSQL, OleDbConnection)
            End If
            '会社CDをバインド
            Dim prmBelongCompanyCD As OleDbParameter = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            ' OleDb matches parameters to ? marks by their order, not by name, so this must remain
            ' the first parameter added.
            adapter.SelectCommand.Parameters.Add(prmBelongCompanyCD)

            'SELECT文発行 データセット
            adapter.Fill(mds)

        Catch ex As Exception
            Call gErrMsg("frmAddStaff - Set_AllData", ex.StackTrace)
            ' Rethrowing as AddStaffException lets Load close the form without reporting the same
            ' error a second time.
            Throw New AddStaffException
        Finally
            'データアダプタ破棄
            OleDbConnection.Dispose()
            adapter.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Binds each edit control to a column of the first table through TStaffMstBindingSource. It
    ''' must run only once per form, because binding the same control property twice raises an
    ''' exception. Date columns display with the pattern ggyy年MM月dd日, where gg is the era and yy the
    ''' year within that era.
    ''' </summary>
    Private Sub Set_Bindings()

        Try

            'バインディングセット
            TStaffMstBindingSource.DataSource = mds.Tables(0)

            '***共通情報***
            '職員CD
            txtStaffCD.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "StaffCD", True, DataSourceUpdateMode.OnValidation, String.Empty))
            '生年月日
            txtBirthday.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "Birthday", True, DataSourceUpdateMode.OnValidation, String.Empty, "ggyy""年""MM""月""dd""日"""))
            '郵便番号
            txtZipCD.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "ZipCD", True))
            'カナ
            txtStaffKana.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "StaffKana", True))
            '名前
            txtNM.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "NM", True))
            '住所1
            txtAddress1.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "Address1", True))
            '住所2
            txtAddress2.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "Address2", True))
            '入社年月日
            txtJoinedDate.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "JoinedDate", True, DataSourceUpdateMode.OnValidation, String.Empty, "ggyy""年""MM""月""dd""日"""))
            'ご本人住民票有り県
            txtCityName.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "RegistPref", True))
            '登録番号１
            txtRegistNumber1.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "RegistNumber1", True, DataSourceUpdateMode.OnValidation, String.Empty))
            '登録番号２
            txtRegistNumber2.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "RegistNumber2", True))
            '登録番号３
            txtRegistNumber3.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "RegistNumber3", True))
            '社員№
            txtEmployeeNo.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "EmployeeNo", True))
            '職種記号
            txtJobType.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "JobType", True))
            '登録簿順位
            txtRegistrySeq.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "RosterRanking", True, DataSourceUpdateMode.OnValidation, String.Empty))
            '備考
            txtNote.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "Note", True))

            '所属
            '社員ID2
            txtEmployeeNumber2.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "EmployeeNumber2", True))
            'TEL
            txtTEL.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "TEL", True))
            'FAX
            txtFax.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "Fax", True))
            '市区町村CD
            txtCityCD.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "CityCD", True))
            '登録年月日
            txtRegistDate.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "RegistDate", True, DataSourceUpdateMode.OnValidation, String.Empty, "ggyy""年""MM""月""dd""日"""))
            '撮影日
            txtShootingDate.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "ShootingDate", True, DataSourceUpdateMode.OnValidation, String.Empty, "ggyy""年""MM""月""dd""日"""))
            '有効期限
            txtExpirationDate.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "ExpirationDate", True, DataSourceUpdateMode.OnValidation, String.Empty, "ggyy""年""MM""月""dd""日"""))
            'フラグ
            chkApplicantFlag.DataBindings.Add(New Binding("Checked", TStaffMstBindingSource, "ApplicantFlag", True))
            ' In applicant mode the applicant flag stays visible but cannot be changed.
            If mintEventValue = clsCommon.enmBtnEvent._Applicant Then
                chkApplicantFlag.Enabled = False
            End If
            '代表者
            chkExecutiveFlg.DataBindings.Add(New Binding("Checked", TStaffMstBindingSource, "ExecutiveFlg", True))
            '第二種
            chkDecreeNo2ServantFlag.DataBindings.Add(New Binding("Checked", TStaffMstBindingSource, "DecreeNo2ServantFlag", True))
            '有資格管理責任者
            chkResidentBuildingTradingChiefFlag.DataBindings.Add(New Binding("Checked", TStaffMstBindingSource, "ResidentBuildingTradingChiefFlag", True))
            '常勤の管理者
            chkFullTimeTradingChiefFlag.DataBindings.Add(New Binding("Checked", TStaffMstBindingSource, "FullTimeTradingChiefFlag", True))
            '顧問
            chkAdviserFlg.DataBindings.Add(New Binding("Checked", TStaffMstBindingSource, "AdviserFlag", True))
            '株主（割合）
            chkStockHolderFlg.DataBindings.Add(New Binding("Checked", TStaffMstBindingSource, "StockHolderFlag", True))
            '従業員・パートユーザー区分
            chkEmployeeFlg.DataBindings.Add(New Binding("Checked", TStaffMstBindingSource, "EmployeeFlag", True))
            ' Mono parses an empty box to the column's type instead of taking the null value given
            ' above; a number fails, and its box keeps the focus. Its Binding constructor also drops
            ' the formatting asked for, so a date showed without the era format given above
            For Each txt As TextBox In {txtBirthday, txtJoinedDate, txtRegistNumber1, txtRegistrySeq, txtRegistDate, txtShootingDate, txtExpirationDate}
                ' These seven boxes are exactly the ones bound with String.Empty as their null
                ' value, and each has a single binding, so DataBindings(0) is that binding.
                AddHandler txt.DataBindings(0).Parse, AddressOf NullText_Parse
                txt.DataBindings(0).FormattingEnabled = True
            Next

        Catch ex As Exception
            Call gErrMsg("frmAddStaff - Set_Bindings", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddStaffException
        End Try

    End Sub

    Private Sub NullText_Parse(sender As Object, e As ConvertEventArgs)
        ' For example, clearing the birthday box gives "", which equals the binding's String.Empty
        ' null value, so DBNull is stored in Birthday instead of a failed date parse; any other
        ' text passes through unchanged.
        If e.Value.Equals(CType(sender, Binding).NullValue) Then e.Value = DBNull.Value
    End Sub

    ''' <summary>
    ''' Decides whether the applicant flag box may be changed for the given staff code, based on
    ''' which of the company's staff already hold ApplicantFlag.
    ''' </summary>
    Private Sub Chk_ApplicantFlag(strStaffCD As String)

        Dim OleDbConnection As New OleDbConnection
        Dim adapter As New OleDbDataAdapter
        Dim prmBelongCompanyCD As OleDbParameter
        Dim ds As New DataSet

        Try

            OleDbConnection.ConnectionString = gstrCon

            adapter.SelectCommand = New OleDbCommand("SELECT StaffCD,ApplicantFlag FROM TB_StaffMst WHERE BelongCompanyCD = ?", OleDbConnection)

            '会社CDをバインド
            prmBelongCompanyCD = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            adapter.SelectCommand.Parameters.Add(prmBelongCompanyCD)

            'SELECT文発行 データセット
            adapter.Fill(ds)

            ' The DataTable filter compares the flag with the string 'True'; with staff 12 flagged
            ' and staff 15 not, drs holds only the row for 12.
            Dim drs As DataRow() = ds.Tables(0).Select("ApplicantFlag = 'True'")
            ' Applicant mode already disabled the box in Set_Bindings, so its state is left
            ' untouched there.
            If mintEventValue <> clsCommon.enmBtnEvent._Applicant Then
                If drs.Count > 0 Then
                    ' Only the first flagged row is checked: with staff 12 flagged, opening 12
                    ' enables the box and opening 15 disables it, so the flag cannot pass to a
                    ' second person from here.
                    If drs(0)("StaffCD") = strStaffCD Then
                        chkApplicantFlag.Enabled = True
                    Else
                        chkApplicantFlag.Enabled = False
                    End If
                Else
                    ' With no flagged row, an unchecked box keeps its current state so anyone may
                    ' take the flag, while a box already checked is locked.
                    If chkApplicantFlag.Checked Then
                        chkApplicantFlag.Enabled = False
                    End If
                End If
            End If

        Catch ex As Exception
            Call gErrMsg("frmAddStaff - Set_AllData", ex.StackTrace)
            Throw New AddStaffException
        Finally
            'データアダプタ破棄
            OleDbConnection.Dispose()
            adapter.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' In edit and applicant modes this reloads mds, builds an updatable table through da and bd,
    ''' and leaves the binding source on that table at the requested staff; in add mode it does
    ''' nothing.
    ''' </summary>
    Private Sub Set_DataSetTableData()

        Try

            If mintEventValue = clsCommon.enmBtnEvent._Edit Or mintEventValue = clsCommon.enmBtnEvent._Applicant Then

                'データセットセット
                Try
                    'OleDbコネクション
                    Dim OleDbConnection As OleDbConnection = New OleDbConnection
                    'データアダプタ
                    Dim adapter As New OleDbDataAdapter

                    ' Clearing mds first stops Fill from adding a second copy of the rows
                    ' Set_AllData already loaded.
                    Try

                        'データセットクリア
                        mds.Clear()

                        'OleDbコネクション オープン
                        OleDbConnection.ConnectionString = gstrCon
                        'SQL文 編集 データセット

                        If mintEventValue = clsCommon.enmBtnEvent._Applicant Then
                            ' The chosen text overwrites mstrAddStaffSQL; applicant mode narrows
                            ' the company's rows to those whose flag is set.
                            mstrAddStaffSQL = "SELECT * FROM TB_StaffMst WHERE BelongCompanyCD = ? AND ApplicantFlag = 1"
                        Else
                            mstrAddStaffSQL = "Select * FROM TB_StaffMst WHERE BelongCompanyCD = ?"
                        End If

                        adapter.SelectCommand = New OleDbCommand(mstrAddStaffSQL, OleDbConnection)

                        '会社CDをバインド
                        Dim prmBelongCompanyCD As OleDbParameter = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
                        adapter.SelectCommand.Parameters.Add(prmBelongCompanyCD)

                        'SELECT文発行 データセット
                        adapter.Fill(mds)

                        'データソース作成
                        'バインディングソース
                        TStaffMstBindingSource.DataSource = mds.Tables(0)
                        'バインディングソース
                        BindingNavigator1.BindingSource = TStaffMstBindingSource
                        '１レコード目に移動
                        TStaffMstBindingSource.Position = TStaffMstBindingSource.Find("StaffCD", mlngStaffCD)

                    Catch ex As Exception
                        Call gErrMsg("frmCompanyInfoList - Set_AllData", ex.StackTrace)
                        Throw New AddStaffException
                    Finally
                        'データアダプタ破棄
                        OleDbConnection.Dispose()
                        adapter.Dispose()
                    End Try

                    'OleDbコネクション オープン
                    OleDbConnection.ConnectionString = gstrCon

                    '更新用SQL文 編集　
                    Dim strSQL As String = "Select * FROM TB_StaffMst WHERE BelongCompanyCD = ?"

                    '更新用アダプタ　定義
                    da = New OleDbDataAdapter(strSQL, gstrCon)
                    ' Unlike the read above, this table always holds all of the company's staff,
                    ' even in applicant mode. The command builder derives insert, update and
                    ' delete commands from this select, and OverwriteChanges makes them match rows
                    ' by key only, so saving replaces another user's change instead of raising a
                    ' concurrency error.
                    da.SelectCommand.Parameters.Add(New OleDbParameter("@BelongCompanyCD", mlngCompanyCD))

                    'コマンドビルダー
                    bd = New OleDbCommandBuilder(da)

                    '同時変更をする場合
                    bd.ConflictOption = ConflictOption.OverwriteChanges

                    'Fill
                    da.Fill(dt)

                    'データソース作成
                    'バインディングソース
                    TStaffMstBindingSource.DataSource = dt
                    'バインディングソース
                    BindingNavigator1.BindingSource = TStaffMstBindingSource
                    '１レコード目に移動
                    TStaffMstBindingSource.Position = TStaffMstBindingSource.Find("StaffCD", mlngStaffCD)

                Catch ex As Exception
                    ' Reported under this method's name; Load then closes the form.
                    Call gErrMsg("frmStaffMst - Set_DataSetTableData", ex.StackTrace)
                    Throw New AddStaffException
                End Try

                ' Find returns -1 when no row in the bound table has that StaffCD, which stops the
                ' load with a not-found message.
                If TStaffMstBindingSource.Find("StaffCD", mlngStaffCD) = -1 Then
                    Call gMsgbox(enmMsgbox.msgStop, gstrDataNothing)
                    Throw New AddStaffException
                End If

                '行取得
                mdrv = DirectCast(TStaffMstBindingSource.Current, DataRowView)

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then

            End If

        Catch ex As AddStaffException
            ' The inner block has already shown its error or the not-found notice, so it is passed
            ' on without a second report.
            Throw New AddStaffException
        Catch ex As Exception
            ' Anything raised outside the inner block, such as reading Current, is reported here
            ' before Load closes the form.
            Call gErrMsg("frmAddStaff - Set_DataSetTableData", ex.StackTrace)
            Throw New AddStaffException
        End Try

    End Sub

End Class
