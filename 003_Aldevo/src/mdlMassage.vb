''' <summary>
''' Shows standard message dialogs and error reports, and appends error details to a daily log file.
''' gMsgbox turns an enmMsgbox choice into an icon, buttons, default text and a title, and converts
''' a Yes/No answer into a Boolean. When gMsgbox fails, it hands the error to gErrMsg. gErrMsg
''' builds a report from the VB Err object and the stack trace text, shows it in one of two forms
''' depending on clsApplication.DispErr, and then calls gLog. gLog writes under LOG beside the
''' executable, so the file name gErrMsg shows is the one written on the same day.
''' </summary>
Public Module mdlMassage

    ''' <summary>
    ''' Picks the dialog style in gMsgbox; msgQuestion, msgQuestionDefNo, msgWarning and msgCancel
    ''' show Yes/No buttons and are the only ones whose answer can change the result.
    ''' </summary>
    Public Enum enmMsgbox
        ''' <summary>
        ''' 情報
        ''' </summary>
        msgInfo = 0
        ''' <summary>
        ''' 質問
        ''' </summary>
        msgQuestion = 1
        ''' <summary>
        ''' 質問(Noデフォルト)
        ''' </summary>
        msgQuestionDefNo = 2
        ''' <summary>
        ''' 警告
        ''' </summary>
        msgWarning = 3
        ''' <summary>
        ''' 中止
        ''' </summary>
        msgStop = 4
        ''' <summary>
        ''' キャンセル
        ''' </summary>
        msgCancel = 5
    End Enum

    ''' <summary>
    ''' Sets the closing sentence of the gErrMsg report; only errResumeNextQuestion shows Yes/No
    ''' buttons and lets the answer decide the result, and no value halts anything by itself.
    ''' </summary>
    Public Enum enmErrMsg
        ''' <summary>
        ''' 処理を続ける場合
        ''' </summary>
        errResumeNext = 0
        ''' <summary>
        ''' 処理を中止する場合
        ''' </summary>
        errStop = 1
        ''' <summary>
        ''' 処理を続ける場合で質問が必要な場合
        ''' </summary>
        errResumeNextQuestion = 2
    End Enum

    '*******************************************************************************
    ' Sub/Function

    Public Function gMsgbox(ByRef enmPattern As enmMsgbox, Optional ByRef strMsg As String = "", Optional ByRef strTitle As String = "") As Boolean

        Dim strWork As String = String.Empty
        Dim strWorkTitle As String = String.Empty

        ' The result stays True unless a Yes/No dialog is answered No, so info, stop, unmatched
        ' values and caught failures all return True.
        gMsgbox = True

        Try
            Dim lngMsgStyleHdl As Integer
            Dim gDefaultNo As Boolean

            ' A value outside the enum matches no Case, leaving style 0 (OK button only) with
            ' empty default text and title.
            Select Case enmPattern
                Case enmMsgbox.msgInfo
                    lngMsgStyleHdl = MsgBoxStyle.Information
                    strWork = ""
                    strWorkTitle = "情報"
                    gDefaultNo = False
                Case enmMsgbox.msgQuestion
                    ' Without DefaultButton2 the Yes button is the default here, unlike
                    ' msgQuestionDefNo.
                    lngMsgStyleHdl = vbYesNo + MsgBoxStyle.Question
                    strWork = "よろしいですか？"
                    strWorkTitle = "確認"
                    gDefaultNo = True
                Case enmMsgbox.msgQuestionDefNo
                    lngMsgStyleHdl = vbYesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2
                    strWork = "よろしいですか？"
                    strWorkTitle = "確認"
                    gDefaultNo = True
                Case enmMsgbox.msgWarning
                    lngMsgStyleHdl = vbYesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2
                    strWork = "よろしいですか？"
                    strWorkTitle = "警告"
                    gDefaultNo = True
                Case enmMsgbox.msgStop
                    lngMsgStyleHdl = MsgBoxStyle.Critical
                    strWork = "中止します"
                    strWorkTitle = "中止"
                    gDefaultNo = False
                Case enmMsgbox.msgCancel
                    lngMsgStyleHdl = MsgBoxStyle.Question + vbYesNo
                    strWork = "キャンセルします。よろしいですか？"
                    strWorkTitle = "キャンセルの確認"
                    gDefaultNo = True
            End Select

            ' Because strMsg and strTitle are ByRef, the defaults filled in here reach the
            ' caller's variables. Example: msgWarning with no text shows "よろしいですか？" titled "警告"
            ' with No as the default button; clicking No returns False.
            If strMsg = String.Empty Then strMsg = strWork
            If strTitle = String.Empty Then strTitle = strWorkTitle

            Dim lngDispAns As Integer = MsgBox(strMsg, lngMsgStyleHdl, strTitle)

            If gDefaultNo = True Then
                Select Case lngDispAns
                    Case Microsoft.VisualBasic.MsgBoxResult.Yes
                        gMsgbox = True
                    Case Microsoft.VisualBasic.MsgBoxResult.No
                        gMsgbox = False
                End Select
            End If

        Catch ex As Exception
            'エラー処理
            gErrMsg("mdlMassage - gMsgbox", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Function

    ''' <summary>
    ''' Returns True unless errResumeNextQuestion is used and the user answers No. strexMsg is
    ''' treated as stack trace text: it is searched for a location and appended to the log.
    ''' </summary>
    Public Function gErrMsg(ByRef strProcedureName As String, strexMsg As String, Optional ByRef enmPattern As enmErrMsg = enmErrMsg.errResumeNext, Optional strLogList As String = "") As Boolean

        Dim strWork As String
        Dim strTrace As String

        Dim lngBtn As Integer
        Dim lngDispAns As Integer
        Dim gDefaultNo As Boolean
        ' Takes everything from the last "行" in the trace to its end as the location text; with no
        ' match a fixed placeholder is used instead.
        Dim lngPos As Integer = strexMsg.LastIndexOf("行")
        ' Number and description come from the VB Err object as it stands on entry, not from
        ' strexMsg.
        Dim strErrNo As String = Err.Number
        Dim strErrDsc As String = Err.Description
        Dim strErrPlace As String

        If lngPos > -1 Then
            strErrPlace = strexMsg.Substring(lngPos)
        Else
            strErrPlace = ""
        End If

        gErrMsg = True

        Try

            If strErrPlace = String.Empty Then
                strErrPlace = "位置情報は設定されていません"
            End If

            Dim strDispErrMsg As String
            '=============================================================================================================================
            If strErrNo = "3265" Then
                ' Only this one error number gets the data-file message; every other number gets
                ' the generic one.
                strDispErrMsg = "データファイルのバージョンが古いため必要な項目が足りません"
            Else
                strDispErrMsg = "プログラムの実行中にエラーが発生しました。"
            End If

            '=============================================================================================================================
            strTrace = strDispErrMsg & vbCrLf _
                       & "場所： " & strProcedureName & vbCrLf & vbCrLf _
                       & "番号： " & strErrNo & vbCrLf & vbCrLf _
                       & "内容： " & strErrDsc & vbCrLf & vbCrLf _
                       & "位置： " & strErrPlace & vbCrLf & vbCrLf & vbCrLf

            lngBtn = MsgBoxStyle.Critical
            strWork = "エラーが発生しました"

            Select Case enmPattern
                Case enmErrMsg.errStop
                    strTrace += "処理を中断します。"
                    gDefaultNo = False
                Case enmErrMsg.errResumeNext
                    strTrace += "処理を続けます。"
                    gDefaultNo = False
                Case enmErrMsg.errResumeNextQuestion
                    strTrace += "処理を続けますか？"
                    lngBtn = MsgBoxStyle.YesNo + MsgBoxStyle.Critical
                    gDefaultNo = True
            End Select

            ' The two If blocks test opposite conditions, so one dialog is shown: the full report
            ' when DispErr is set, otherwise a general notice naming the log file.
            Using objApp As New clsApplication
                Dim strErrLog As String
                If objApp.DispErr Then
                    lngDispAns = MsgBox(strTrace, lngBtn, strWork)
                End If

                ' Built with the same pattern as in gLog, so the path shown points to the file
                ' gLog appends to on the same day.
                strErrLog = "LOG\Aldevo_" & Now.ToString("yyyyMMdd") & ".log"

                If Not objApp.DispErr Then
                    lngDispAns = MsgBox("想定していない問題が発生しました。" & vbCrLf &
                        "入力されたデータが正しく登録されているか確認し、解決しない場合は" & vbCrLf &
                        "下記エラーログをメールに添付し、製造元にお問い合わせください。" & vbCrLf &
                        Application.StartupPath + "\" & strErrLog, lngBtn, strWork)
                End If
            End Using

            ' The log is written after the dialog closes and holds the full report plus the raw
            ' trace text, whichever dialog was shown.
            gLog(strTrace & vbCrLf & strexMsg)

            If gDefaultNo = True Then
                Select Case lngDispAns
                    Case Microsoft.VisualBasic.MsgBoxResult.Yes
                        gErrMsg = True
                    Case Microsoft.VisualBasic.MsgBoxResult.No
                        gErrMsg = False
                End Select
            End If

        Catch ex As Exception
            'エラー処理
            MsgBox("gErrMsgでエラーが発生しました" & Err.Number & ErrorToString())
        End Try

    End Function

    ''' <summary>
    ''' Appends a timestamp line and the message to the day's log file, creating the LOG folder
    ''' first if needed; failures are shown in a dialog and not rethrown.
    ''' </summary>
    Public Sub gLog(msg As String)
        Dim sw As System.IO.StreamWriter = Nothing

        Try
            Dim LogFileNm = "LOG\Aldevo_" & Now.ToString("yyyyMMdd") & ".log"
            Dim ThisDate As Date = Now

            If Not System.IO.Directory.Exists(Application.StartupPath & "\LOG\") Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\LOG\")
            End If

            ' The True argument appends, so repeated calls on one day accumulate in one file,
            ' written in the system's default encoding.
            sw = New System.IO.StreamWriter(Application.StartupPath & "\" & LogFileNm, True, System.Text.Encoding.Default)
            ' The invariant format info keeps the timestamp independent of the user's culture
            ' settings.
            sw.WriteLine(ThisDate.ToString("yyyy年MM月dd日HH時mm分ss秒", System.Globalization.DateTimeFormatInfo.InvariantInfo) + "------------------------------------------------------------------")
            sw.WriteLine(msg)
        Catch ex As Exception
            MsgBox("gErrMsgでエラーが発生しました" & Err.Number & ErrorToString())
        Finally
            ' Runs on success and failure, so the file handle is released even when writing
            ' throws.
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
                sw = Nothing
            End If
        End Try

    End Sub

#Region "メッセージの定数宣言"
    ''' <summary>
    ''' Fixed prompt texts that fit the strMsg argument of gMsgbox in place of its default wording.
    ''' </summary>
    Public Const ADD_MSG As String = "登録しますか？"
    Public Const DELETE_MSG As String = "削除しますか？"
    Public Const PRINT_MSG As String = "印刷しますか？"
    Public Const EXEC_MSG As String = "実行しますか？"
    Public Const COPY_MSG As String = "複製しますか？"
    Public Const CSVOUT_MSG As String = "CSVデータを出力しますか？"
    Public Const NONE_MSG As String = "該当するデータがありません"
#End Region

End Module
