' Keeps the automatic backup settings in the registry under gRegKeyBase & "\Config\": it reads
' them into the controls when the form loads and writes them back when it is closed with cmdClose.
' Three integer fields hold the chosen radio options between load and save. Every option button's
' CheckedChanged handler calls setOptValue, which recomputes those fields and shows or hides the
' dependent controls. cmdBackUp instead starts the external DBBackUp.exe and ends this process.
Imports Microsoft.Win32

Public Class frmBackUp
    ''' <summary>
    ''' 1 means the "No" option is chosen; any other value is shown and saved as "Yes" (0).
    ''' </summary>
    Dim intBackUp As Integer = 0
    ''' <summary>
    ''' 1 selects timing option B and 2 selects C; any other value falls back to A and is saved as
    ''' 0.
    ''' </summary>
    Dim intTiming As Integer = 0
    ''' <summary>
    ''' The mapping runs opposite to the timing field: 1 selects A, 2 selects B, and anything else
    ''' selects C, which is saved as 0.
    ''' </summary>
    Dim intStrageTerm As Integer = 0
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        ' Integer values are written as registry numbers, and the Boolean checkbox state is
        ' written as its text form ("True"/"False").
        Registry.SetValue(gRegKeyBase & "\Config\", "BackUpPath", Me.txtFilePath.Text)
        Registry.SetValue(gRegKeyBase & "\Config\", "BackUpOptin", intBackUp)
        Registry.SetValue(gRegKeyBase & "\Config\", "BackUpTiming", intTiming)
        Registry.SetValue(gRegKeyBase & "\Config\", "BackUpStrageTerm", intStrageTerm)
        Registry.SetValue(gRegKeyBase & "\Config\", "BackUpDayOneExe", chkDayOneExe.Checked)
        Close()
    End Sub

    Private Sub cmdBackUp_Click(sender As Object, e As EventArgs) Handles cmdBackUp.Click
        Try
            ' Shell returns without waiting for DBBackUp.exe, so the tool keeps running after End
            ' stops this application.
            If MsgBox("【宅建業】.NETを終了し、バックアップ/リストアを行います。" + vbCrLf + "よろしいですか？", MsgBoxStyle.YesNo, "バックアップ/リストア確認") = MsgBoxResult.Yes Then
                Shell(IO.Path.Combine(AppPath, "DBBackUp.exe"), vbNormalFocus)
                Close()
                Dispose()
                End
            End If
        Catch ex As Exception
            Call gErrMsg("frmBackUp - cmdBackUp_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub frmBackUp_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.Enter Then
                e.Handled = True
                ' Turns Enter into Tab, so Enter moves focus to the next control in tab order.
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmBackUp - frmBackUp_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub frmBackUp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' GetValue returns the given default only when the value name is missing; if the
            ' Config key itself is absent it returns Nothing, which makes the integers 0 and the
            ' checkbox False instead of the True default.
            Me.txtFilePath.Text = Registry.GetValue(gRegKeyBase & "\Config\", "BackUpPath", String.Empty)
            intBackUp = Registry.GetValue(gRegKeyBase & "\Config\", "BackUpOptin", 0)
            intTiming = Registry.GetValue(gRegKeyBase & "\Config\", "BackUpTiming", 0)
            intStrageTerm = Registry.GetValue(gRegKeyBase & "\Config\", "BackUpStrageTerm", 0)
            chkDayOneExe.Checked = Registry.GetValue(gRegKeyBase & "\Config\", "BackUpDayOneExe", True)

            ' The handlers are detached so setting Checked below does not run setOptValue, and the
            ' fields keep the values just read from the registry.
            RemoveHandler optBackUpYes.CheckedChanged, AddressOf optBackUpYes_CheckedChanged
            RemoveHandler optBackUpNo.CheckedChanged, AddressOf optBackUpNo_CheckedChanged
            RemoveHandler optBakuUpTimingA.CheckedChanged, AddressOf optBakuUpTimingA_CheckedChanged
            RemoveHandler optBakuUpTimingB.CheckedChanged, AddressOf optBakuUpTimingB_CheckedChanged
            RemoveHandler optBakuUpTimingC.CheckedChanged, AddressOf optBakuUpTimingC_CheckedChanged
            RemoveHandler optStrageTermA.CheckedChanged, AddressOf optStrageTermA_CheckedChanged
            RemoveHandler optStrageTermB.CheckedChanged, AddressOf optStrageTermB_CheckedChanged
            RemoveHandler optStrageTermC.CheckedChanged, AddressOf optStrageTermC_CheckedChanged

            If intBackUp = 1 Then
                optBackUpNo.Checked = True
            Else
                optBackUpYes.Checked = True
            End If

            If intTiming = 1 Then
                optBakuUpTimingB.Checked = True
            ElseIf intTiming = 2 Then
                optBakuUpTimingC.Checked = True
            Else
                optBakuUpTimingA.Checked = True
            End If

            ' Example: a stored value of 5 matches neither branch, so option C is checked, and the
            ' next setOptValue call would turn it into 0.
            If intStrageTerm = 1 Then
                optStrageTermA.Checked = True
            ElseIf intStrageTerm = 2 Then
                optStrageTermB.Checked = True
            Else
                optStrageTermC.Checked = True
            End If

        Catch ex As Exception
            Call gErrMsg("frmBackUp - frmBackUp_Load", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
            ' The handlers are put back in Finally so later clicks still update the fields even if
            ' reading the registry threw. RemoveHandler also detached the subscriptions made by
            ' the Handles clauses, so each button ends with one handler.
            AddHandler optBackUpYes.CheckedChanged, AddressOf optBackUpYes_CheckedChanged
            AddHandler optBackUpNo.CheckedChanged, AddressOf optBackUpNo_CheckedChanged
            AddHandler optBakuUpTimingA.CheckedChanged, AddressOf optBakuUpTimingA_CheckedChanged
            AddHandler optBakuUpTimingB.CheckedChanged, AddressOf optBakuUpTimingB_CheckedChanged
            AddHandler optBakuUpTimingC.CheckedChanged, AddressOf optBakuUpTimingC_CheckedChanged
            AddHandler optStrageTermA.CheckedChanged, AddressOf optStrageTermA_CheckedChanged
            AddHandler optStrageTermB.CheckedChanged, AddressOf optStrageTermB_CheckedChanged
            AddHandler optStrageTermC.CheckedChanged, AddressOf optStrageTermC_CheckedChanged
        End Try
    End Sub


    ' ************************************************************************************************
    ' * プロシージャ名     : cmdShowDialog_Click()
    ' *
    ' * 機能               : フォルダを選択する
    ' *
    ' * 引数               : なし
    ' *
    ' * 戻り値             : なし
    ' *
    ' * 機能説明           : フォルダを選択する確認を出す
    ' *
    ' ************************************************************************************************
    Private Sub cmdShowDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowDialog.Click
        Try
            ' 宣言
            Dim objFolrderDialog As New FolderBrowserDialog
            ' フォルダダイアログの説明
            objFolrderDialog.Description = "出力先フォルダを指定してください。"
            ' フォルダダイアログの最上位のフォルダを設定
            objFolrderDialog.RootFolder = Environment.SpecialFolder.Desktop
            ' フォルダダイアログを表示して、OKボタンで閉じている場合
            If objFolrderDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Me.txtFilePath.Text = objFolrderDialog.SelectedPath
            End If
        Catch ex As Exception
            ' Unlike the other handlers in this form, this one reports errors with errStop.
            Call gErrMsg("frmBackUp - cmdShowDialog_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes all three fields from whichever radio buttons are checked, so it can be called
    ''' after any single option changes. When "No" is chosen, it hides the timing, note,
    ''' storage-term and day-one controls and sets them visible again otherwise.
    ''' </summary>
    Private Sub setOptValue()
        If optBackUpNo.Checked Then
            intBackUp = 1
            lblTiming.Visible = False
            plTiming.Visible = False
            lblNote.Visible = False
            lblStrageTerm.Visible = False
            plStrageTerm.Visible = False
            chkDayOneExe.Visible = False
        Else
            intBackUp = 0
            lblTiming.Visible = True
            plTiming.Visible = True
            lblNote.Visible = True
            lblStrageTerm.Visible = True
            plStrageTerm.Visible = True
            chkDayOneExe.Visible = True
        End If

        ' Example: checking optBakuUpTimingC gives intTiming = 2, which the next load maps back to
        ' optBakuUpTimingC.
        If optBakuUpTimingB.Checked Then
            intTiming = 1
        ElseIf optBakuUpTimingC.Checked Then
            intTiming = 2
        Else
            intTiming = 0
        End If

        If optStrageTermA.Checked Then
            intStrageTerm = 1
        ElseIf optStrageTermB.Checked Then
            intStrageTerm = 2
        Else
            intStrageTerm = 0
        End If
    End Sub

    ''' <summary>
    ''' A radio click raises CheckedChanged for both the button being cleared and the one being set,
    ''' so setOptValue runs twice and gives the same result both times.
    ''' </summary>
    Private Sub optBackUpYes_CheckedChanged(sender As Object, e As EventArgs) Handles optBackUpYes.CheckedChanged
        setOptValue()
    End Sub

    Private Sub optBackUpNo_CheckedChanged(sender As Object, e As EventArgs) Handles optBackUpNo.CheckedChanged
        setOptValue()
    End Sub

    Private Sub optBakuUpTimingA_CheckedChanged(sender As Object, e As EventArgs) Handles optBakuUpTimingA.CheckedChanged
        setOptValue()
    End Sub

    Private Sub optBakuUpTimingB_CheckedChanged(sender As Object, e As EventArgs) Handles optBakuUpTimingB.CheckedChanged
        setOptValue()
    End Sub

    Private Sub optBakuUpTimingC_CheckedChanged(sender As Object, e As EventArgs) Handles optBakuUpTimingC.CheckedChanged
        setOptValue()
    End Sub

    Private Sub optStrageTermA_CheckedChanged(sender As Object, e As EventArgs) Handles optStrageTermA.CheckedChanged
        setOptValue()
    End Sub

    Private Sub optStrageTermB_CheckedChanged(sender As Object, e As EventArgs) Handles optStrageTermB.CheckedChanged
        setOptValue()
    End Sub

    Private Sub optStrageTermC_CheckedChanged(sender As Object, e As EventArgs) Handles optStrageTermC.CheckedChanged
        setOptValue()
    End Sub
End Class
