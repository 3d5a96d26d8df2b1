' Test driver of 004_DBBackUp, started by tests/DBBackUpTests.vb: shows frmDBBackup as DBBackUp.exe does, in a
' process whose Application.StartupPath holds DBBackUp.exe and its BackUpTable.xml, presses one button and
' answers what that opens as a user would: the folder or .bak to pick, Yes to the switch to old mode and to
' 003's restore question, No to the version-up offer, OK to every other message. Each message goes to stdout as a line "msgbox: <text>",
' its line breaks as |.
' Arguments: the button (cmdBackup, cmdImport, or cmdClose, after which "msgbox: (still open)" tells a form it left open), the folder or file to pick, and "old" to switch to the old
' mode first by Ctrl + double-click on lblHidden (xdotool; near its top, as Mono shows the form's bottom cut off)
' or "003" to show 003's copy of the screen instead, or "003:<form>" another 003 form (Yes to frmBackUp's question whether to quit 003 and to the main menu's exit question).
Imports System.Reflection
Imports System.Threading

Module DBBackUpDriver
    Sub Main(args As String())
        ' 003's form is made by name, so that the driver builds while 003 leaves that file out; another 003 form
        ' after 003's start-up loads the saved settings, as My.Application does.
        If args.Length > 2 AndAlso args(2).StartsWith("003:") Then Assembly.Load("Aldevo").GetType("Aldevo.mdlPublicDefinition", True).GetMethod("gLoadReg").Invoke(Nothing, Nothing)
        Dim frm As Form = If(args.Length > 2 AndAlso args(2).StartsWith("003"), CType(Activator.CreateInstance(Assembly.Load("Aldevo").GetType("Aldevo." & If(args(2) = "003", "frmDBBackup", args(2).Substring(4)), True)), Form), New DBBackUp.frmDBBackup)
        AddHandler frm.Shown,
            Sub()
                Using Answering(frm, args(1))
                    If args.Length > 2 AndAlso args(2) = "old" Then
                        Dim label As Control = frm.Controls("lblHidden")
                        Using xdo As Process = Process.Start("xdotool", "mousemove --window " & label.Handle.ToInt64() & " " & label.Width \ 2 & " 5 keydown ctrl click --repeat 2 --delay 100 1 keyup ctrl")
                            Do Until xdo.HasExited
                                Application.DoEvents()
                                Thread.Sleep(20)
                            Loop
                        End Using
                        Application.DoEvents()
                    End If
                    CType(frm.Controls(args(0)), Button).PerformClick()
                End Using
                If frm.IsDisposed Then Exit Sub
                If args(0) = "cmdClose" Then Console.WriteLine("msgbox: (still open)")
                frm.Close()
            End Sub
        Application.Run(frm)
    End Sub

    Private Function Answering(frm As Form, pick As String) As IDisposable
        Dim done As New HashSet(Of Form)
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                For Each dlg As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot frm AndAlso Not done.Contains(f)).ToList()
                    done.Add(dlg)
                    Dim owner As Object = dlg.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dlg)
                    If TypeOf owner Is FolderBrowserDialog Then
                        CType(owner, FolderBrowserDialog).SelectedPath = pick
                        dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                    ElseIf TypeOf owner Is OpenFileDialog Then
                        dlg.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "*.bak").Text = pick
                        dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                    Else
                        Dim text As String = CStr(dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg))
                        Console.WriteLine("msgbox: " & text.Replace(vbCrLf, "|"))
                        dlg.DialogResult = If(text.Contains("旧形式") OrElse text.Contains("復元を行いますか") OrElse text.Contains(".NETを終了し、") OrElse text.StartsWith("終了します"), DialogResult.Yes, If(text.Contains("バージョンアップ"), DialogResult.No, DialogResult.OK))
                    End If
                Next
            End Sub
        timer.Start()
        Return timer
    End Function
End Module
