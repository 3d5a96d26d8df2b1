' Menu form that opens conversion and CSV import dialogs and runs a database repair. For most
' buttons the menu hides itself while the modal dialog runs, then shows itself again. The repair
' asks for confirmation and a folder, then builds the source path in mstrMDBPath. It runs an
' external backup and waits for it to finish. It then reads two source tables through AccessMdb
' and sends one UPDATE per row to the current database through mclsCP.Exec_SQL.
Option Explicit On

Public Class frmMenuImport
    ''' <summary>
    ''' Full path of the source .mdb, set only by cmdRepair_Click.
    ''' </summary>
    Dim mstrMDBPath As String = String.Empty
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase
    Private Sub cmdMdbCov_Click(sender As Object, e As EventArgs) Handles cmdMdbCov.Click
        Try
            Dim frm As New frmMdbConv
            Me.Hide()
            frm.ShowDialog()
            frm.Dispose()
            Me.Show()
        Catch ex As Exception
            gErrMsg("frmMenuUtility - cmdMdbCov_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdApplyNetCov_Click(sender As Object, e As EventArgs) Handles cmdApplyNetCov.Click
        Try
            Using frm As New frmApplyNetConvert
                Me.Hide()
                frm.ShowDialog()
                frm.Dispose()
                Me.Show()
            End Using
        Catch ex As Exception
            gErrMsg("frmMenuUtility - cmdApplyNetCov_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other buttons, the menu stays visible here, Both is set to True before the dialog
    ''' opens, and there is no Try block.
    ''' </summary>
    Private Sub cmdBothCov_Click(sender As Object, e As EventArgs) Handles cmdBothCov.Click
        Dim frm As New frmMdbConv
        frm.Both = True
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    Private Sub cmdCSVImport2_Click(sender As Object, e As EventArgs) Handles cmdCSVImport2.Click
        Dim frm As New frmCSVImport2
        Me.Hide()
        frm.ShowDialog()
        frm.Dispose()
        Me.Show()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdRepair_Click(sender As Object, e As EventArgs) Handles cmdRepair.Click
        If MsgBox("サポートセンターからの指示で実行をしてください。" & vbCrLf & "よろしいですか？", MsgBoxStyle.YesNo, "データベース修正") = MsgBoxResult.No Then
            Exit Sub
        End If

        Try


            Dim res As DialogResult
            mstrMDBPath = String.Empty
            res = FolderBrowserDialog1.ShowDialog()

            If res = Windows.Forms.DialogResult.OK Then
                ' The path is set only when the sender is named "cmdRepair", so any other button
                ' wired to this handler leaves it empty and is stopped by the check below.
                Dim strButtonname As String = CType(sender, Button).Name
                Select Case strButtonname
                    Case "cmdRepair"
                        ' Appends a fixed file name to the chosen folder, e.g. "C:\Data" becomes
                        ' "C:\Data\Build2_be.mdb".
                        mstrMDBPath = FolderBrowserDialog1.SelectedPath & "\Build2_be.mdb"
                End Select


            End If

            ' mstrMDBPath is cleared before the folder dialog, so a cancelled dialog leaves it
            ' empty and this stops the repair.
            If mstrMDBPath = String.Empty Then
                MsgBox("取り込み元データベースを指定してください。", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "参照設定確認")
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            gLog("frmMenuImport.-データベース修正開始-")
            ' The backup runs and finishes before any UPDATE is issued.
            backUp()
            Dim sqlstr As String = String.Empty
            Dim strSQL_getCSV As String = String.Empty
            Dim cm As OleDb.OleDbCommand
            ' cn is opened and closed in Finally, but the updates themselves go through
            ' mclsCP.Exec_SQL.
            Dim cn As New OleDb.OleDbConnection(gstrCon)
            Dim db As New AccessMdb
            Dim dt As DataTable

            Dim dbConv As New AccessMdb
            Dim dt2 As DataTable
            Try
                cn.Open()
                db.Connect("", -1, mstrMDBPath)
                ' Connects to Build2Conv.mdb in the executable's folder; it is disconnected in
                ' Finally.
                dbConv.Connect("", -1, Application.StartupPath & "\Build2Conv.mdb")
                gLog("frmMenuImport.-データベース修正法人個人の別-")
                dt = db.ExecuteSql("SELECT * FROM T_会社基本情報", -1)
                If dt.Rows.Count > 0 Then
                    Dim strCorporatePrivate As String
                    Dim curCompanyCD As Long
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' A Null value becomes the result of gvarNullToOne and then goes through
                        ' the Select below, which maps "True" to 1, "False" to 2 and anything else
                        ' to 1. For example, a row holding False gives CorporatePrivate=2.
                        strCorporatePrivate = mclsCP.gvarNullToOne(dt.Rows(i).Item("法人個人の別"))
                        curCompanyCD = mclsCP.gvarNullToZero(dt.Rows(i).Item("商号又は名称ID"))
                        Debug.Print(dt.Rows(0).Item("法人個人の別"))
                        Select Case strCorporatePrivate
                            Case "True"
                                strCorporatePrivate = 1
                            Case "False"
                                strCorporatePrivate = 2
                            Case Else
                                strCorporatePrivate = 1
                        End Select
                        ' Values are concatenated into the SQL text; sqlstr is declared outside
                        ' the Try so the Catch can log the last statement built.
                        sqlstr = "UPDATE TB_CompanyInfo SET CorporatePrivate=" & strCorporatePrivate & " WHERE CompanyCD=" & curCompanyCD
                        mclsCP.Exec_SQL(sqlstr)
                    Next

                End If

                gLog("frmMenuImport.-データベース修正名簿順位の別-")
                dt = db.ExecuteSql("SELECT * FROM T_職員マスタ", -1)
                If dt.Rows.Count > 0 Then
                    Dim RosterRanking As Long
                    Dim curStaffCD As Long
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' Null rank and Null staff id both become 0, so a row with no id produces
                        ' WHERE StaffCD=0.
                        RosterRanking = mclsCP.gvarNullToZero(dt.Rows(i).Item("名簿順位"))
                        curStaffCD = mclsCP.gvarNullToZero(dt.Rows(i).Item("職員ID"))
                        sqlstr = "UPDATE TB_StaffMst SET RosterRanking=" & RosterRanking & " WHERE StaffCD=" & curStaffCD
                        mclsCP.Exec_SQL(sqlstr)
                    Next

                End If

                gLog("frmMenuImport.-データベース修正終了-")

                MsgBox("処理が完了しました。", MsgBoxStyle.OkOnly, "確認")
            Catch ex As Exception
                ' The message includes sqlstr, which identifies the UPDATE that was being built or
                ' run when the error occurred.
                gErrMsg("frmMenuImport - cmdRepair_click", ex.Message & vbCrLf & ex.StackTrace & vbCrLf & sqlstr, enmErrMsg.errStop, "")
            Finally
                ' Runs on success and failure alike; updates already executed before an error are
                ' not undone here.
                Me.Cursor = Cursors.Default
                cn.Close()
                dbConv.Disconnect()
                db.Disconnect()
            End Try
        Catch ex As Exception
            gErrMsg("frmMdbConv - cmdPath_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    ''' <summary>
    ''' Ensures AppPath\DBBackup exists, runs DBBackUp.exe with /bg, then stores that folder in the
    ''' registry as BackUpPath under gRegKeyBase\Config. Exceptions are caught here and not rethrown
    ''' to cmdRepair_Click.
    ''' </summary>
    Private Sub backUp()
        Try
            If Not System.IO.Directory.Exists(AppPath & "\DBBackup") Then
                System.IO.Directory.CreateDirectory(AppPath & "\DBBackup")
            End If
            gLog("frmLogin_Load-バックアップ実行-")
            Dim proc As Process = Process.Start(IO.Path.Combine(AppPath, "DBBackUp.exe"), "/bg")
            ' Blocks until the backup process exits, so the caller cannot modify the database
            ' while the backup is still running.
            proc.WaitForExit()
            Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "BackUpPath", AppPath & "\DBBackup")
        Catch ex As Exception
            gErrMsg("frmMdbConv - backUp", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

End Class
