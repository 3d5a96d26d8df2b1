''' <summary>
''' Menu form that opens frmUpdateLicenseList as a modal dialog and closes itself, passing any
''' exception to gErrMsg with errResumeNext.
''' </summary>
Public Class frmList
    '免許更新対象者一覧表
    Private Sub cmdMenuVarietyList_Click(sender As Object, e As EventArgs) Handles cmdMenuVarietyList.Click
        Try
            ' ShowDialog blocks until the list form closes, and the Using block then disposes it.
            Using fList As New frmUpdateLicenseList
                fList.ShowDialog()
                fList.Dispose()
            End Using
        Catch ex As Exception
            ' Only the stack trace is passed to gErrMsg, not the exception message.
            gErrMsg("frmList - cmdMenuVarietyList_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '閉じる
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmList - cmdClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' If Close throws, it is attempted once more after reporting.
            Me.Close()
        End Try
    End Sub
    '================================================================
    '　機能：画面ロード処理
    '================================================================
    Private Sub frmList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The clsApplication instance is created and disposed at once.
        Using oApp As New clsApplication
        End Using
    End Sub
End Class
