''' <summary>
''' Menu form whose buttons each open a data-conversion dialog modally, then dispose it, passing any
''' exception's stack trace to gErrMsg with errResumeNext.
''' </summary>
Public Class frmMenuImportBoth

    '閉じる
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    '許認可プロシリーズ②【宅建業】2000クリエートからのデータコンバート
    Private Sub cmdMdbCov_Click(sender As Object, e As EventArgs) Handles cmdMdbCov.Click

        Try
            Dim frm As New frmMdbConv
            ' ShowDialog blocks until the dialog closes, so Dispose runs only after the conversion
            ' screen is finished.
            frm.ShowDialog()
            frm.Dispose()

        Catch ex As Exception
            gErrMsg("frmMenuUtility - cmdMdbCov_Click", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '【建設業】.NETからのクリエートからのデータコンバート
    Private Sub cmdApplyNetCov_Click(sender As Object, e As EventArgs) Handles cmdApplyNetCov.Click

        Try
            ' The Using block disposes the dialog even if ShowDialog throws.
            Using frm As New frmApplyNetConvert
                frm.ShowDialog()
                frm.Dispose()
            End Using


        Catch ex As Exception
            gErrMsg("frmMenuUtility - cmdApplyNetCov_Click", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub


End Class
