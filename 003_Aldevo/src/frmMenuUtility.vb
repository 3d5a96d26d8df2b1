' A utility menu in which each button hides the menu, opens one tool screen modally, disposes it
' and then shows the menu again. Exceptions in most handlers go to gErrMsg with the stack trace in
' resume-next mode. A maintenance button is revealed only through a Shift plus right-click on a
' label. That button runs a database repair batch file and waits for it to finish.
Imports System.Data.SqlClient
Imports Aldevo.mdlMassage

Public Class frmMenuUtility

    ''' <summary>
    ''' ShowDialog blocks until the backup screen closes, so Me.Show runs only after the user leaves
    ''' it. Dispose is needed because a form closed from ShowDialog is not disposed automatically.
    ''' </summary>
    Private Sub cmdBackImp_Click(sender As Object, e As EventArgs) Handles cmdBackImp.Click
        Try

            Dim OBJ As New frmDBBackup

            Call Me.Hide()
            Call OBJ.ShowDialog()
            Call OBJ.Dispose()
            Call Me.Show()

        Catch ex As Exception
            Call gErrMsg("frmMenuUtility - cmdApply2Conv_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Same hide, modal show, dispose and reshow sequence, here for the database browser list.
    ''' </summary>
    Private Sub cmdDBBrowser_Click(sender As Object, e As EventArgs) Handles cmdDBBrowser.Click
        Try

            Dim OBJ As New frmDBBrowserList

            Call Me.Hide()
            Call OBJ.ShowDialog()
            Call OBJ.Dispose()
            Call Me.Show()
        Catch ex As Exception
            Call gErrMsg("frmMenuUtility - cmdDBBrowser_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence, opening the form file list screen.
    ''' </summary>
    Private Sub cmdFormFileList_Click(sender As Object, e As EventArgs) Handles cmdFormFileList.Click

        Try

            Dim OBJ As New frmFormFileList

            Call Me.Hide()
            Call OBJ.ShowDialog()
            Call OBJ.Dispose()
            Call Me.Show()

        Catch ex As Exception
            Call gErrMsg("frmMenuUtility - cmdFormFileList_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence, opening the MDB conversion screen.
    ''' </summary>
    Private Sub cmdMdbCov_Click(sender As Object, e As EventArgs) Handles cmdMdbCov.Click
        Try
            Dim OBJ As New frmMdbConv

            Call Me.Hide()
            Call OBJ.ShowDialog()
            Call OBJ.Dispose()
            Call Me.Show()
        Catch ex As Exception
            Call gErrMsg("frmMenuUtility - cmdMdbCov_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' お問合せ印刷画面へ推移する。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdRequestList_Click(sender As Object, e As EventArgs) Handles cmdRequestList.Click
        Try
            ' The Using block guarantees disposal even if ShowDialog throws before the explicit
            ' Dispose is reached.
            Using OBJ As New frmPrintRequestList
                Call Me.Hide()
                Call OBJ.ShowDialog()
                Call OBJ.Dispose()
                Call Me.Show()
            End Using
        Catch ex As Exception
            Call gErrMsg("frmMenuUtility - cmdRequestList_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub


    ''' <summary>
    ''' .NET用のデータ変換画面へ推移する。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdApplyNetCov_Click(sender As Object, e As EventArgs) Handles cmdApplyNetCov.Click
        Try
            ' Opens the data conversion screen in the same Using pattern as the inquiry print
            ' handler.
            Using OBJ As New frmApplyNetConvert
                Me.Hide()
                OBJ.ShowDialog()
                OBJ.Dispose()
                Me.Show()
            End Using
        Catch ex As Exception
            Call gErrMsg("frmMenuUtility - cmdApplyNetCov_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

	Private Sub cmdMente_Click(sender As Object, e As EventArgs) Handles cmdMente.Click
		' vbDefaultButton2 makes No the default, so an accidental Enter does not start the repair.
		Dim btn As MsgBoxResult = MsgBox("データベースの修復を行いますか？", MsgBoxStyle.YesNo Or vbDefaultButton2 Or MsgBoxStyle.Information, "確認")

		If btn = MsgBoxResult.Yes Then
			' The batch file must sit in the application's startup folder. WaitForExit blocks the
			' UI thread until the script ends, so the completion message never appears early.
			Dim p As Process = Process.Start(System.Windows.Forms.Application.StartupPath & "\DB修復用20190205.bat")
			p.WaitForExit()     ' プロセスが終了するまで待機
			p.Close()           ' プロセスの終了
			p.Dispose()         ' オブジェクトの破棄
			MsgBox("データーベースの修復が終了しました。", MsgBoxStyle.Information, "確認")
		End If
	End Sub

    ''' <summary>
    ''' Opens the second CSV import screen with the same modal sequence but without a Try block.
    ''' </summary>
    Private Sub cmdCSVImport2_Click(sender As Object, e As EventArgs) Handles cmdCSVImport2.Click
        Dim OBJ As New frmCSVImport2

        Call Me.Hide()
        Call OBJ.ShowDialog()
        Call OBJ.Dispose()
        Call Me.Show()
        Call Me.Show()
    End Sub

    Private Sub lblUraMenu_MouseUp(sender As Object, e As MouseEventArgs) Handles lblUraMenu.MouseUp
        ' The hidden menu opens only when Shift is held at the moment the right button is released
        ' over the label.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then

            If e.Button = Windows.Forms.MouseButtons.Right Then

                Dim dlgResult As DialogResult

                ' Button2 (No) is the default, so pressing Enter alone keeps the maintenance
                ' controls hidden.
                dlgResult = MessageBox.Show("メンテナンス機能を表示します。。よろしいですか？", "隠し機能",
                                                MessageBoxButtons.YesNoCancel,
                                                MessageBoxIcon.Exclamation,
                                                MessageBoxDefaultButton.Button2)

                '何が押されたか調べる
                Select Case dlgResult
                    ' Yes makes the repair button and its label visible, and nothing else in this
                    ' form hides them again.
                    Case Windows.Forms.DialogResult.Yes
                        'Yesボタンがクリックされたとき
                        Me.cmdMente.Visible = True
                        Me.lblMente.Visible = True

                    ' No and Cancel both leave the form unchanged.
                    Case Windows.Forms.DialogResult.No
                        'Noボタンがクリックされたとき

                    Case Windows.Forms.DialogResult.Cancel
                        'Cancelボタンがクリックされたとき

                End Select
            End If
        End If
    End Sub


End Class
