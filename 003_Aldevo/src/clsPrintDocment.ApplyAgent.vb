' Fills the procedural-agent block of a report sheet held in XlsReport1 for one page of a form. It
' first looks up an optional layout row for the form file and page number and, when one exists,
' draws two unfilled rectangles on named cells. When blnPrintOut is True, it writes fixed caption
' text and the agent's details, read from the user-info row whose ID comes from the global print
' options. Page 1 writes to the base cell keys; any other page writes to the same keys with "2"
' appended. Any exception is reported through mdlMassage.gErrMsg, and the method then returns.
Option Explicit On
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

    Private Sub mPrintApplyAgent(Optional blnLinePrt As Boolean = False, Optional strBox1 As String = "",
                                                Optional strBox2 As String = "",
                                                Optional strBox3 As String = "",
                                                Optional strFormFileNM As String = "",
                                                Optional lngPageCnt As Long = 1,
                                                Optional blnPrintOut As Boolean = True)
        ' All database reads and cell writes share this one Try, so a failure partway through
        ' leaves the cells already written in place and skips the rest.
        Try
            Dim OleDBCon As New System.Data.OleDb.OleDbConnection
            Dim Da As New System.Data.OleDb.OleDbDataAdapter
            Dim Sql As String = String.Empty
            Dim Ds As New DataSet
            Dim Dt As New DataTable
            Dim Dv As DataView
            Dim blnProxyApply As Boolean = mdlPublicDefinition.gPrtOption.blnProxyApply
            Dim blnApplyAgent As Boolean = mdlPublicDefinition.gPrtOption.blnApplyAgent
            Dim blnNMOnlyPrt As Boolean = mdlPublicDefinition.gPrtOption.blnNMOnlyPrt
            Dim blnDaihyouExecutiveFlg As Boolean = mdlPublicDefinition.gPrtOption.blnDaihyouExecutiveFlg
            Dim strDaihyouExecutive As String = mdlPublicDefinition.gPrtOption.strDaihyouExecutive
            ' Fill opens a closed OleDbConnection itself and closes it again afterwards, so the
            ' connection is never opened explicitly here.
            OleDBCon.ConnectionString = mdlPublicDefinition.gstrCon

            Dim dsSubstitute As New DataSet
            Dim dtSubstitute As New DataTable
            Dim dvSubstitute As DataView

            Dim BigShape As String = String.Empty
            Dim SmallShape As String = String.Empty

            Dim decBigShapeHigh As Decimal = 0
            Dim decBigShapeWidth As Decimal = 0
            Dim decSmallShapeHigh As Decimal = 0
            Dim decSmallShapeWidth As Decimal = 0

            '印刷位置変更
            Sql = "SELECT * FROM T_FormSubstitute WHERE FromFileNM = ? AND PageCnt = " & CStr(lngPageCnt) & ";"
            Da.SelectCommand = New System.Data.OleDb.OleDbCommand(Sql, OleDBCon)
            ' OleDb binds "?" markers by position, so the parameter name is ignored. If() turns a
            ' Nothing file name into an empty string so the bound value is never Nothing; the page
            ' count is concatenated as a number.
            Da.SelectCommand.Parameters.AddWithValue("@FromFileNM", If(strFormFileNM, String.Empty))
            dsSubstitute.Clear()
            Da.Fill(dsSubstitute)
            dtSubstitute = dsSubstitute.Tables(0)
            dvSubstitute = dtSubstitute.DefaultView
            ' Only the first matching row is used. With no row, no rectangles are drawn and the
            ' shape variables keep their empty or zero defaults.
            If dvSubstitute.Count > 0 Then
                BigShape = Nz(dvSubstitute.Item(0)("BigShape"))
                SmallShape = Nz(dvSubstitute.Item(0)("SmallShape"))
                decBigShapeHigh = CDec(Nz(dvSubstitute.Item(0)("BigShapeHigh"), 0))
                decBigShapeWidth = CDec(Nz(dvSubstitute.Item(0)("BigShapeWidth"), 0))
                decSmallShapeHigh = CDec(Nz(dvSubstitute.Item(0)("SmallShapeHigh"), 0))
                decSmallShapeWidth = CDec(Nz(dvSubstitute.Item(0)("SmallShapeWidth"), 0))
                ' The stored heights and widths are read in points only for these AddShape calls.
                ' The scale mode is set back to centimeters at the end of the block.
                XlsReport1.ScaleMode = ScaleMode.Point
                XlsReport1.Cell("").Drawing.LineWeight = 0.25
                XlsReport1.Cell(BigShape).Drawing.ShapeNoFill = True
                ' Each rectangle is anchored at offset 0,0 of the cell named in the row. For
                ' example, BigShapeWidth 120 and BigShapeHigh 40 give a 120 by 40 point box on the
                ' BigShape cell.
                XlsReport1.Cell(BigShape).Drawing.AddShape(ShapeType.Rectangle, 0, 0, decBigShapeWidth, decBigShapeHigh)

                XlsReport1.Cell(SmallShape).Drawing.ShapeNoFill = True
                XlsReport1.Cell(SmallShape).Drawing.AddShape(ShapeType.Rectangle, 0, 0, decSmallShapeWidth, decSmallShapeHigh)
                XlsReport1.ScaleMode = ScaleMode.Centimeter
            End If
            '手続代行者欄 50以上80未満に対応
            If blnPrintOut = True Then
                If lngPageCnt = 1 Then
                    XlsReport1.Cell("**行政書士法施行規則").Value = "行政書士法施行規則"
                    XlsReport1.Cell("**第９条第２項による").Value = "第９条第２項による"
                    XlsReport1.Cell("**行政書士記名押印欄").Value = "行政書士記名押印欄"
                Else
                    XlsReport1.Cell("**行政書士法施行規則2").Value = "行政書士法施行規則"
                    XlsReport1.Cell("**第９条第２項による2").Value = "第９条第２項による"
                    XlsReport1.Cell("**行政書士記名押印欄2").Value = "行政書士記名押印欄"
                End If
            End If

            Dim Address As String = String.Empty

            ''DBからデータを取ってくる
            Sql = "SELECT * FROM T_UserInfo WHERE ID = " & CStr(mdlPublicDefinition.gPrtOption.lngUserInfoID)
            Da.SelectCommand = New System.Data.OleDb.OleDbCommand(Sql, OleDBCon)
            Ds.Clear()
            Da.Fill(Ds)
            Dt = Ds.Tables(0)
            Dv = Dt.DefaultView
            ' When no user row matches, or blnPrintOut is False, every agent cell stays unchanged.
            If Dv.Count > 0 Then
                If blnPrintOut = True Then
                    If lngPageCnt = 1 Then
                        ' Address1 and Address2 are joined and passed through StrConv with
                        ' VbStrConv.Narrow, which turns full-width characters into half-width
                        ' ones, so full-width "１２" becomes "12".
                        Address = StrConv(Nz(Dv.Item(0)("Address1")) + Nz(Dv.Item(0)("Address2")), VbStrConv.Narrow)
                        XlsReport1.Cell("**手続代行者欄住所").Value = Address
                        ' Corporate users get the office name and representative line in two
                        ' separate cells; other users get the representative line alone in the
                        ' centred cell. The line starts with the stored DaihyouExecutive title
                        ' when DaihyouExecutiveFlg is set, and with the fixed title otherwise,
                        ' followed by a full-width space and DaihyouNM.
                        If CBool(Nz(Dv.Item(0)("CorporateFlg"), False)) = True Then
                            If CBool(Nz(Dv.Item(0)("DaihyouExecutiveFlg"), False)) Then
                                XlsReport1.Cell("**手続代行者欄事務所名").Value = Nz(Dv.Item(0)("UserNM"))
                                XlsReport1.Cell("**手続代行者欄代表者名").Value = Nz(Dv.Item(0)("DaihyouExecutive")) + "　" + Nz(Dv.Item(0)("DaihyouNM"))
                            Else
                                XlsReport1.Cell("**手続代行者欄事務所名").Value = Nz(Dv.Item(0)("UserNM"))
                                XlsReport1.Cell("**手続代行者欄代表者名").Value = "行政書士　" + Nz(Dv.Item(0)("DaihyouNM"))
                            End If
                        Else
                            If CBool(Nz(Dv.Item(0)("DaihyouExecutiveFlg"), False)) Then
                                XlsReport1.Cell("**手続代行者欄中央").Value = Nz(Dv.Item(0)("DaihyouExecutive")) + "　" + Nz(Dv.Item(0)("DaihyouNM"))
                            Else
                                XlsReport1.Cell("**手続代行者欄中央").Value = "行政書士　" + Nz(Dv.Item(0)("DaihyouNM"))
                            End If
                        End If
                        XlsReport1.Cell("**手続代行者欄TELFAX").Value = "登録第" + Nz(Dv.Item(0)("MemberNo1")) + "号　TEL" + Nz(Dv.Item(0)("Tel")) + "　FAX" + Nz(Dv.Item(0)("Fax"))
                    Else
                        ' Same field logic as page 1, but written to the "2"-suffixed cell keys.
                        Address = StrConv(Nz(Dv.Item(0)("Address1")) + Nz(Dv.Item(0)("Address2")), VbStrConv.Narrow)
                        XlsReport1.Cell("**手続代行者欄住所2").Value = Address
                        If CBool(Nz(Dv.Item(0)("CorporateFlg"), False)) = True Then
                            If CBool(Nz(Dv.Item(0)("DaihyouExecutiveFlg"), False)) Then
                                XlsReport1.Cell("**手続代行者欄事務所名2").Value = Nz(Dv.Item(0)("UserNM"))
                                XlsReport1.Cell("**手続代行者欄代表者名2").Value = Nz(Dv.Item(0)("DaihyouExecutive")) + "　" + Nz(Dv.Item(0)("DaihyouNM"))
                            Else
                                XlsReport1.Cell("**手続代行者欄事務所名2").Value = Nz(Dv.Item(0)("UserNM"))
                                XlsReport1.Cell("**手続代行者欄代表者名2").Value = "行政書士　" + Nz(Dv.Item(0)("DaihyouNM"))
                            End If
                        Else
                            If CBool(Nz(Dv.Item(0)("DaihyouExecutiveFlg"), False)) Then
                                XlsReport1.Cell("**手続代行者欄中央2").Value = Nz(Dv.Item(0)("DaihyouExecutive")) + "　" + Nz(Dv.Item(0)("DaihyouNM"))
                            Else
                                XlsReport1.Cell("**手続代行者欄中央2").Value = "行政書士　" + Nz(Dv.Item(0)("DaihyouNM"))
                            End If

                        End If
                        XlsReport1.Cell("**手続代行者欄TELFAX2").Value = "登録第" + Nz(Dv.Item(0)("MemberNo1")) + "号　TEL" + Nz(Dv.Item(0)("Tel")) + "　FAX" + Nz(Dv.Item(0)("Fax"))
                    End If

                End If
            End If


        Catch ex As Exception
            ' Only the stack trace is passed on, not ex.Message, and errResumeNext is the mode
            ' handed to the reporter. The caller never sees the exception.
            mdlMassage.gErrMsg("clsPrintDocument - mPrintApplyAgent", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try

    End Sub


End Class
