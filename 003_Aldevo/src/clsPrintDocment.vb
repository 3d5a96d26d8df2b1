' Builds a printable document from an Excel (.xls) form template using the VBReport8 CellReport
' held in XlsReport1, and hands it back through the ByRef objDocument argument. Both print methods
' follow the same sequence on that one shared report object: set FileName from gstrFromFilePath
' plus the form name, then Report.Start, Report.File, one or more Page.Start/Page.End pairs,
' Report.End, and finally check ErrorNo. They return True only when ErrorNo is 0. A nonzero
' ErrorNo or an exception returns False and leaves objDocument as passed in, and exceptions are
' also reported through gErrMsg.
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

    '-------------------------------------------------------------------------------
    '   クラス内変数定義
    '-------------------------------------------------------------------------------
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase


    Dim mdtMakeApplyDate1 As Date
    Dim mdtMakeApplyDate2 As Date
    Dim mstrMakeApply1 As String
    Dim mstrMakeApply2 As String

    Dim mdtMakeApplyDate3 As Date
    Dim mdtMakeApplyDate4 As Date
    Dim mstrMakeApply3 As String
    Dim mstrMakeApply4 As String

    'レポート用オブジェクト定義
    Private WithEvents XlsReport1 As New CellReport
    Private Property rowCnt As Integer

    '=================================================================================
    '   機能   : モックアップの印刷を行うための処理
    '-----------------------------------------------------------------------
    Public Function PrintXls_Mock(ByRef objDocument As Document, strFormFileName As String) As Boolean
        Try
            'Excelファイルを開く
            XlsReport1.FileName = gstrFromFilePath & strFormFileName & ".xls"
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            '1行目の処理
            XlsReport1.Page.Start("Sheet1", "1")

            XlsReport1.Page.End()

            XlsReport1.Report.End()


            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            gErrMsg("clsPrintDocment - PrintXls_Mock", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        End Try
    End Function

    Public Function PrintXls_Frame(ByRef objDocument As Document, drFromFileList As DataRow) As Boolean
        Try
            'Excelファイルを開く
            XlsReport1.FileName = gstrFromFilePath & drFromFileList.Item("Form") & ".xls"

            XlsReport1.Report.Start()      '帳票出力の開始
            XlsReport1.Report.File()
            ' The loop prints Sheet1 through SheetN, where N is this count. For example, a count
            ' of 3 prints Sheet1, Sheet2 and Sheet3 in that order, and a count below 1 prints no
            ' pages.
            Dim iCnt As Integer = mclsCP.gvarNullToOne(drFromFileList.Item("SheetCnt"))

            For i As Integer = 1 To iCnt
                '1行目の処理
                XlsReport1.Page.Start("Sheet" & i.ToString, "1-99")
                ' This is called between Page.Start and Page.End, so it acts on the sheet that is
                ' currently open, using the same form row.
                setMargin(drFromFileList)
                XlsReport1.Page.End()
            Next

            XlsReport1.Report.End()        '帳票出力の終了


            If XlsReport1.ErrorNo = 0 Then
                objDocument = XlsReport1.Document

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            gErrMsg("clsPrintDocment - PrintXls_Frame", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        End Try
    End Function

End Class
