''' <summary>
''' ログイン：担当職員（TB_UserStaff）を選ぶ。環境設定「起動時、パスワード入力を求める」の時はパスワードを確かめる。
''' 選んだ担当職員は glngUserStaffID（顧客の担当者コード）になる。
''' </summary>
Public Class frmLogin
    Private mds As New DataSet

    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Using cn As New OleDb.OleDbConnection(gstrCon), da As New OleDb.OleDbDataAdapter("SELECT UserStaffCD,UserStaffNM,Pass FROM TB_UserStaff ORDER BY UserStaffCD", cn)
                da.Fill(mds)
            End Using
            cmbUserStaff.DataSource = mds.Tables(0)
            cmbUserStaff.DisplayMember = "UserStaffNM"
            cmbUserStaff.ValueMember = "UserStaffCD"
            ' The current staff member is preselected when one is already set; a value of 0 leaves
            ' the combo's default selection.
            If glngUserStaffID <> 0 Then cmbUserStaff.SelectedValue = glngUserStaffID
            ' The password box is usable only when the option asks for a password.
            txtPass.Enabled = gConfigOption.blnLoginPass
        Catch ex As Exception
            gErrMsg("frmLogin - frmLogin_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    Private Sub cmdLogin_Click(sender As Object, e As EventArgs) Handles cmdLogin.Click
        If cmbUserStaff.SelectedIndex < 0 Then
            Call gMsgbox(enmMsgbox.msgStop, "担当職員を選択してください。", "")
            Exit Sub
        End If
        Dim dr As DataRowView = cmbUserStaff.SelectedItem
        ' The check runs only when the option is on. A NULL stored password counts as empty, so an
        ' empty entry then passes, and the comparison is exact and case-sensitive.
        If gConfigOption.blnLoginPass AndAlso txtPass.Text <> If(IsDBNull(dr("Pass")), "", dr("Pass")) Then
            Call gMsgbox(enmMsgbox.msgStop, "パスワードが違います。", "")
            txtPass.Focus()
            Exit Sub
        End If
        ' Only a passed check sets the global staff code and returns OK.
        glngUserStaffID = dr("UserStaffCD")
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Closing here returns Cancel and leaves glngUserStaffID unchanged.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
