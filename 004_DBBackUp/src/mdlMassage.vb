' Shows standard confirmation and error dialogs and appends error details to a daily log file.
' gMsgbox maps an enmMsgbox value to a button style, icon, default text and title, then turns the
' user's click into a Boolean. If gMsgbox itself fails, it hands over to gErrMsg. gErrMsg builds a
' detailed report from the VB Err object and the passed trace text, shows a general notice naming
' the log path, and writes the report through gLog. gErrMsg and gLog build the same file name, so
' the path shown matches the file written.
Option Explicit On

Public Module mdlMassage

    'メッセージ定数
    '登録確認
    Public Const ADD_MSG As String = "登録しますか？"
    '削除確認
    Public Const DELETE_MSG As String = "削除しますか？"
    '印刷確認
    Public Const PRINT_MSG As String = "印刷しますか？"
    '実行確認
    Public Const EXEC_MSG As String = "実行しますか？"
    '複製確認
    Public Const COPY_MSG As String = "複製しますか？"
    'CSV出力
    Public Const CSVOUT_MSG As String = "CSVデータを出力しますか？"

    '該当するデータがない場合のメッセージ
    Public Const NONE_MSG As String = "該当するデータがありません"

    'メッセージボックスのタイプを定数定義
    Public Enum enmMsgbox
        ''' <summary>
        ''' Each member selects the style, icon, default message and title that gMsgbox uses. Only
        ''' msgInfo and msgStop show a single button.
        ''' </summary>
        msgInfo '情報
        msgQuestion '確認
        msgQuestionDefNo '確認(デフォルトボタン:No)
        msgWarning '警告
        msgStop '中止
        msgCancel 'キャンセル
    End Enum

    '応答後の復帰タイプを定数定義
    Public Enum enmErrMsg
        ''' <summary>
        ''' Chooses the closing sentence of the error report and whether gErrMsg asks Yes/No. Only
        ''' errResumeNextQuestion can make the result False.
        ''' </summary>
        errResumeNext = 0
        errStop = 1
        errResumeNextQuestion = 2
    End Enum

    '---------------------------------------------------------------------------
    '機能  情報のメッセージボックスを表示する
    '引数  1.enmPattern      [IN]  表示するメッセージのタイプ
    '          msgInfo             情報
    '          msgQuestion         確認
    '          msgQuestionDefNo    確認(デフォルトボタン:No)
    '          msgWarning          警告
    '          msgStop             中止
    '          msgCancel           キャンセル
    '       2.strMsg           [IN] メッセージ(省略可能)
    '       3.strTitle         [IN] タイトルバー(省略可能)
    '機能  OK/Yes選択時にTrue を返す
    '---------------------------------------------------------------------------
    Public Function gMsgbox(ByRef enmPattern As enmMsgbox, _
            Optional ByRef strMsg As String = "", _
            Optional ByRef strTitle As String = "" _
        ) _
        As Boolean

        ' The result starts as True, so single-button types and any failure inside the dialog code
        ' return True. Only a No click on a two-button type gives False.
        Dim intType As Integer  'メッセージボックス種類
        Dim bolRes As Boolean   'メソッド戻り値
        Dim strRes As Integer   'ユーザー応答
        Dim strERRMSG As String 'メッセージ
        Dim strERRTITLE As String 'タイトルバー
        Dim bolFlg As Boolean       '2択?

        strERRMSG = String.Empty
        strERRTITLE = String.Empty

        '戻り値初期表示
        bolRes = True

        'ERR発生時の処理
        Try

            'タイプ別の設定
            Select Case enmPattern
                ' An enmPattern outside these cases leaves intType at 0, which is an OK-only box,
                ' with an empty default message and title.
                Case enmMsgbox.msgInfo
                    intType = MsgBoxStyle.OkOnly Or MsgBoxStyle.Information  'メッセージボックス
                    strERRMSG = ""              'メッセージ
                    strERRTITLE = "情報"        'タイトルバー
                    bolFlg = False              '2択ではない

                Case enmMsgbox.msgQuestion
                    intType = MsgBoxStyle.YesNo Or MsgBoxStyle.Question  'メッセージボックス
                    strERRMSG = "よろしいですか？"    'メッセージ
                    strERRTITLE = "確認"        'タイトルバー
                    bolFlg = True               '2択
                Case enmMsgbox.msgQuestionDefNo
                    intType = MsgBoxStyle.YesNo Or MsgBoxStyle.Question _
                            Or MsgBoxStyle.DefaultButton2   'メッセージボックス
                    strERRMSG = "よろしいですか？"    'メッセージ
                    strERRTITLE = "確認"        'タイトルバー
                    bolFlg = True               '2択
                Case enmMsgbox.msgWarning
                    intType = MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation _
                            Or MsgBoxStyle.DefaultButton2   'メッセージボックス
                    strERRMSG = "よろしいですか？"    'メッセージ
                    strERRTITLE = "警告"        'タイトルバー
                    bolFlg = True               '2択
                Case enmMsgbox.msgStop
                    intType = MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical   'メッセージボックス
                    strERRMSG = "中止します"          'メッセージ
                    strERRTITLE = "中止"
                    bolFlg = False              '2択ではない
                Case enmMsgbox.msgCancel
                    intType = MsgBoxStyle.YesNo Or MsgBoxStyle.Question  'メッセージボックス
                    strERRMSG = "キャンセルします。よろしいですか？"    'メッセージ
                    strERRTITLE = "キャンセルの確認"        'タイトルバー
                    bolFlg = True               '2択
            End Select

            ' strMsg and strTitle are ByRef, so when the caller passes blank variables, the
            ' defaults are written back into them. For example, msgQuestion with no text leaves
            ' the caller's message set to the default confirmation text.
            If strMsg = String.Empty Then
                strMsg = strERRMSG
            End If
            If strTitle = String.Empty Then
                strTitle = strERRTITLE
            End If
            strRes = MsgBox(strMsg, intType, strTitle)   'メッセージボックス
            ' Only two-button boxes read the answer. For msgInfo and msgStop the OK click is
            ' ignored and True stands.
            If bolFlg Then
                Select Case strRes
                    Case MsgBoxResult.Yes
                        bolRes = True   'はい クリック時
                    Case MsgBoxResult.No
                        bolRes = False  'いいえ クリック時
                End Select
            End If

        Catch ex As Exception
            ' The failure is reported with the stack trace as the position text, processing
            ' continues, and the default True is returned.
            gErrMsg("mdlMassage - gMsgbox", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

        Return bolRes

    End Function

    '---------------------------------------------------------------------------
    '機能  予期せぬエラーのメッセージを表示し、ログに書き込む
    '引数  1.strProcedureName [IN] プロシージャ名
    '      2.strexMsg         [IN] 追加メッセージ
    '      3.enmPattern       [IN] 表示するメッセージのタイプ
    '          errStop             処理中断
    '          errResumeNext       処理続行
    '          errResumeNextQuestion 処理続行確認
    '      4.strLogList       [IN] strLogList
    '機能  OK/Yes選択時にTrue を返す
    '---------------------------------------------------------------------------
    Public Function gErrMsg(ByRef strProcedureName As String, _
            ByVal strexMsg As String, _
            Optional ByRef enmPattern As enmErrMsg = enmErrMsg.errResumeNext, _
            Optional ByVal strLogList As String = "" _
        ) _
        As Boolean

        Dim bolFlg As Boolean       '2択?
        Dim strMsg As String        'メッセージ
        Dim intStyle As Integer     'メッセージボックススタイル
        Dim strTitle As String      'メッセージボックスタイトルバー
        Dim strRes As Integer       'ユーザー応答
        Dim bolRes As Boolean       'メソッド戻り値
        Dim strPosBefore As String  'エラー発生位置(前段)
        Dim strPosAfter As String   'エラー発生位置(後段)

        Dim errNumber As String     'エラー番号
        Dim errDesc As String       'エラー内容

        'エラー番号採取
        errNumber = CStr(Err.Number)
        ' The number and description are read from the Err object before anything else in this
        ' method runs, so they describe the error raised before this call.
        errDesc = Err.Description
        '発生位置採取
        If strexMsg.LastIndexOf("行") > -1 Then
            ' Keeps the text from the last occurrence of 行 to the end of the string. For example,
            ' a trace ending in ":行 42" yields "行 42". Without that character, a fixed placeholder
            ' is used below.
            strPosAfter = strexMsg.Substring(strexMsg.LastIndexOf("行"))
        Else
            strPosAfter = String.Empty
        End If

        '戻り値初期表示
        bolRes = True

        'ERR発生時の処理
        Try

            'エラー発生位置が取得できない場合
            If strPosAfter = String.Empty Then
                strPosAfter = "位置情報は設定されていません"
            End If

            'メッセージ設定
            If errNumber = "3265" Then
                ' Error number 3265 gets its own opening sentence. Any other number uses the
                ' general one.
                strPosBefore = "データファイルのバージョンが古いため必要な項目が足りません"
            Else
                strPosBefore = "プログラムの実行中にエラーが発生しました。"
            End If
            ' This detailed report, with procedure, number, description and position, goes only to
            ' the log. The dialog shows a general notice instead.
            strMsg = strPosBefore & vbCrLf _
                    & "場所： " & strProcedureName & vbCrLf & vbCrLf _
                    & "番号： " & errNumber & vbCrLf & vbCrLf _
                    & "内容： " & errDesc & vbCrLf & vbCrLf _
                    & "位置： " & strPosAfter & vbCrLf & vbCrLf & vbCrLf

            '応答後の処理
            intStyle = MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical  'メッセージボックス
            strTitle = "エラーが発生しました"          'タイトルバー
            Select Case enmPattern
                Case enmErrMsg.errStop
                    strMsg = strMsg & "処理を中断します。"    'メッセージ
                    bolFlg = False              '2択ではない
                Case enmErrMsg.errResumeNext
                    strMsg = strMsg & "処理を続けます。"      'メッセージ
                    bolFlg = False              '2択ではない
                Case enmErrMsg.errResumeNextQuestion
                    ' Only this pattern switches to a Yes/No box with a warning icon. The other
                    ' patterns keep the OK-only critical box.
                    strMsg = strMsg & "処理を続けますか？"    'メッセージ
                    intStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation  'メッセージボックス
                    bolFlg = True               '2択
            End Select
            ' Uses the same date-based relative name as gLog, so the path shown points at the file
            ' the report is written to.
            Dim strLogFile As String = "LOG\DBBackUp" & "_" & Now.ToString("yyyyMMdd") & ".log"
            strRes = MsgBox("想定していない問題が発生しました。" & vbCrLf & _
                            "入力されたデータが正しく登録されているか確認し、解決しない場合は" & vbCrLf & _
                            "下記エラーログをメールに添付し、製造元にお問い合わせください。" & vbCrLf & _
                            Application.StartupPath & "\" & strLogFile, _
                 intStyle, strTitle)   'メッセージボックス
            ' The log is written only after the user closes the dialog, with the passed trace text
            ' following the report.
            gLog(strMsg & vbCrLf & strexMsg)
            If bolFlg Then
                Select Case strRes
                    Case MsgBoxResult.Yes
                        bolRes = True   'はい クリック時
                    Case MsgBoxResult.No
                        bolRes = False  'いいえ クリック時
                End Select
            End If

        Catch ex As Exception
            ' If building the report or showing the dialog fails, a plain box shows the current
            ' Err number and text, and True is still returned.
            MsgBox("gErrMsgでエラーが発生しました" & Err.Number & ErrorToString())
        End Try

        Return bolRes

    End Function

    'ログ書き込み
    Public Sub gLog(ByVal msg As String)

        Dim fssrite As IO.StreamWriter = Nothing
        Try
            ' Creates one file per day under a LOG folder beside the executable. If that folder
            ' does not exist, the writer cannot be created and the catch below reports it.
            Dim strLogFile As String = "LOG\DBBackUp" & "_" & Now.ToString("yyyyMMdd") & ".log"
            Dim dt As DateTime = Now
            ' True appends to an existing file. Text is written in the system's default encoding.
            fssrite = New IO.StreamWriter(Application.StartupPath & "\" & strLogFile, True, System.Text.Encoding.Default)
            ' Each entry begins with a timestamp formatted with invariant culture and a dashed
            ' separator, followed by the message.
            fssrite.WriteLine(dt.ToString("yyyy年MM月dd日HH時mm分ss秒", _
                System.Globalization.DateTimeFormatInfo.InvariantInfo) & "------------------------------------------------------------------")

            fssrite.WriteLine(msg)
        Catch ex As Exception
            MsgBox("gErrMsgでエラーが発生しました" & Err.Number & ErrorToString())
        Finally
            ' The writer is closed even when writing fails, which releases the file so the next
            ' entry can append to it.
            If Not fssrite Is Nothing Then
                'ファイルを閉じる
                fssrite.Close()
                'ファイルをDisposeする
                fssrite.Dispose()
            End If
        End Try
    End Sub

End Module
