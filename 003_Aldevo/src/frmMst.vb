''' <summary>
''' Serves as a master-maintenance menu. Each button hides this form, shows one editing form
''' modally, disposes it and then shows this form again, so only one of the two windows is visible
''' at a time. Any exception in a handler is not rethrown. Instead, its stack trace and the handler
''' name go to gErrMsg with the resume-next option. The document-list button and its label appear
''' only after a Ctrl plus double-click on the hidden label.
''' </summary>
Public Class frmMst
    Private Sub cmdGroupCode_Click(sender As Object, e As EventArgs) Handles cmdGroupCode.Click
        Try
            Using frmGroupCodeAdd As New frmAddGroupCode

                Me.Hide()
                ' ShowDialog blocks until the child form closes, so Me.Show below runs only after
                ' the user leaves that form.
                frmGroupCodeAdd.ShowDialog()
                frmGroupCodeAdd.Dispose()
                Me.Show()

            End Using
        Catch ex As Exception
            ' Only the stack trace is passed on; the exception's message text is not included.
            Dim strErrMsg As String = ex.StackTrace
            Call gErrMsg("frmMst - cmdGroupCode_Click", strErrMsg, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdCityCode_Click(sender As Object, e As EventArgs) Handles cmdCityCode.Click
        Try
            Using frmCityCodeAdd As New frmAddCityCode

                Me.Hide()
                frmCityCodeAdd.ShowDialog()
                frmCityCodeAdd.Dispose()
                Me.Show()

            End Using
        Catch ex As Exception
            Dim strErrMsg As String = ex.StackTrace
            Call gErrMsg("frmMst - cmdCityCode_Click", strErrMsg, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdDocList_Click(sender As Object, e As EventArgs) Handles cmdDocList.Click
        Try
            Using frmAddDocForm As New frmAddDocForm

                Me.Hide()
                frmAddDocForm.ShowDialog()
                frmAddDocForm.Dispose()
                Me.Show()

            End Using
        Catch ex As Exception
            Dim strErrMsg As String = ex.StackTrace
            Call gErrMsg("frmMst - cmdDocList_Click", strErrMsg, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub


    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            Me.Close()

        Catch ex As Exception
            Dim strErrMsg As String = ex.StackTrace
            Call gErrMsg("frmMst - cmdClose_Click", strErrMsg, mdlMassage.enmErrMsg.errResumeNext, "")
            ' Close is called again after reporting, so the menu still tries to close when the
            ' first call threw.
            Me.Close()
        End Try
    End Sub

    Private Sub frmMst_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The clsApplication instance is created and disposed at once, so any effect comes only
        ' from its constructor and Dispose.
        Using oCls = New clsApplication
        End Using
    End Sub

    Private Sub cmdUserStaff_Click(sender As Object, e As EventArgs) Handles cmdUserStaff.Click
        Try
            Using Frm As New frmUserStaff
                Me.Hide()
                Frm.ShowDialog()
                Frm.Dispose()
                Me.Show()
            End Using
        Catch ex As Exception
            Dim strErrMsg As String = ex.StackTrace
            Call gErrMsg("frmMst - cmdUserStaff_Click", strErrMsg, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdProxyTextMst_Click(sender As Object, e As EventArgs) Handles cmdProxyTextMst.Click
        Try
            ' This form is not wrapped in a Using block, so the explicit Dispose below is what
            ' releases it.
            Dim Frm As New frmProxyTextMstList

            Me.Hide()
            Frm.ShowDialog()
            Frm.Dispose()
            Me.Show()

        Catch ex As Exception
            Dim strErrMsg As String = ex.StackTrace
            Call gErrMsg("frmMenuMst - cmdProxyTextMst_Click", strErrMsg, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    'LBLダブルクリックで隠しメニュー機能呼び出し
    Private Sub LblHidden_Click(sender As Object, e As EventArgs) Handles lblHidden.DoubleClick
        ' Bitwise And isolates the Ctrl flag, so the reveal also works with Shift or Alt held; a
        ' plain double-click does nothing.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            cmdDocList.Visible = True
            lblDocList.Visible = True

        End If
    End Sub

End Class
