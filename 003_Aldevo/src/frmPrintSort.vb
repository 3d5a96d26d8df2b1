''' <summary>
''' Lets the user pick a column and a direction for sorting a print list, then hands both back to
''' the caller through properties. The caller sets intSort (1 to 3) before the form is shown; Load
''' builds the combo box choices for that kind of list and selects ascending. Pressing print stores
''' the chosen column key in strSort and " ASC" or " DESC" in IsASC, then closes the form, while the
''' close button, after a confirmation, sets IsCancel instead. Failures are reported where they
''' occur and then passed up as PrintSortException, which Load answers by closing the form.
''' </summary>
Public Class frmPrintSort
    Inherits System.Windows.Forms.Form

#Region "メンバー変数"
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mdsPrintList As DataTable
    Private mstrSort As String
    ''' <summary>
    ''' Stays False unless the user confirms cancelling through cmdClose; the print path leaves it
    ''' untouched, so the caller can tell the two endings apart.
    ''' </summary>
    Private blnCancel As Boolean
    Private mintSort As Integer
    Private mstrASC As String
#End Region

#Region "プロパティ"
    Public Property PrintList() As DataTable
        Get
            Return mdsPrintList
        End Get
        Set(ByVal Value As DataTable)
            mdsPrintList = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the ValueMember of the chosen combo row, which is either one column name or a
    ''' comma-joined list such as the three registration number columns.
    ''' </summary>
    Public Property strSort() As String
        Get
            Return (mstrSort)
        End Get
        Set(ByVal value As String)
            mstrSort = value
        End Set
    End Property

    Public Property IsCancel() As Boolean
        Get
            Return blnCancel
        End Get
        Set(ByVal value As Boolean)
            blnCancel = value
        End Set
    End Property

    Public Property intSort() As Integer
        Get
            Return mintSort
        End Get
        Set(ByVal value As Integer)
            mintSort = value
        End Set
    End Property

    ''' <summary>
    ''' Despite the name this is a string, not a flag: " ASC" or " DESC", each with a leading space.
    ''' </summary>
    Public Property IsASC() As String
        Get
            Return mstrASC
        End Get
        Set(ByVal value As String)
            mstrASC = value
        End Set
    End Property

#End Region

#Region "初期処理"
    Private Sub frmPrintSort_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Set_ComboBox()
            ' Ascending is the starting choice; Set_PrintData also falls back to ASC when neither
            ' radio button is checked.
            radASC.Checked = True
        Catch ex As PrintSortException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmPrintSort - frmPrintSort_Load", ex.StackTrace)
            Me.Close()
        End Try
    End Sub
#End Region

#Region "コンボボックスのセット"
    Private Sub Set_ComboBox(Optional ByVal intSortFlg As Integer = 0)
        Try
            Dim dts As New DataTable
            Dim aryInfo(,) As String = {{"ID", ""}}
            ' The argument is replaced by the intSort property, so the list always follows
            ' intSort, which must therefore be set before the form loads.
            intSortFlg = mintSort

            '----------------------------
            'コンボボックスのデータテーブルを作成
            '----------------------------
            dts.Columns.Add("ID", GetType(String))
            dts.Columns.Add("NAME", GetType(String))

            ' Any other value keeps the single-row default, giving one entry with key ID and an
            ' empty caption.
            Select Case intSortFlg
                Case 1  '手帳情報変更一覧
                    aryInfo = {{"ID", "登録順"}, {"BefMod", "変更前職員名"}, {"AftMod", "変更後職員名"}, {"Yobi1", "変更前役名コード"}, {"Yobi2", "変更後約名コード"}, {"EntryDate", "（前）変更日"}, {"ModDate", "（後）変更日"}, {"PrintSort", "印刷順"}}
                Case 2 '訪離対象者一覧
                    ' The comma-joined key lets one entry stand for sorting on the three
                    ' registration number columns in turn.
                    aryInfo = {{"ID", "登録順"}, {"NM", "職員名"}, {"StaffKana", "職員名カナ"}, {"JobNMCD", "役名コード"}, {"RegistNumber1,RegistNumber2,RegistNumber3", "登録番号"}, {"PrintSort", "印刷順"}}
                Case 3 '手帳一覧（全項目） 
                    aryInfo = {{"ID", "登録順"}, {"NM", "氏名"}, {"StaffKana", "氏名カナ"}, {"BirthDay", "生年月日"}, {"EmployeeNumber2", "従業者証明書番号"}, {"JobType", "主たる職務内容"}, {"RegistNumber1,RegistNumber2,RegistNumber3", "登録番号"}, {"PrintSort", "印刷順"}}
            End Select

            For i As Integer = 0 To aryInfo.GetLength(0) - 1
                Dim drw As DataRow = dts.NewRow()
                drw("ID") = aryInfo(i, 0)
                drw("NAME") = aryInfo(i, 1)
                dts.Rows.Add(drw)
            Next
            dts.AcceptChanges()

            ' ValueMember ID is what Set_PrintData reads back as the sort key, while NAME is the
            ' caption the user sees.
            cmbSort.DataSource = dts
            cmbSort.DisplayMember = "NAME"
            cmbSort.ValueMember = "ID"
        Catch ex As Exception
            gErrMsg("frmPrintSort - Set_ComboBox", ex.StackTrace)
            Throw New PrintSortException '例外をスロー
        End Try
    End Sub

#End Region

#Region "処理"
    '印刷選択
    Private Sub Set_PrintData()
        Try
            ' SelectedValue is the ID column of the chosen row, e.g. "EntryDate" for the （前）変更日
            ' entry when intSort is 1.
            mstrSort = cmbSort.SelectedValue
            '昇順か降順か設定
            If radASC.Checked Then
                ' The leading space lets this be appended straight after the column key to form a
                ' sort expression such as "EntryDate ASC".
                mstrASC = " ASC"
            ElseIf radDesc.Checked Then
                mstrASC = " DESC"
            Else
                mstrASC = " ASC"
            End If

            ' Closing without touching IsCancel tells the caller that a sort was chosen.
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            gErrMsg("frmPrintSort - Set_PrintData", ex.StackTrace)
            Throw New PrintSortException   '例外をスロー
        End Try
    End Sub

#End Region

#Region "コントロール発生イベント"
    '印刷選択
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            Set_PrintData()
        Catch ex As PrintSortException
            ' Set_PrintData has already reported the underlying error; this reports the failing
            ' click as well, and the form stays open.
            gErrMsg("frmPrintSort - cmdPrint_Click", ex.StackTrace)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        ' Cancelling needs a yes from the confirmation; on no the form simply stays open.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            IsCancel = True
            Me.Close()
            Me.Dispose()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Marks a failure that was already shown to the user, so handlers in this form can catch it
    ''' apart from other exceptions.
    ''' </summary>
    Private Class PrintSortException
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

End Class
