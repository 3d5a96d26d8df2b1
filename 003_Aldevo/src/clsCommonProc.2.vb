Option Strict Off
Option Explicit On

Imports System.Reflection

''' <summary>
''' 共通処理クラスの印刷部分：印刷オプション画面（frmPrintOption）と帳票作成（clsPrintDocment）・
''' プレビュー（frmPrintViewer）。
''' </summary>
Partial Public Class clsCommonProc

    ''' <summary>直前に OpenPrintOption で開いた書類コード（テンプレート名の選択に使う）</summary>
    Private mlngPrintDocCD As Long

    ''' <summary>
    ''' 印刷オプション画面を開く。［決定］なら True、［キャンセル］なら False。
    ''' 画面が返戻情報（FromFileList）を持つときは drFromFileList をそれに替える。
    ''' </summary>
    Public Function OpenPrintOption(ByVal lngDocCD As Long, ByRef drFromFileList As DataRow,
                                    Optional ByVal blnPreview As Boolean = False) As Boolean
        mlngPrintDocCD = lngDocCD
        gPrtOption.blnPrtPreview = blnPreview
        Using frm As New frmPrintOption
            frm.DocCD = lngDocCD
            frm.ShowDialog()
            If frm.FromFileList IsNot Nothing Then drFromFileList = frm.FromFileList
            Return Not frm.IsCancel
        End Using
    End Function

    ''' <summary>
    ''' 書類行（drFromFileList("Form") が帳票コード、"DocName" が書類名）の帳票を作り、プレビューに出す。
    ''' 帳票コード Z09 なら clsPrintDocment.PrintXlsZ09 を、その引数名に合わせて呼ぶ：
    ''' lngID はレコード ID（lngStaffID が 0 以外ならそれ）、dt 等の表は objData、
    ''' blnTemp 等は blnFlag、strSort は並び順。テンプレート名は mdlFormFileList.gstrFormFileName で選ぶ。
    ''' </summary>
    Public Function ExecPrint(ByVal drFromFileList As DataRow, ByVal lngID As Long,
                              Optional ByVal strSort As String = "", Optional ByVal blnFlag As Boolean = False,
                              Optional ByVal objData As Object = Nothing, Optional ByVal lngStaffID As Long = 0) As Boolean
        Try
            If drFromFileList Is Nothing Then Return False
            Dim strForm As String = CStr(gvarNullToEmpty(drFromFileList("Form")))
            Dim strTemplate As String = strForm
            gstrFormFileName(strTemplate, mlngPrintDocCD, gPrtOption.lngPrefCD, gPrtOption.blnFormalityAgent, gPrtOption.blnH27, False)

            Dim prtXls As New clsPrintDocment
            Dim objMethod As MethodInfo = GetType(clsPrintDocment).GetMethod("PrintXls" & strForm)
            If objMethod Is Nothing Then
                gMsgbox(enmMsgbox.msgInfo, gstrPrintViewerError, "")
                Return False
            End If

            Dim dtData As DataTable = Nothing
            If TypeOf objData Is DataSet Then
                dtData = DirectCast(objData, DataSet).Tables(0)
            ElseIf TypeOf objData Is DataTable Then
                dtData = objData
            End If

            Dim objParams() As ParameterInfo = objMethod.GetParameters()
            Dim objArgs(objParams.Length - 1) As Object
            For i As Integer = 0 To objParams.Length - 1
                Select Case objParams(i).Name
                    Case "objDocument"
                        objArgs(i) = Nothing
                    Case "lngCompanyCD"
                        objArgs(i) = gCompanyInfo.lngCompanyCD
                    Case "strFormFileNM", "strFormFileName"
                        objArgs(i) = strTemplate
                    Case "strFileName"
                        ' Z99 は strFormFileNM がテンプレート、strFileName が TB_Doc の帳票コード
                        objArgs(i) = IIf(objParams(1).Name = "strFormFileNM", strForm, strTemplate)
                    Case "lngID"
                        If objParams(i).ParameterType Is GetType(DataTable) Then
                            objArgs(i) = dtData
                        Else
                            objArgs(i) = IIf(lngStaffID <> 0, lngStaffID, lngID)
                        End If
                    Case "dr", "drFromFileList"
                        objArgs(i) = drFromFileList
                    Case "dt", "dtOfficeTitle"
                        objArgs(i) = dtData
                    Case "blnTemp", "blnCurrent", "blnDairi"
                        objArgs(i) = blnFlag
                    Case "strSort"
                        objArgs(i) = strSort
                    Case "strASC"
                        objArgs(i) = IIf(strSort = String.Empty, String.Empty, " ASC")
                    Case Else
                        objArgs(i) = IIf(objParams(i).ParameterType Is GetType(String), String.Empty, 0)
                End Select
            Next

            Dim blnRtn As Boolean = objMethod.Invoke(prtXls, objArgs)
            Dim rd As AdvanceSoftware.VBReport8.Document = objArgs(0)
            If blnRtn And Not rd Is Nothing Then
                With New frmPrintViewer
                    .SaveFileNMInfo = CStr(gvarNullToEmpty(drFromFileList("DocName"))).Replace(" ", "_")
                    .ReportDocument = rd
                    .ShowDialog()
                    .Dispose()
                End With
            Else
                Call gMsgbox(enmMsgbox.msgInfo, gstrPrintViewerError, "")
            End If
            Return blnRtn

        Catch ex As Exception
            gErrMsg("clsCommonProc - ExecPrint", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        End Try
    End Function

End Class
