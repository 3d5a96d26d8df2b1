' Lets the user edit one company's asset and liability record in a MultiRow grid, creating a blank
' record first when the company has none. On load, GetFORTUNEID checks for an existing row,
' insertAssetRecord adds one with zero prices and empty summaries if needed, Set_AllData reads the
' company's rows over OleDb into mrmds, and the grid is bound to that table before its template is
' applied. Saving writes the grid's first row back by ID through clsDatabase with SQL parameters,
' then closes the form. The company code must be set through CompanyCDInfo before the form loads,
' because the lookup, insert, select and update all use it. Errors in the setup steps are reported
' where they occur and turned into AddAssetRecordException, which Load answers by closing the
' form.
Option Explicit

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports GrapeCity.Win.MultiRow
Imports System
Imports Aldevo.Extensions

Public Class frmAddAssetRecord
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase
    Dim mds As DataSet = New DataSet
    ''' <summary>
    ''' Holds the company's TB_FORTUNE rows; its first table is the grid's data source, so edits in
    ''' the grid land in this table.
    ''' </summary>
    Dim mrmds As DataSet = New DataSet
    Dim cntmds As DataSet = New DataSet
    ''' <summary>
    ''' The single ? is an OleDb positional placeholder filled from mlngCompanyCD. Because of the
    ''' &gt; 0 test, a company code of 0 or below returns no rows even if such rows exist.
    ''' </summary>
    Private mstrAddAssetRecordeSQL As String = "SELECT TB_FORTUNE.* FROM TB_FORTUNE WHERE TB_FORTUNE.BelongCompanyCD > 0 And TB_FORTUNE.BelongCompanyCD = ?"
    ''' <summary>
    ''' Set only through CompanyCDInfo; if the form loads while it is still 0, the select filter
    ''' above yields an empty grid.
    ''' </summary>
    Private mlngCompanyCD As Long

    ''' <summary>
    ''' Write-only, so callers can set the company before showing the form but cannot read it back.
    ''' </summary>
    Public WriteOnly Property CompanyCDInfo As Long
        Set(ByVal value As Long)
            mlngCompanyCD = value
        End Set
    End Property

    ''' <summary>
    ''' Setup order matters: the record must exist before it is selected, and the grid needs its
    ''' data source before the template is attached.
    ''' </summary>
    Private Sub frmAddAssetRecord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With flgFirst True this is the company's highest ID, or 0 when it has no rows; only
            ' the zero test is used here. For example, a company with IDs 3 and 5 gives 5, so no
            ' insert happens.
            Dim lngFornuneID = GetFORTUNEID(True)
            If lngFornuneID = 0 Then
                Call insertAssetRecord()
            End If

            ' Runs after the possible insert so the new blank row is among the rows read.
            Call Set_AllData()

            mrowAddAssetRecord.DataSource = mrmds.Tables(0)

            'テンプレートコントロールの設定
            Call Set_TemplateControl()

            ' The grid's built-in Escape handling is removed first so that Escape triggers only
            ' the custom action below.
            Me.mrowAddAssetRecord.ShortcutKeyManager.Unregister(Keys.Escape)
            Me.mrowAddAssetRecord.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)

            ' Lets the form's KeyDown handler see keys before the focused control, which is what
            ' makes Enter act as Tab.
            KeyPreview = True
        Catch ex As AddAssetRecordException
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmAddAssetRecord - frmAddAssetRecord_Load", ex.StackTrace)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Escape action for the grid: it discards pending edits in the current cell and otherwise does
    ''' nothing, so Escape neither closes the form nor leaves the grid.
    ''' </summary>
    Private Class CustomCancelAction
        Implements IAction

        ''' <summary>
        ''' Always available, so the grid calls Execute for every Escape press.
        ''' </summary>
        Public Function CanExecute(target As GcMultiRow) As Boolean Implements IAction.CanExecute
            Return True
        End Function

        Public ReadOnly Property DisplayName As String Implements IAction.DisplayName
            Get
                ' Uses the default object ToString, which gives the type name.
                Return ToString()
            End Get
        End Property

        ''' <summary>
        ''' Only a cell that is being edited and has unsaved changes gets its edit cancelled; an
        ''' edit with no changes stays open.
        ''' </summary>
        Public Sub Execute(target As GcMultiRow) Implements IAction.Execute
            If target.IsCurrentCellInEditMode Then
                If target.IsCurrentCellDirty Then
                    EditingActions.CancelEdit.Execute(target)
                End If
                Exit Sub
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Marker type that tells Load a setup step has already reported its error and the form should
    ''' just close.
    ''' </summary>
    Private Class AddAssetRecordException
        Inherits ApplicationException

        '空のコンストラクタ(必須)
        Public Sub New()
            MyBase.New()
        End Sub
        'メッセージのみ引数付コンストラクタ(必須ではない)
        Public Sub New(ByVal message As String)
            'メッセージをプロパティ(Message)に設定
            MyBase.New(message)
        End Sub
        '内部例外引数付コンストラクタ(必須ではない)
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            'メッセージをプロパティ(Message)に設定
            ' 例外が発生する原因となった元の例外をInnerExceptionに設定
            MyBase.New(message, innerException)
        End Sub
    End Class
    '***All data set
    Private Sub Set_AllData()
        ' Runs the select once per dataset, each with its own fill. The connection is opened and
        ' closed by the adapter during Fill, and both objects are disposed in Finally whatever the
        ' outcome.
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Try
            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDbCommand(mstrAddAssetRecordeSQL, cn)
            Dim P As OleDbParameter
            ' OleDb matches parameters by position, not by name, so this one parameter is bound to
            ' the query's only ?.
            P = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            da.SelectCommand.Parameters.Add(P)

            da.Fill(mrmds)
            ' Fills a second, separate dataset with the same company rows; the grid is bound only
            ' to mrmds.
            da.Fill(cntmds)
        Catch ex As Exception
            Call gErrMsg("frmAddAssetRecord - Set_AllData", ex.StackTrace)
            ' The original exception is reported, then replaced so Load closes the form without a
            ' second message.
            Throw New AddAssetRecordException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    Private Sub frmAddAssetRecord_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Enter is marked handled and turned into a Tab keystroke, so pressing Enter moves
            ' focus to the next control instead of acting as Enter.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True   '処理説カット
                SendKeys.Send(vbTab)  'TABキーの処理に切り替え
            End If
        Catch ex As Exception
            Call gErrMsg("frmAddAssetRecord - frmAddAssetRecord_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub frmAddAssetRecord_DataError(sender As Object, e As DataErrorEventArgs) Handles mrowAddAssetRecord.DataError
        ' The grid raises this when a value cannot be committed to its data source; the message is
        ' shown only when an exception is attached.
        If (e.Exception IsNot Nothing) Then
            Call gMsgbox(enmMsgbox.msgStop, e.Exception.Message)
        End If
    End Sub

    '***Set template
    Private Sub Set_TemplateControl()
        Try
            ' A new template instance is made on each call and replaces whatever template the grid
            ' had.
            Dim mrowTemplate As New mrowAddAssetRecord
            mrowAddAssetRecord.Template = mrowTemplate
        Catch ex As Exception
            Call gErrMsg("frmAddAssetRecord - Set_TemplateControl", ex.StackTrace)
            Throw New AddAssetRecordException
        End Try
    End Sub

    ''' <summary>
    ''' Saves only the grid's first row, matched by its ID; any other rows in mrmds are not written.
    ''' </summary>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            Dim _db As New clsDatabase
            Dim _sql As String = "UPDATE TB_FORTUNE SET BelongCompanyCD=@BelongCompanyCD,CashDepositPrice=@CashDepositPrice,CashDepositSummary=@CashDepositSummary,SecuritiesPrice=@SecuritiesPrice,
                                          SecuritiesSummary=@SecuritiesSummary,AccountsReceivablePrice=@AccountsReceivablePrice,AccountsReceivableSummary=@AccountsReceivableSummary,LandPrice=@LandPrice,
                                          LandSummary=@LandSummary,BuildingPrice=@BuildingPrice,BuildingSummary=@BuildingSummary,FixturesPrice=@FixturesPrice,FixturesSummary=@FixturesSummary,
                                          RightPrice=@RightPrice,RightSummary=@RightSummary,OtherPrice=@OtherPrice,OtherSummary=@OtherSummary,LoanPrice=@LoanPrice,LoanSummary=@LoanSummary,
                                          AccountsPayablePrice=@AccountsPayablePrice,AccountsPayableSummary=@AccountsPayableSummary,DepositPrice=@DepositPrice,DepositSummary=@DepositSummary,
                                          AdvancePaymentPrice=@AdvancePaymentPrice,AdvancePaymentSummary=@AdvancePaymentSummary,OtherPrice2=@OtherPrice2,OtherSummary2=@OtherSummary2 WHERE ID=@ID"

            Dim prmList As List(Of SqlParameter)
            prmList = New List(Of SqlParameter)

            prmList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("ID").Value
            ' The company code comes from the form's field, not the grid, so a saved row always
            ' stays tied to the company this form was opened for.
            prmList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            ' Cell values are passed as they are, so an empty cell goes to the database as
            ' whatever the grid holds for it.
            prmList.AddSqlParameter(New SqlParameter("@CashDepositPrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("CashDepositPrice").Value
            prmList.AddSqlParameter(New SqlParameter("@CashDepositSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("CashDepositSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@SecuritiesPrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("SecuritiesPrice").Value
            prmList.AddSqlParameter(New SqlParameter("@SecuritiesSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("SecuritiesSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@AccountsReceivablePrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("AccountsReceivablePrice").Value
            prmList.AddSqlParameter(New SqlParameter("@AccountsReceivableSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("AccountsReceivableSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@LandPrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("LandPrice").Value
            prmList.AddSqlParameter(New SqlParameter("@LandSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("LandSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@BuildingPrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("BuildingPrice").Value
            prmList.AddSqlParameter(New SqlParameter("@BuildingSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("BuildingSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@FixturesPrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("FixturesPrice").Value
            prmList.AddSqlParameter(New SqlParameter("@FixturesSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("FixturesSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@RightPrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("RightPrice").Value
            prmList.AddSqlParameter(New SqlParameter("@RightSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("RightSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@OtherPrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("OtherPrice").Value
            prmList.AddSqlParameter(New SqlParameter("@OtherSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("OtherSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@LoanPrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("LoanPrice").Value
            prmList.AddSqlParameter(New SqlParameter("@LoanSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("LoanSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@AccountsPayablePrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("AccountsPayablePrice").Value
            prmList.AddSqlParameter(New SqlParameter("@AccountsPayableSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("AccountsPayableSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@DepositPrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("DepositPrice").Value
            prmList.AddSqlParameter(New SqlParameter("@DepositSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("DepositSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@AdvancePaymentPrice", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("AdvancePaymentPrice").Value
            prmList.AddSqlParameter(New SqlParameter("@AdvancePaymentSummary", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("AdvancePaymentSummary").Value
            prmList.AddSqlParameter(New SqlParameter("@OtherPrice2", SqlDbType.Money)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("OtherPrice2").Value
            prmList.AddSqlParameter(New SqlParameter("@OtherSummary2", SqlDbType.NVarChar)).Value = Me.mrowAddAssetRecord.Rows(0).Cells("OtherSummary2").Value

            ' The UPDATE returns no result set, so the scalar result is ignored; only success or
            ' an exception matters.
            _db.ExecuteScalar(_sql, prmList)

            ' Reached only when the update did not throw; after an error the form stays open with
            ' the user's edits.
            Me.Close()

        Catch ex As DBConcurrencyException
            Call gErrMsg("frmAddAssetRecord - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace)
        Catch ex As Exception
            Call gErrMsg("frmAddAssetRecord - cmdSaveClose_Click", ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the company's first record so the grid always has a row to edit; numbers start at 0
    ''' and texts at empty strings.
    ''' </summary>
    Private Sub insertAssetRecord()
        Try
            Dim _db As New clsDatabase
            Dim _sql As String = "INSERT INTO TB_FORTUNE (ID,BelongCompanyCD,CashDepositPrice,CashDepositSummary,SecuritiesPrice,SecuritiesSummary,AccountsReceivablePrice,
                                          AccountsReceivableSummary,LandPrice,LandSummary,BuildingPrice,BuildingSummary,FixturesPrice,FixturesSummary,RightPrice,RightSummary,
                                          OtherPrice,OtherSummary,LoanPrice,LoanSummary,AccountsPayablePrice,AccountsPayableSummary,DepositPrice,DepositSummary,AdvancePaymentPrice,
                                          AdvancePaymentSummary,OtherPrice2,OtherSummary2) VALUES (@ID,@BelongCompanyCD,@CashDepositPrice,@CashDepositSummary,@SecuritiesPrice,@SecuritiesSummary,@AccountsReceivablePrice,
                                          @AccountsReceivableSummary,@LandPrice,@LandSummary,@BuildingPrice,@BuildingSummary,@FixturesPrice,@FixturesSummary,@RightPrice,@RightSummary,
                                          @OtherPrice,@OtherSummary,@LoanPrice,@LoanSummary,@AccountsPayablePrice,@AccountsPayableSummary,@DepositPrice,@DepositSummary,@AdvancePaymentPrice,
                                          @AdvancePaymentSummary,@OtherPrice2,@OtherSummary2)"

            ' With flgFirst False the ID is taken across the whole table, not per company, so the
            ' new row's ID does not repeat one used by another company.
            Dim lngFornuneID = GetFORTUNEID(False)
            Dim prmList As List(Of SqlParameter)
            prmList = New List(Of SqlParameter)

            ' GetFORTUNEID(False) already returns MAX(ID)+1, which is used as the new ID. With a
            ' highest ID of 7 the query returns 8 and the row is inserted with ID 8. With an empty
            ' table it returns 1 and the row gets ID 1.
            prmList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = lngFornuneID
            ' Ties the new row to this company, which is what lets Set_AllData find it right
            ' after.
            prmList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            prmList.AddSqlParameter(New SqlParameter("@CashDepositPrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@CashDepositSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@SecuritiesPrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@SecuritiesSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@AccountsReceivablePrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@AccountsReceivableSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@LandPrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@LandSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@BuildingPrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@BuildingSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@FixturesPrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@FixturesSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@RightPrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@RightSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@OtherPrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@OtherSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@LoanPrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@LoanSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@AccountsPayablePrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@AccountsPayableSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@DepositPrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@DepositSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@AdvancePaymentPrice", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@AdvancePaymentSummary", SqlDbType.NVarChar)).Value = ""
            prmList.AddSqlParameter(New SqlParameter("@OtherPrice2", SqlDbType.Money)).Value = 0
            prmList.AddSqlParameter(New SqlParameter("@OtherSummary2", SqlDbType.NVarChar)).Value = ""

            ' Errors here are reported and rethrown as AddAssetRecordException, so Load closes the
            ' form when the insert fails.
            _db.ExecuteScalar(_sql, prmList)
        Catch ex As DBConcurrencyException
            Call gErrMsg("frmAddAssetRecord - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace)
            Throw New AddAssetRecordException
        Catch ex As Exception
            Call gErrMsg("frmAddAssetRecord - cmdSaveClose_Click", ex.StackTrace)
            Throw New AddAssetRecordException
        End Try
    End Sub

    ''' <summary>
    ''' Closes only when the user confirms the question; otherwise the form and its unsaved edits
    ''' remain.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
                Me.Close()
            End If
        Catch ex As Exception
            ' Uses the resume-next error mode, so a failure here is reported and the form stays
            ' open.
            Call gErrMsg("frmAddAssetRecord - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a company-scoped maximum ID when flgFirst is True, or a table-wide next ID when
    ''' False. ISNULL turns the empty-table MAX of NULL into 0, so the first mode gives 0 and the
    ''' second 1 when no rows match.
    ''' </summary>
    Private Function GetFORTUNEID(ByVal flgFirst As Boolean) As Long
        Dim CM As New OleDbCommand
        Dim CN As New OleDbConnection
        Try
            CN.ConnectionString = gstrCon
            CM.Connection = CN
            If flgFirst Then
                CM.CommandText = "SELECT ISNULL(MAX(ID),0) FROM TB_FORTUNE WHERE BelongCompanyCD=?"
                ' Only the company-scoped query has a placeholder, so the parameter is added in
                ' this branch alone.
                CM.Parameters.Add(New OleDbParameter("@BelongCompanyCD", mlngCompanyCD))
            Else
                CM.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_FORTUNE"
            End If

            ' The connection is opened through clsDatabase and closed again in Finally, whether or
            ' not the query succeeds.
            mclsDB.dbConnect(CN)
            ' ExecuteScalar returns the first column of the first row, converted here to Long.
            GetFORTUNEID = CM.ExecuteScalar

        Catch ex As Exception
            Call gErrMsg("frmAddAssetRecord - GetFORTUNEID", ex.StackTrace)
            GetFORTUNEID = 0
            ' Throwing discards the 0 just assigned, so the caller gets an exception rather than a
            ' value.
            Throw New GroupCodeException
        Finally
            mclsDB.dbClose(CN)
            CN.Dispose()
            CM.Dispose()
        End Try
    End Function
End Class
