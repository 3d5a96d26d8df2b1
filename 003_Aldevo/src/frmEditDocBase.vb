''' <summary>
''' 届出書類の編集画面の共通部分：操作区分・選択ID、日付欄（クリック又はスペースで日付ビルダー）、
''' Enter で次の項目へ、閉じる時の確認、新規IDの採番。
''' </summary>
Public Class frmEditDocBase
    Inherits System.Windows.Forms.Form

    Protected mclsCP As New clsCommonProc
    Protected mclsDB As New clsDatabase
    ''' <summary>
    ''' Decides what SaveRow does: only _Edit updates an existing row, and any other value inserts a
    ''' new one.
    ''' </summary>
    Protected mintEventValue As clsCommon.enmBtnEvent
    ''' <summary>
    ''' Set by either SelectID or pSubCD, whichever was set last; after an insert SaveRow overwrites
    ''' it with the new row's ID.
    ''' </summary>
    Protected mlngSelectID As Long
    ''' <summary>日付ビルダーで入力する欄（派生フォームが Load 前に設定する）</summary>
    Protected mtxtDates As TextBox() = {}

    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    Public WriteOnly Property SelectID() As Long
        Set(ByVal Value As Long)
            mlngSelectID = Value
        End Set
    End Property

    ''' <summary>変更届の変更内容（TB_NewModModDocSub）の画面：書類の ID と変更内容の ID</summary>
    Protected mlngAttachCD As Long
    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal value As Long)
            mlngAttachCD = value
        End Set
    End Property

    Public WriteOnly Property pSubCD() As Long
        Set(ByVal value As Long)
            mlngSelectID = value
        End Set
    End Property

    ''' <summary>The derived form's Load sets mtxtDates, so the date fields are joined after it.</summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        For Each txt As TextBox In mtxtDates
            AddHandler txt.Click, AddressOf txtDate_Click
        Next
        ' Lets the form's KeyDown see keys before the focused control does, which the Space and
        ' Enter handling below depends on.
        KeyPreview = True
    End Sub

    Private Sub txtDate_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call mclsCP.Set_DateBuilder(sender, clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub frmEditDocBase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Space on a date field opens the date builder instead of typing a space; SuppressKeyPress
        ' keeps the character out of the box.
        If e.KeyCode = Keys.Space AndAlso Array.IndexOf(mtxtDates, ActiveControl) >= 0 Then
            e.Handled = True
            e.SuppressKeyPress = True
            Call txtDate_Click(ActiveControl, e)
        ElseIf e.KeyCode = Keys.Return AndAlso Not (TypeOf ActiveControl Is TextBox AndAlso DirectCast(ActiveControl, TextBox).Multiline) Then
            e.Handled = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>入力を破棄して閉じるか確かめる</summary>
    Protected Sub CloseWithConfirm()
        ' Closes only when gMsgbox returns True; otherwise the form stays open with its input.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' 1行を登録する：新規は ID を採番して INSERT、編集は mlngSelectID の行を UPDATE。列は prms の名前（@列名）。
    ''' </summary>
    Protected Sub SaveRow(ByVal strTable As String, ByVal prms As List(Of SqlClient.SqlParameter))
        ' Column names are the parameter names without their first character, so each parameter
        ' must be named "@" plus its column; for example, @NM and @TEL give the columns NM and
        ' TEL.
        Dim cols As String() = prms.Select(Function(p) p.ParameterName.Substring(1)).ToArray()
        Dim strSQL As String
        If mintEventValue = clsCommon.enmBtnEvent._Edit Then
            ' For example, @NM and @TEL give "update T set NM=@NM,TEL=@TEL where ID=@ID".
            strSQL = "update " & strTable & " set " & String.Join(",", cols.Select(Function(c) c & "=@" & c)) & " where ID=@ID"
        Else
            mlngSelectID = GetNextID(strTable)
            strSQL = "insert into " & strTable & "(ID," & String.Join(",", cols) & ") values(@ID,@" & String.Join(",@", cols) & ")"
        End If
        ' @ID is appended to the caller's list after the column parameters, so it never becomes a
        ' column itself.
        prms.Add(New SqlClient.SqlParameter("@ID", SqlDbType.Int) With {.Value = mlngSelectID})
        mclsDB.ExecuteScalar(strSQL, prms)
    End Sub

    ''' <summary>テーブルの ID の最大値 + 1</summary>
    Protected Function GetNextID(ByVal strTable As String) As Long
        Dim olecn As New OleDb.OleDbConnection(gstrCon)
        ' An empty table gives 0+1 = 1; a table whose largest ID is 41 gives 42.
        Dim olecmd As New OleDb.OleDbCommand("SELECT ISNULL(MAX(ID),0)+1 FROM " & strTable, olecn)
        Try
            Call mclsDB.dbConnect(olecn)
            ' The Finally block still closes and disposes the connection and command after this
            ' returns.
            Return olecmd.ExecuteScalar
        Finally
            Call mclsDB.dbClose(olecn)
            olecn.Dispose()
            olecmd.Dispose()
        End Try
    End Function
End Class
