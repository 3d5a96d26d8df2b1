' Adds, edits or deletes one company's stockholder rows in TB_STOCKHOLDER, typed in by hand or
' copied from a staff record picked in the combo box. In Edit mode, Load fills dt through the
' OleDb adapter da and its command builder, binds the text boxes to it through
' TStockHolderBindingSource and BindingNavigator1, and positions on the row whose ID equals
' StaffCDInfo; both modes then fill the combo. A staff pick copies and locks the personal fields,
' while the blank entry clears and unlocks them. Closing writes back through da.Update in Edit
' mode or runs a parameterized INSERT in Add mode.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Aldevo.Extensions
Imports Aldevo.IMEComp

Public Class frmAddStockholder
    ' Form only code
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    ''' <summary>
    ''' Replaced in Set_DataSetTableData by an adapter whose SELECT covers the company's
    ''' stockholders; the command builder bd gives it the commands that da.Update(dt) uses in the
    ''' navigator and close handlers.
    ''' </summary>
    Private da As New System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Edit-mode table that the binding source ends up showing and that da.Update writes back; a
    ''' second fill of the same query also goes into mds.
    ''' </summary>
    Private dt As New DataTable
    ''' <summary>
    ''' Current row view of the binding source, reassigned after each position change.
    ''' </summary>
    Private mdrv As DataRowView
    Private mds As New DataSet
    ''' <summary>
    ''' Holds the result of the single-staff lookup in Set_DataBindings; it is cleared before each
    ''' fill so Rows(0) is always the latest pick.
    ''' </summary>
    Private bindmds As New DataSet
    ''' <summary>
    ''' Ends right after the equals sign, so a caller must append the company value before adding
    ''' the ORDER BY fragment.
    ''' </summary>
    Private mstrSTOCKHOLDERSQL As String =
        "SELECT * From TB_STOCKHOLDER WHERE BelongCompanyCD = "
    ''' <summary>
    ''' Ends with the table name and a dot, so a caller appends the column; every caller here
    ''' appends StaffCD.
    ''' </summary>
    Private mstrSTOCKHOLDEROrderby As String =
        " ORDER BY TB_STOCKHOLDER."
    ''' <summary>
    ''' LEFT JOIN keeps a staff member who has no stockholder row: the staff columns are filled and
    ''' the TB_STOCKHOLDER columns come back null. The single ? is bound by position, as OleDb
    ''' ignores parameter names.
    ''' </summary>
    Private mstrStaffMstSQL As String =
    "SELECT TB_StaffMst.StaffCD,TB_StaffMst.NM,TB_StaffMst.StaffKana,TB_StaffMst.Address1,TB_StaffMst.Birthday,TB_StaffMst.CityCD,TB_StaffMst.ZipCD,TB_STOCKHOLDER.* From TB_StaffMst " &
    "LEFT JOIN TB_STOCKHOLDER ON TB_StaffMst.StaffCD=TB_STOCKHOLDER.StaffCD " &
    "WHERE TB_StaffMst.StaffCD=?"
    ''' <summary>
    ''' Stays True until Load has bound the combo, so selection changes raised while the combo is
    ''' being filled do not reach Set_DataBindings.
    ''' </summary>
    Private mblnLoad As Boolean = True
    Private objCon As New System.Data.OleDb.OleDbConnection()
    Private bd As OleDbCommandBuilder
    ''' <summary>
    ''' Created over txtPersonName in Load; its Converted event feeds clsGetKana_Converted.
    ''' </summary>
    Private WithEvents clsNM As clsGetKana
    Private mlngCompanyCD As Long
    ''' <summary>
    ''' Decides between the Edit path (load and bind existing rows, save with da.Update) and the Add
    ''' path (INSERT on close).
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent
    Private mlngStaffCD As Long

    ''' <summary>
    ''' Must be set before the form loads, since every query here filters on it.
    ''' </summary>
    Public WriteOnly Property CompanyCDInfo As Long
        Set(value As Long)
            mlngCompanyCD = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Load, which branches on it.
    ''' </summary>
    Public WriteOnly Property btnEvent As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

    ''' <summary>
    ''' Matched against the ID column of TB_STOCKHOLDER in Set_DataSetTableData, not against
    ''' StaffCD.
    ''' </summary>
    Public Property StaffCDInfo As Long
        Get
            Return mlngStaffCD
        End Get
        Set(ByVal value As Long)
            mlngStaffCD = value
        End Set
    End Property

    ''' <summary>
    ''' Mono validates every box before the form closes, where .NET validates only the one being
    ''' left: a city code 0 (stored for none) would refuse every close.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate()
    End Function

    ''' <summary>
    ''' Order matters: in Edit mode the table must be loaded before Set_Bindings binds to the
    ''' binding source, and Set_Controls reads the bound txtStaffCD. mblnLoad is cleared only after
    ''' the combo is filled. KeyPreview lets the form's KeyDown handler see keys before the focused
    ''' box does.
    ''' </summary>
    Private Sub frmAddStockholder_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            clsNM = New clsGetKana(txtPersonName)
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Set_DataSetTableData()
                Set_Bindings()
                Set_Controls()
            End If

            Call Set_ComboBox_StockHolderNM(True)
            mblnLoad = False
            Me.KeyPreview = True

        Catch ee As StockholderException
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - frmAddStockholder_Load", ex.StackTrace)
            Me.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Reads all of the company's stockholders ordered by StaffCD into mds; any failure is reported
    ''' and turned into StockholderException, and the Finally disposes the connection and adapter on
    ''' both paths. Fill opens and closes the connection by itself.
    ''' </summary>
    Private Sub Set_AllData()

        Dim cn As OleDbConnection = New OleDbConnection
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter

        Try
            cn.ConnectionString = gstrCon
            adapter.SelectCommand = New OleDbCommand(mstrSTOCKHOLDERSQL & mstrSTOCKHOLDEROrderby & "StaffCD", cn)
            Dim param As OleDbParameter = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            adapter.SelectCommand.Parameters.Add(param)
            adapter.Fill(mds)
        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - Set_AllData", ex.StackTrace)
            Throw New StockholderException()
        Finally
            cn.Dispose()
            adapter.Dispose()

        End Try

    End Sub
    ''' <summary>
    ''' Binds each box to a column of the current row with formatting on. The columns given
    ''' OnValidation and an empty null value show DBNull as an empty box and write back when the box
    ''' is validated. Example: InvestmentAmount 1234567 with "#,0" shows "1,234,567"; Proportion
    ''' 12.5 with "F2" shows "12.50". It must run only once per box, because a second binding of the
    ''' same Text property throws.
    ''' </summary>
    Private Sub Set_Bindings()
        Try
            txtID.DataBindings.Add("Text", TStockHolderBindingSource, "ID", True)
            txtStaffCD.DataBindings.Add("Text", TStockHolderBindingSource, "StaffCD", True)
            txtPersonKana.DataBindings.Add("Text", TStockHolderBindingSource, "Furigana", True)
            txtPersonName.DataBindings.Add("Text", TStockHolderBindingSource, "Name", True)
            txtBirthday.DataBindings.Add("Text", TStockHolderBindingSource, "Birthday", True, DataSourceUpdateMode.OnValidation, String.Empty, "ggyy""年""MM""月""dd""日""")
            txtZipCD.DataBindings.Add("Text", TStockHolderBindingSource, "ZipCode", True)
            txtCityCD.DataBindings.Add("Text", TStockHolderBindingSource, "CityCode", True)
            txtAddress.DataBindings.Add("Text", TStockHolderBindingSource, "Address", True)
            txtStockPossession.DataBindings.Add("Text", TStockHolderBindingSource, "StockPossession", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtInvestmentAmount.DataBindings.Add("Text", TStockHolderBindingSource, "InvestmentAmount", True, DataSourceUpdateMode.OnValidation, String.Empty, "#,0")
            txtProportion.DataBindings.Add("Text", TStockHolderBindingSource, "Proportion", True, DataSourceUpdateMode.OnValidation, String.Empty, "F2")
            txtOrder.DataBindings.Add("Text", TStockHolderBindingSource, "Sort", True, DataSourceUpdateMode.OnValidation, String.Empty)
            ' Runs after the bindings, so it gets the city code of the row now shown rather than
            ' the designer's empty text.
            mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNMShow.Text)


        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - Set_Bindings", ex.StackTrace)
            Throw New StockholderException()
        End Try

    End Sub
    ''' <summary>
    ''' Does work only in Edit mode (Add just clears mds). The company code is placed inside quotes
    ''' in the SQL. The inner catch reports a failure of the first fill, and the outer catch
    ''' rethrows StockholderException without a second report; any other failure is reported once by
    ''' the outer catch.
    ''' </summary>
    Private Sub Set_DataSetTableData()
        Try
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Try
                    mds.Clear()
                    objCon.ConnectionString = gstrCon
                    Dim strSql As String = mstrSTOCKHOLDERSQL & "'" & mlngCompanyCD & "'" & mstrSTOCKHOLDEROrderby & "StaffCD"
                    'Update adapter
                    da = New OleDbDataAdapter(strSql, gstrCon)
                    bd = New OleDbCommandBuilder(da)
                    da.Fill(mds)
                    'Associate adapter filled dataset chart with bindingsource
                    TStockHolderBindingSource.DataSource = mds.Tables(0)
                    'Associate bindingsource with bindingnavigator
                    Me.BindingNavigator1.BindingSource = TStockHolderBindingSource
                    ' Find returns -1 when no ID matches, and the binding source's currency
                    ' manager clamps a negative position to 0, so an unknown ID shows the first
                    ' row.
                    TStockHolderBindingSource.Position = TStockHolderBindingSource.Find("ID", mlngStaffCD)
                    mdrv = TStockHolderBindingSource.Current

                Catch ex As Exception
                    Call gErrMsg("frmAddStockholder - Set_DataSetTableData", ex.StackTrace)
                    Throw New StockholderException()
                End Try
                objCon.ConnectionString = gstrCon
                Dim SQL As String = mstrSTOCKHOLDERSQL & "'" & mlngCompanyCD & "'" & mstrSTOCKHOLDEROrderby & "StaffCD"
                'Associate adapter with dataadapter
                da = New OleDbDataAdapter(SQL, gstrCon)
                'dataadapter Update associated commandbuilder
                bd = New OleDbCommandBuilder(da)
                ' dt is filled by the same adapter that later runs da.Update, so the binding
                ' source must end up on dt for edits to be saved.
                da.Fill(dt)
                'Associate adapter filled dataset chart with bindingsource
                TStockHolderBindingSource.DataSource = dt
                'Associate bindingsource with bindingnavigator
                Me.BindingNavigator1.BindingSource = TStockHolderBindingSource
                TStockHolderBindingSource.Position = TStockHolderBindingSource.Find("ID", mlngStaffCD)
                mdrv = TStockHolderBindingSource.Current
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                mds.Clear()
            End If

        Catch ee As StockholderException
            Throw New StockholderException()
        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - Set_DataSetTableData", ex.StackTrace)
            Throw New StockholderException()
        End Try
    End Sub
    ''' <summary>
    ''' The string is compared numerically with 0, so "0" (the blank combo row) clears and unlocks
    ''' every box and returns. Any other code is looked up in the staff master; the personal columns
    ''' are copied and locked, and the stockholder columns come from the joined row. A code with no
    ''' staff row makes Rows(0) fail, which is reported and turned into StockholderException.
    ''' </summary>
    Private Sub Set_DataBindings(strStaffCD As String)

        If strStaffCD = 0 Then
            '職員マスタ、株主テーブル
            txtPersonKana.Enabled = True
            txtPersonName.Enabled = True
            txtBirthday.Enabled = True
            txtZipCD.Enabled = True
            txtCityCD.Enabled = True
            txtAddress.Enabled = True
            txtCityNMShow.Enabled = True
            btnCityCD.Enabled = True
            txtPersonKana.Text = String.Empty
            txtPersonName.Text = String.Empty
            txtBirthday.Text = String.Empty
            txtZipCD.Text = String.Empty
            txtCityCD.Text = String.Empty
            txtAddress.Text = String.Empty
            txtCityNMShow.Text = String.Empty
            txtID.Text = String.Empty
            txtStaffCD.Text = String.Empty
            txtStockPossession.Text = String.Empty
            txtInvestmentAmount.Text = String.Empty
            txtProportion.Text = String.Empty
            txtOrder.Text = String.Empty
            Exit Sub
        End If
        '社員の選択したStaffCD考量
        'データを取得

        Try
            Dim cn As OleDbConnection = New OleDbConnection
            Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
            Dim param As OleDbParameter
            Try
                bindmds.Clear()

                cn.ConnectionString = gstrCon

                adapter.SelectCommand = New OleDbCommand(mstrStaffMstSQL, cn)
                param = New OleDbParameter("@StaffCD", strStaffCD)
                adapter.SelectCommand.Parameters.Add(param)
                adapter.Fill(bindmds)
            Catch ex As Exception
                Call gErrMsg("frmAddStockholder - Set_DataBindings", ex.StackTrace)
                Throw New StockholderException()
            Finally
                cn.Dispose()
                adapter.Dispose()
            End Try
            txtPersonKana.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("StaffKana"))
            txtPersonName.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("NM"))
            ' A null Birthday gives an empty box; otherwise the DateTime is shown in the current
            ' culture's long date format.
            txtBirthday.Text = mclsCP.gvarNullToEmpty(If(IsDBNull(bindmds.Tables(0).Rows(0).Item("Birthday")), String.Empty, bindmds.Tables(0).Rows(0).Item("Birthday").ToLongDateString))
            txtZipCD.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("ZipCD"))
            txtCityCD.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("CityCD"))
            txtAddress.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("Address1"))
            ' Locked after being filled so that data taken from the staff master cannot be edited
            ' here; the city button is disabled as well.
            txtPersonKana.Enabled = False
            txtPersonName.Enabled = False
            txtBirthday.Enabled = False
            txtZipCD.Enabled = False
            txtCityCD.Enabled = False
            txtAddress.Enabled = False
            txtCityNMShow.Enabled = False
            btnCityCD.Enabled = False
            Call mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNMShow.Text)

            ' These come from the joined TB_STOCKHOLDER row, which is absent (null) for staff
            ' without one; then txtID is empty, which cmdDelete_Click treats as nothing to delete.
            txtID.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("ID"))
            txtStaffCD.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("StaffCD"))
            txtStockPossession.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("StockPossession"))
            txtInvestmentAmount.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("InvestmentAmount"))
            txtProportion.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("Proportion"))
            txtOrder.Text = mclsCP.gvarNullToEmpty(bindmds.Tables(0).Rows(0).Item("Sort"))

        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - Set_DataBindings", ex.StackTrace)
            Throw New StockholderException()
        End Try


    End Sub
    'コントロールの配置等
    Private Sub Set_Controls()

        '名称の値の取得
        Call mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNMShow.Text)

        ' An empty staff code is written as 0 so that the numeric comparison below works. StaffCD
        ' 0 means entered by hand and leaves the personal fields editable; any other value came
        ' from the staff master and locks them.
        If txtStaffCD.Text = String.Empty Then
            txtStaffCD.Text = 0
        End If


        '職員マスタから選択
        If Not txtStaffCD.Text = 0 Then

            '職員マスタ、株主テーブル
            txtPersonKana.Enabled = False
            txtPersonName.Enabled = False
            txtBirthday.Enabled = False
            txtZipCD.Enabled = False
            txtCityCD.Enabled = False
            txtAddress.Enabled = False
            txtCityNMShow.Enabled = False
            btnCityCD.Enabled = False

        Else

            '株主テーブル
            txtPersonKana.Enabled = True
            txtPersonName.Enabled = True
            txtBirthday.Enabled = True
            txtZipCD.Enabled = True
            txtCityCD.Enabled = True
            txtAddress.Enabled = True
            txtCityNMShow.Enabled = True
            btnCityCD.Enabled = True

        End If
        ' Only Add lets a staff pick overwrite the boxes through Set_DataBindings; in Edit mode
        ' the combo is locked.
        If mintEventValue = clsCommon.enmBtnEvent._Edit Then
            cmbStockHolderNM.Enabled = False
        Else
            cmbStockHolderNM.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Lists the company's staff that have the stockholder flag and StaffCD above 0, ordered by
    ''' code and then kana. Column 1 of each row is StaffCD, which the selection handler reads.
    ''' </summary>
    Private Sub Set_ComboBox_StockHolderNM(blnBindFlg As Boolean)

        Dim cn As OleDbConnection = New OleDbConnection
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim param As OleDbParameter
        Dim ds As New DataSet

        Try
            cn.ConnectionString = gstrCon

            Dim strsql As String = ""
            strsql = "SELECT ID, StaffCD, NM FROM TB_StaffMst WHERE StaffCD > 0 AND BelongCompanyCD = ? AND StockHolderFlag='True' ORDER BY StaffCD, StaffKana"
            adapter.SelectCommand = New OleDbCommand(strsql, cn)
            param = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            adapter.SelectCommand.Parameters.Add(param)
            adapter.Fill(ds)
            ' This local dt hides the field dt, so the Edit table that da.Update writes is not
            ' touched.
            Dim dt As DataTable
            dt = ds.Tables(0)
            Dim insertRow As DataRow = dt.NewRow()
            insertRow("ID") = 0
            insertRow("StaffCD") = 0
            insertRow("NM") = "　"
            ' InsertAt(0) puts the entry with ID 0, StaffCD 0 and a full-width space name first,
            ' so the combo starts on it, and choosing it clears and unlocks the boxes.
            dt.Rows.InsertAt(insertRow, 0)

            cmbStockHolderNM.DataSource = dt
            cmbStockHolderNM.ValueMember = "StaffCD"
            cmbStockHolderNM.DisplayMember = "NM"

        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - Set_ComboBox_Director", ex.StackTrace)
            Throw New StockholderException()
        Finally
            cn.Dispose()
            adapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Gives the birthday box to mclsCP.Set_DateBuilder, the same call that the Space key makes in
    ''' the KeyDown handler.
    ''' </summary>
    Private Sub DateBuilder_Click(sender As System.Object, e As System.EventArgs) Handles txtBirthday.Click

        Try
            Call mclsCP.Set_DateBuilder(sender)
        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - DateBuilder_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub
    '６２２追加
    Private Sub FrmAddStockholder_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Space in the birthday box calls the date builder instead of typing a space;
        ' SuppressKeyPress also stops the character. Enter is turned into a Tab through SendKeys,
        ' so focus moves to the next control, which also runs the Validating and LostFocus
        ' handlers of the box being left.
        Try

            'スペース
            If e.KeyCode = Keys.Space And txtBirthday.Focused Then

                e.Handled = True
                e.SuppressKeyPress = True
                If Me.txtBirthday.Focused Then
                    Call mclsCP.Set_DateBuilder(txtBirthday)
                End If
            End If

            'エンターキー
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                System.Windows.Forms.SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - frmAddStockholder_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

    ''' <summary>
    ''' Acts only while the box is enabled, that is, not filled from the staff master. An empty box
    ''' is left alone. Otherwise InStr (1-based) must find the first hyphen at position 4:
    ''' "123-4567" gives 4 and goes to the address lookup, while "1234567" gives 0 and "12-34567"
    ''' gives 3, both rejected with a message and the box cleared.
    ''' </summary>
    Private Sub txtZipCD_LostFocus(sender As Object, e As System.EventArgs) Handles txtZipCD.LostFocus

        If txtZipCD.Enabled = True Then

            Dim strAddress As String = String.Empty

            If txtZipCD.Text = "" Then
            Else
                If InStr(txtZipCD.Text, "-") = 4 Then
                    Call mclsCP.Set_ZipAddress(sender, txtAddress, strAddress)
                Else
                    MsgBox("郵便番号は「123-5678」のようにハイフン区切りで入力してください。", vbOKOnly, "入力値エラー")
                    txtZipCD.Text = ""
                    Exit Sub
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' An empty box becomes "0". Otherwise commas are removed, at most the first 10 characters are
    ''' kept, and the result is converted to Long and reformatted with separators: "1,234,567" gives
    ''' 1234567 and then "1,234,567"; "12345678901" is cut to "1234567890" and gives
    ''' "1,234,567,890".
    ''' </summary>
    Private Sub txtInvestmentAmount_LostFocus(sender As Object, e As System.EventArgs) Handles txtInvestmentAmount.LostFocus

        If sender.Text.ToString = String.Empty Then
            sender.Text = 0
        Else
            Dim strOutBuff As String = CStr(sender.text)
            strOutBuff = strOutBuff.Replace(",", "")
            Dim intLen As Integer = strOutBuff.Count
            If intLen > 10 Then
                strOutBuff = strOutBuff.Substring(0, 10)
            End If
            Dim lngValueChange As Long
            Try
                lngValueChange = CLng((strOutBuff))
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                ' Text that is not a number is treated like an empty amount.
                lngValueChange = 0
            End Try
            sender.Text = lngValueChange.ToString("#,0")
        End If
    End Sub
    ''' <summary>
    ''' Handles only txtCityCD. A True result from Chk_TextFormat sets e.Cancel, which keeps focus
    ''' in the box. An empty code is stored as 0 and the name cleared. A True result from
    ''' IsExistCityCD shows the stop message and also keeps focus there.
    ''' </summary>
    Private Sub NumericText_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtCityCD.Validating
        'チェック
        If mclsCP.Chk_TextFormat(sender.Text.ToString, clsCommon.enmFormatType._Numeric) = True Then
            e.Cancel = True

        Else
            Select Case sender.Name
                Case txtCityCD.Name
                    If txtCityCD.Text.ToString = String.Empty Then
                        txtCityNMShow.Text = ""
                        txtCityCD.Text = 0
                    Else
                        If mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNMShow.Text) Then
                            Call gMsgbox(enmMsgbox.msgStop, "そのコードに該当する市区町村は存在しません。")
                            e.Cancel = True
                        End If
                    End If

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Ignored during Load. Index 1 of the selected DataRowView is StaffCD (ID, StaffCD, NM),
    ''' passed as a string; the blank row gives "0", which clears and unlocks the boxes.
    ''' </summary>
    Private Sub cmbStockHolderNM_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbStockHolderNM.SelectedIndexChanged

        If sender.Name = cmbStockHolderNM.Name And mblnLoad = False Then
            If cmbStockHolderNM.Text.ToString = String.Empty Then
                cmbStockHolderNM.Text = ""
            Else
                Dim intStaffCD As String = CType(cmbStockHolderNM.SelectedItem, DataRowView)(1)
                'データー取得
                Call Set_DataBindings(intStaffCD)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Shared by the box double-click and the button; a disabled box or button raises neither, so
    ''' rows taken from the staff master cannot open it. The dialog is seeded with the current code
    ''' and name, and whatever its properties hold after it closes is copied back, with no
    ''' DialogResult check.
    ''' </summary>
    Private Sub txtCityCD_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) _
    Handles txtCityCD.DoubleClick, btnCityCD.Click
        Try
            Dim frmDIALOG As New frmMapCitySelect

            frmDIALOG.IniCityCD = txtCityCD.Text
            frmDIALOG.IniCityNM = txtCityNMShow.Text

            frmDIALOG.ShowDialog()

            txtCityCD.Text = frmDIALOG.IniCityCD
            txtCityNMShow.Text = frmDIALOG.IniCityNM
            frmDIALOG.Dispose()

        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - txtOfficeCityCD_DoubleClick", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Each navigator handler first writes pending changes in dt through da.Update. It then steps
    ''' the binding source so that Set_Controls sets the locks from that row's StaffCD; Next and
    ''' Previous step back afterwards, while First and Last stay where they land.
    ''' </summary>
    Private Sub BindingNavigatorMoveNextItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveNextItem.Click
        da.Update(dt)
        TStockHolderBindingSource.MoveNext()
        mdrv = TStockHolderBindingSource.Current
        Call Set_Controls()
        TStockHolderBindingSource.MovePrevious()
    End Sub
    Private Sub BindingNavigatorMoveFirstItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        da.Update(dt)
        TStockHolderBindingSource.MoveFirst()
        mdrv = TStockHolderBindingSource.Current
        Call Set_Controls()
    End Sub
    Private Sub BindingNavigatorMoveLastItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveLastItem.Click
        da.Update(dt)
        TStockHolderBindingSource.MoveLast()
        mdrv = TStockHolderBindingSource.Current
        Call Set_Controls()
    End Sub
    Private Sub BindingNavigatorMovePreviousItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        da.Update(dt)
        TStockHolderBindingSource.MovePrevious()
        mdrv = TStockHolderBindingSource.Current
        Call Set_Controls()
        TStockHolderBindingSource.MoveNext()
    End Sub
    ''' <summary>
    ''' EndEdit first commits the current box values into the row, so da.Update sees them. In Add
    ''' mode the INSERT goes through SqlClient parameters on clsDatabase, not OleDb. Me.Close is
    ''' inside the Try, so a failed write leaves the form open with its data.
    ''' </summary>
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Try
            Dim db As New clsDatabase
            TStockHolderBindingSource.EndEdit()

            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                da.Update(dt)
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                Dim strInsertSql As String = "INSERT INTO TB_STOCKHOLDER(BelongCompanyCD,StaffCD,Name,Furigana,Birthday,ZipCode,CityCode,Address,StockPossession,InvestmentAmount,Proportion,Sort) 
                                                           values(@BelongCompanyCD,@StaffCD,@Name,@Furigana,@Birthday,@ZipCode,@CityCode,@Address,@StockPossession,@InvestmentAmount,@Proportion,@Sort)"
                Dim pParam As New List(Of SqlParameter)
                ' AddSqlParameter returns the added parameter, so its Value can be set on the same
                ' line.
                pParam.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                ' Empty numeric boxes are sent as 0; non-empty text is left to the parameter's
                ' conversion.
                pParam.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = IIf(txtStaffCD.Text = String.Empty, 0, txtStaffCD.Text)
                pParam.AddSqlParameter(New SqlParameter("@Name", SqlDbType.NVarChar)).Value = txtPersonName.Text
                pParam.AddSqlParameter(New SqlParameter("@Furigana", SqlDbType.NVarChar)).Value = txtPersonKana.Text
                ' Text that IsDate accepts is passed as it is; anything else stores NULL.
                pParam.AddSqlParameter(New SqlParameter("@Birthday", SqlDbType.DateTime)).Value = IIf(IsDate(txtBirthday.Text), txtBirthday.Text, DBNull.Value)
                pParam.AddSqlParameter(New SqlParameter("@ZipCode", SqlDbType.NVarChar)).Value = txtZipCD.Text
                pParam.AddSqlParameter(New SqlParameter("@CityCode", SqlDbType.Int)).Value = IIf(txtCityCD.Text = String.Empty, 0, txtCityCD.Text)
                pParam.AddSqlParameter(New SqlParameter("@Address", SqlDbType.NVarChar)).Value = txtAddress.Text
                pParam.AddSqlParameter(New SqlParameter("@StockPossession", SqlDbType.Int)).Value = IIf(txtStockPossession.Text = String.Empty, 0, txtStockPossession.Text)
                ' Commas are removed, so "1,234,567" is sent as "1234567".
                pParam.AddSqlParameter(New SqlParameter("@InvestmentAmount", SqlDbType.Int)).Value = IIf(txtInvestmentAmount.Text = String.Empty, 0, txtInvestmentAmount.Text.Replace(",", ""))
                pParam.AddSqlParameter(New SqlParameter("@Proportion", SqlDbType.Int)).Value = IIf(txtProportion.Text = String.Empty, 0, txtProportion.Text)
                pParam.AddSqlParameter(New SqlParameter("@Sort", SqlDbType.Int)).Value = IIf(txtOrder.Text = String.Empty, 0, txtOrder.Text)

                db.ExecuteScalar(strInsertSql, pParam)

            End If
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - cmdClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

    ''' <summary>
    ''' A negative answer returns with the form open; nothing is written here, so changes not yet
    ''' saved by a navigator move are not saved.
    ''' </summary>
    Private Sub cmdCloseCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCloseCancel.Click
        Try
            If Not gMsgbox(enmMsgbox.msgQuestion, "終了します。よろしいですか？", "終了の確認") Then Exit Sub
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - cmdClose_Click", ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' An empty txtID means no stockholder row is shown (a hand entry in Add mode, or staff without
    ''' one), so the user is only offered to close. In Add mode, picking staff who already have a
    ''' stockholder row fills txtID, and Delete then removes that row.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Not gMsgbox(enmMsgbox.msgQuestion, "削除してもよろしいですか？", "削除の確認") Then Exit Sub
            Dim db As New clsDatabase
            If txtID.Text = String.Empty Then

                If gMsgbox(enmMsgbox.msgQuestion, "削除対象のデータが存在しません。" & vbCrLf &
                           "編集画面を終了します。よろしいですか？", "終了の確認") Then Me.Dispose()
                Exit Sub
            End If

            Dim strDeleteSql As String = "DELETE FROM TB_STOCKHOLDER WHERE ID=@ID"
            Dim pParam As New List(Of SqlParameter)
            pParam.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = txtID.Text
            db.ExecuteScalar(strDeleteSql, pParam)
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - cmdClose_Click", ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' 一時IDなどを取得する関数
    ''' </summary>
    ''' <returns></returns>
    Private Function GetStockHolderID() As Long
        Dim cmd As New OleDbCommand
        Dim objCon As New OleDbConnection
        Dim lngID As Long
        Try
            objCon.ConnectionString = gstrCon
            cmd.Connection = objCon
            ' ISNULL turns an empty table's MAX into 0, so the first ID is 1; with a maximum of 41
            ' the result is 42.
            cmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_STOCKHOLDER"

            ' Unlike an adapter's Fill, ExecuteScalar needs an open connection, so the connection
            ' is opened here; the Finally closes and disposes it even when the call fails.
            mclsDB.dbConnect(objCon)

            lngID = cmd.ExecuteScalar
        Catch ex As Exception
            Call gErrMsg("frmAddStockholder - GetStockHolderID", ex.StackTrace)
            lngID = 0
            Throw New StockholderException()
        Finally
            mclsDB.dbClose(objCon)
            objCon.Dispose()
            cmd.Dispose()
        End Try
        Return lngID
    End Function
    ''' <summary>
    ''' Each chunk that clsNM raises is appended, not replaced, so kana build up as the name is
    ''' typed; chunks that IsNarrow rejects are dropped.
    ''' </summary>
    Private Sub clsGetKana_Converted(sender As Object, e As ConvertedEventArgs) Handles clsNM.Converted
        If IsNarrow(e.FuriganaString) Then
            txtPersonKana.Text = txtPersonKana.Text & e.FuriganaString
        End If
    End Sub
    ''' <summary>
    ''' True for an empty string, since the loop never runs. False at the first character whose Asc
    ''' code-page value is outside 0 to 255; "ABC" gives 65, 66, 67 and returns True.
    ''' </summary>
    Private Function IsNarrow(ByVal s As String) As Boolean
        Dim intLen As Integer
        Dim intAsc As Integer
        IsNarrow = True                  ' 呼び出し元への戻り値
        For intLen = 1 To Len(s)
            intAsc = Asc(Mid(s, intLen, 1))
            ' １バイト文字でない場合
            If intAsc < 0 Or intAsc > 255 Then
                IsNarrow = False
                ' ループから抜けて関数終了
                Exit For
            End If
        Next intLen
    End Function

    ''' <summary>
    ''' Clearing the name also clears the kana, so the appended chunks start again from empty.
    ''' </summary>
    Private Sub txtPersonName_TextChanged(sender As Object, e As EventArgs) Handles txtPersonName.TextChanged
        If Len(txtPersonName.Text) = 0 Then
            txtPersonKana.Text = String.Empty
        End If
    End Sub

    Private Sub txtPersonKana_TextChanged(sender As Object, e As EventArgs) Handles txtPersonKana.TextChanged
        ' MaxLength limits only typing, not text set in code such as appended kana, so the text is
        ' cut to it here as well.
        txtPersonKana.Text = gTextCut(txtPersonKana.Text, txtPersonKana.MaxLength)
    End Sub

    ''' <summary>
    ''' Thrown by this form's methods only after gErrMsg has reported the cause; Load catches it and
    ''' closes without a second message. Only the parameterless constructor is used here.
    ''' </summary>
    Private Class StockholderException
        Inherits ApplicationException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class
End Class
