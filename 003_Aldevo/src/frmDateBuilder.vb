' Shows one date as a Japanese era string split over an era list and year, month and day boxes,
' and keeps it in step with a Western Date value. The caller must set varDate, varDateJP and
' varDateType before Load, and reads ResultDate, ResultDateJP and IsCancel after the form closes.
' On load the incoming era string or date is normalised into mvarDate and mvarDateJP, and mSetData
' pushes both into the controls and the title. Arrow keys and plus/minus buttons shift mvarDate
' through mAddDate. Typed values pass through mAfterUpdateCheck and mMakeDate, which rebuild the
' era string from the boxes and parse it back.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Globalization

Public Class frmDateBuilder

    ''' <summary>
    ''' Helper that supplies every conversion between Date values and era strings, and the
    ''' era-string check, used by this form.
    ''' </summary>
    Private mclsCP As New clsCommonProc

    ''' <summary>
    ''' Set True only by the Cancel button; the OK and Clear buttons set it False.
    ''' </summary>
    Private mblnCancel As Boolean
    ''' <summary>
    ''' Object so it can hold either a Date or DBNull.Value. mSetData replaces DBNull with Now, so
    ''' after Load it is a Date that CDate and DateAdd can use.
    ''' </summary>
    Private mvarDate As Object
    ''' <summary>
    ''' Era-form string whose fixed layout mSetData slices: era at 0-1, year at 2-3, month at 5-6,
    ''' day at 8-9, as in "平成25年08月17日". It is empty after Clear.
    ''' </summary>
    Private mvarDateJP As Object
    ''' <summary>
    ''' Chooses which boxes are shown, how the title is labelled and how cmdOk trims the result
    ''' string. The default is full year-month-day.
    ''' </summary>
    Private menmPattern As clsCommon.DateBuilderModeEnum = clsCommon.DateBuilderModeEnum.dbmYYYYMMDD

    Private Enum mDatePartEnum
        dpYear
        dpMonth
        dpDay
    End Enum

    ''' <summary>
    ''' Load pins this culture's calendar to Gregorian, so "yyyy" in the title gives the Western
    ''' year.
    ''' </summary>
    Private mculture As New System.Globalization.CultureInfo("ja-JP", True)

    '.Form : 01.Load

#Region "Write Only プロパティ"

    Public WriteOnly Property varDate() As Object
        Set(ByVal vData As Object)
            mvarDate = vData
        End Set
    End Property

    Public WriteOnly Property varDateJP() As Object
        Set(ByVal vData As Object)
            mvarDateJP = vData
        End Set
    End Property

    Public WriteOnly Property varDateType() As Object
        Set(ByVal vData As Object)
            ' A value outside the enum is stored as it is and matches no Case later, so all boxes
            ' stay visible and the title shows no date.
            menmPattern = CType(vData, clsCommon.DateBuilderModeEnum)
        End Set
    End Property

#End Region

#Region "Read Only プロパティ"

    Public ReadOnly Property ResultDate() As Object
        Get
            ResultDate = mvarDate
        End Get

    End Property

    Public ReadOnly Property ResultDateJP() As Object
        Get
            ResultDateJP = mvarDateJP
        End Get

    End Property

    Public ReadOnly Property IsCancel() As Boolean
        Get
            IsCancel = mblnCancel
        End Get

    End Property

#End Region

#Region "フォーム処理"

    ''' <summary>
    ''' Enter and Right become Tab and Left becomes Shift+Tab through SendKeys, moving focus between
    ''' controls. Up and Down are left to the text boxes' own handlers.
    ''' </summary>
    Private Sub frmDateBuilder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try

            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If


            If e.KeyCode = Keys.Right Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If

            If e.KeyCode = Keys.Left Then
                e.Handled = True
                SendKeys.Send("+{TAB}")
            End If
        Catch ex As Exception
            gErrMsg("frmDateBuilder - frmDateBuilder_KeyDown", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub


    ''' <summary>
    ''' The "gg" pattern gives the era name and "yy" the two-digit year within that era, so the
    ''' result matches the layout mSetData slices. New DateTime throws for an impossible date such
    ''' as the 30th of February, and the caller's Try handles that.
    ''' </summary>
    Private Function WarekiConvert(ByVal intY As Integer, ByVal intM As Integer, ByVal intD As Integer) As String
        Dim vd_warekiday As String

        'カレンダーを和暦にする
        Dim gc As New System.Globalization.CultureInfo("ja-JP", True)
        gc.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        '西暦から和暦の年を生成
        Dim d As DateTime = New DateTime(intY, intM, intD)     ' 2013年
        vd_warekiday = d.ToString("ggyy年MM月dd日", gc) ' "平成25年08月17日"
        Console.WriteLine(vd_warekiday)
        WarekiConvert = vd_warekiday


    End Function

    Private Sub frmDateInputBuilder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim blnFirstLoad As Boolean

        Try

            mculture.DateTimeFormat.Calendar = New GregorianCalendar()

            blnFirstLoad = True

            Dim x As Date

            ' Acts only as a guard: an incoming era string that does not parse as a date is
            ' blanked, so the code below falls back to mvarDate.
            If Date.TryParse(mvarDateJP, x) Then

            Else

                mvarDateJP = String.Empty

            End If

            If Not IsNothing(mvarDateJP) Then

                ' An empty string skips to the ElseIf, which keeps the caller's mvarDate or sets
                ' DBNull when none was given. mSetData later turns DBNull into Now.
                If Not mvarDateJP = "" Then
                    If IsDBNull(mvarDateJP) Then
                        mvarDateJP = String.Empty
                    End If

                    If mvarDateJP = String.Empty Then
                        mvarDate = System.DBNull.Value

                    Else
                        Dim strWork As String

                        Select Case menmPattern

                            Case clsCommon.DateBuilderModeEnum.dbmMMDD

                                '同意時にｚｐ「年」が入っているか

                                If InStr(mvarDateJP, "年") > 0 Then

                                    ' Example: for "1年5月1日" InStr finds 年 at 2, the start is 3,
                                    ' and Mid returns "5月1日". A length past the end is fine for
                                    ' Mid.
                                    Dim intstartTatsu As Long = 0
                                    Dim intlengTatsu As Long = 0

                                    intstartTatsu = InStr(mvarDateJP, "年") + 1
                                    intlengTatsu = Len(mvarDateJP)

                                    ' This puts the current Western year and 年 in front of the
                                    ' part after 年, so month–day input gets the current year.
                                    mvarDateJP = CStr(Now.Year) & "年" & Mid(mvarDateJP, intstartTatsu, intlengTatsu)

                                Else


                                    mvarDateJP = CStr(Now.Year) & "年" & mvarDateJP

                                End If

                        End Select

                        strWork = String.Empty


                        ' The next lines read characters 1-4, 6-7 and the last two, so this string
                        ' must have the fixed "yyyy/MM/dd" shape.
                        strWork = mclsCP.DatetoEuDateStr(CDate(mvarDateJP))

                        Dim intF_Year As Integer
                        Dim intF_Mon As Integer
                        Dim intF_Day As Integer


                        intF_Year = CInt(Microsoft.VisualBasic.Left(strWork, 4))
                        intF_Mon = CInt(Mid(strWork, 6, 2))
                        intF_Day = CInt(Microsoft.VisualBasic.Right(strWork, 2))

                        ' Passing through the Western date rewrites the caller's string into the
                        ' padded era layout that mSetData slices.
                        mvarDateJP = WarekiConvert(intF_Year, intF_Mon, intF_Day)


                        ' If the rebuilt string fails the check, mvarDate becomes DBNull. mSetData
                        ' then substitutes Now and regenerates the era string anyway.
                        If mclsCP.JpDateStrCheck_ResultBoolean(CStr(mvarDateJP)) Then

                            mvarDate = mclsCP.JpDateStrtoDate(CStr(mvarDateJP))

                        Else
                            mvarDate = System.DBNull.Value
                        End If

                        ' Tells mSetData to keep the normalised era string instead of regenerating
                        ' it from mvarDate.
                        blnFirstLoad = False
                    End If

                ElseIf IsNothing(mvarDate) Then

                    mvarDate = System.DBNull.Value
                End If

            ElseIf IsNothing(mvarDate) Then

                mvarDate = System.DBNull.Value

            End If

            ' Passes True when no usable era string came in, so the string is generated from
            ' mvarDate.
            mSetData(blnFirstLoad)


            Select Case menmPattern

                Case clsCommon.DateBuilderModeEnum.dbmYYYYMMDD
                    '何もしない

                Case clsCommon.DateBuilderModeEnum.dbmYYYYMM, clsCommon.DateBuilderModeEnum.dbmYYMM_Slash


                    ' In year-month modes the day box is hidden. Forcing it to 10 and rebuilding
                    ' makes the hidden day one that every month has.
                    cmdDayMinus.Visible = False
                    cmdDayPlus.Visible = False
                    txtDay.Visible = False
                    lblDay.Visible = False

                    'その他のパターン（年省略）の場合
                    txtDay.Text = CStr(10)
                    mMakeDate()

                Case clsCommon.DateBuilderModeEnum.dbmMMDD
                    lstJPEra.Visible = False
                    cmdNenMinus.Visible = False
                    cmdNenPlus.Visible = False
                    txtNen.Visible = False
                    lblNen.Visible = False

                ' In year-only mode the month and day are forced to 10 but nothing is rebuilt
                ' here, so mvarDate keeps its incoming month and day until the next mMakeDate.
                Case clsCommon.DateBuilderModeEnum.dbmYY

                    cmdDayMinus.Visible = False
                    cmdDayPlus.Visible = False
                    txtDay.Visible = False
                    lblDay.Visible = False

                    cmdMonMinus.Visible = False
                    cmdMonPlus.Visible = False
                    txtMon.Visible = False
                    lblMon.Visible = False

                    txtDay.Text = CStr(10)
                    txtMon.Text = CStr(10)

            End Select

        Catch ex As Exception
            gErrMsg("frmDateBuilder - frmDateInputBuilder_Load", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

#End Region

#Region "列挙子なしー　ユーザーコントロール"

#Region "列挙子あり・コントロール（年）"
    Private Sub lstJPEra_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstJPEra.SelectedValueChanged
        ' Any era change rebuilds the date from all three boxes.
        mMakeDate()
    End Sub

    Private Sub txtNen_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNen.Validated
        ' Accepts era years 1 to 99; anything else resets the box to 1.
        mAfterUpdateCheck(txtNen, 1, 99, 1)
    End Sub

#Region "txtNen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNen.KeyDown"
    Private Sub txtNen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNen.KeyDown
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = True
            ' CInt(e.KeyCode) is the value of Keys.Up or Keys.Down, which mAddDate matches.
            mAddDate(mDatePartEnum.dpYear, CInt(e.KeyCode))
        End If
    End Sub
#End Region

#End Region

    Private Sub txtMon_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMon.Validated
        mAfterUpdateCheck(txtMon, 1, 12, 1)
    End Sub

#Region "txtMon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMon.KeyDown"
    Private Sub txtMon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMon.KeyDown
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = True
            mAddDate(mDatePartEnum.dpMonth, CInt(e.KeyCode))
        End If
    End Sub
#End Region

    Private Sub txtDay_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDay.Validated
        mAfterUpdateCheck(txtDay, 1, 31, 1)
    End Sub

    '.Form : 02.KeyDown

#Region "txtDay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDay.KeyDown"
    Private Sub txtDay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDay.KeyDown
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = True
            mAddDate(mDatePartEnum.dpDay, CInt(e.KeyCode))
        End If
    End Sub
#End Region

    '.Form : 03.上下ボタン’

    Private Sub cmdNenPlus_Click(sender As Object, e As EventArgs) Handles cmdNenPlus.Click
        ' 38 and 40 are the numeric values of Keys.Up and Keys.Down, so plus steps by +1 and minus
        ' by -1.
        mAddDate(mDatePartEnum.dpYear, 38)
    End Sub

    Private Sub cmdNenMinus_Click(sender As Object, e As EventArgs) Handles cmdNenMinus.Click
        mAddDate(mDatePartEnum.dpYear, 40)
    End Sub

    Private Sub cmdMonPlus_Click(sender As Object, e As EventArgs) Handles cmdMonPlus.Click
        mAddDate(mDatePartEnum.dpMonth, 38)
    End Sub

    Private Sub cmdMonMinus_Click(sender As Object, e As EventArgs) Handles cmdMonMinus.Click
        mAddDate(mDatePartEnum.dpMonth, 40)
    End Sub

    Private Sub cmdDayPlus_Click(sender As Object, e As EventArgs) Handles cmdDayPlus.Click
        mAddDate(mDatePartEnum.dpDay, 38)
    End Sub

    Private Sub cmdDayMinus_Click(sender As Object, e As EventArgs) Handles cmdDayMinus.Click
        mAddDate(mDatePartEnum.dpDay, 40)
    End Sub

#End Region

    '.Form : 04.命令ボタンイベント

#Region "Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click"
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        mblnCancel = False
        ' mMakeDate returns False when the boxes form an accepted date. Only then is the rebuilt
        ' full era string trimmed and the form closed.
        If Not mMakeDate(True) Then

            Select Case menmPattern

                Case clsCommon.DateBuilderModeEnum.dbmYYYYMM, clsCommon.DateBuilderModeEnum.dbmYYMM_Slash
                    ' Keeps era, year and month: "平成25年08月17日" becomes "平成25年08月".
                    mvarDateJP = mvarDateJP.substring(0, 8)

                Case clsCommon.DateBuilderModeEnum.dbmMMDD
                    ' Keeps month and day: "平成25年08月17日" becomes "08月17日".
                    mvarDateJP = mvarDateJP.substring(5, 6)

            End Select

            ' Only OK copies the result into the shared gOldBuilderDate; Clear and Cancel do not.
            gOldBuilderDate = CStr(mvarDateJP)
            Close()

        End If

    End Sub
#End Region

#Region "Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click"
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        ' mvarDate and mvarDateJP keep whatever they last held, so the caller has to check
        ' IsCancel before using the results.
        mblnCancel = True
        Close()

    End Sub
#End Region

#Region "Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click"
    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click

        mblnCancel = False
        ' Returns DBNull and an empty string with IsCancel False, so a deliberate clear is
        ' distinct from a cancel.
        mvarDate = System.DBNull.Value
        mvarDateJP = String.Empty
        Close()

    End Sub
#End Region

    '.Form : 05.Today ボタン

#Region "Private Sub cmdSetToday_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetToday.Click"
    Private Sub cmdSetToday_Click(sender As Object, e As EventArgs) Handles cmdSetToday.Click

        ' Now includes the time of day. mSetData's default True regenerates the era string and the
        ' boxes from it.
        mvarDate = Now
        mSetData()

    End Sub
#End Region

    '.Form : 06.PreviewKeyDown

#Region "Private Sub cmd_PreviewKeyDown( ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PreviewKeyDownEventArgs) Handles "
    Private Sub cmd_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cmdDayPlus.PreviewKeyDown,
cmdDayMinus.PreviewKeyDown,
cmdMonPlus.PreviewKeyDown,
cmdMonMinus.PreviewKeyDown,
cmdNenPlus.PreviewKeyDown,
cmdNenMinus.PreviewKeyDown,
     cmdClear.PreviewKeyDown, cmdCancel.PreviewKeyDown, cmdOk.PreviewKeyDown, cmdSetToday.PreviewKeyDown
        ' Arrow keys on buttons are normally used for focus movement. Marking them as input keys
        ' delivers them as KeyDown events instead.
        Select Case e.KeyCode

            Case Keys.Up, Keys.Left, Keys.Down, Keys.Right
                e.IsInputKey = True

            Case Else
                Return

        End Select
    End Sub
#End Region

    '.Form : 99.メソッド

#Region "Private Sub mSetData(Optional ByVal blnSetDateJP As Boolean = True)"

    ''' <summary>
    ''' blnSetDateJP is False only when Load has already normalised mvarDateJP. Every other caller
    ''' regenerates the string from mvarDate.
    ''' </summary>
    Private Sub mSetData(Optional ByVal blnSetDateJP As Boolean = True)

        Try
            Dim s As String
            s = String.Empty

            ' DBNull means there is no date, so Now is used and the string is regenerated, because
            ' the existing one may be empty or stale.
            If IsDBNull(mvarDate) Then
                mvarDate = Now
                blnSetDateJP = True
            End If

            If blnSetDateJP Then
                mvarDateJP = mclsCP.DatetoJpDateStr(CDate(mvarDate))
            End If

            ' Detached while the era text changes, so that mMakeDate does not run against year,
            ' month and day boxes that still hold old values.
            RemoveHandler lstJPEra.SelectedValueChanged, AddressOf lstJPEra_SelectedValueChanged

            lstJPEra.Text = mvarDateJP.ToString.Substring(0, 2)
            AddHandler lstJPEra.SelectedValueChanged, AddressOf lstJPEra_SelectedValueChanged

            txtNen.Text = mvarDateJP.ToString.Substring(2, 2)
            txtMon.Text = mvarDateJP.ToString.Substring(5, 2)
            txtDay.Text = mvarDateJP.ToString.Substring(8, 2)
            '■ラベルコメントの変更
            Select Case menmPattern

                Case clsCommon.DateBuilderModeEnum.dbmYYYYMMDD
                    s = "（西暦：" & CDate(mvarDate).ToString("yyyy/MM/dd", mculture) & "　和暦：" & mvarDateJP & "）"

                Case clsCommon.DateBuilderModeEnum.dbmYYYYMM
                    s = "（西暦：" & CDate(mvarDate).ToString("yyyy/MM", mculture) & "　和暦：" & mvarDateJP.ToString.Substring(0, 8) & "）"

                Case clsCommon.DateBuilderModeEnum.dbmMMDD
                    ' dbmYYMM_Slash and dbmYY match no Case, so s stays empty and the title is
                    ' just "日付ビルダ".
                    s = "（" & CDate(mvarDate).ToString("MM/dd", mculture) & "）"

            End Select

            Me.Text = "日付ビルダ" & s


        Catch ex As Exception
            gErrMsg("frmDateBuilder - mSetData", ex.StackTrace, enmErrMsg.errStop, "")
        End Try

    End Sub
#End Region

#Region "	Add to Date"

#End Region

#Region "Private Sub mAddDate("

    ''' <summary>
    ''' Up adds one and Down subtracts one from the chosen part; any other key does nothing. DateAdd
    ''' clamps to the month's end, so the 31st of January plus one month lands on the last day of
    ''' February.
    ''' </summary>
    Private Sub mAddDate(ByVal enmPattern As mDatePartEnum, ByVal intKeyCode As Integer)

        Try

            Dim lngNum As Long

            Select Case intKeyCode

                Case Keys.Up
                    lngNum = 1

                Case Keys.Down
                    lngNum = -1

                Case Else
                    Exit Sub

            End Select

            Select Case enmPattern
                Case mDatePartEnum.dpYear
                    mvarDate = DateAdd(DateInterval.Year, lngNum, CDate(mvarDate))

                Case mDatePartEnum.dpMonth
                    mvarDate = DateAdd(DateInterval.Month, lngNum, CDate(mvarDate))

                Case mDatePartEnum.dpDay
                    mvarDate = DateAdd(DateInterval.Day, lngNum, CDate(mvarDate))

            End Select

            mSetData()

        Catch ex As Exception
            gErrMsg("frmDateBuilder - mAddDate", ex.StackTrace, enmErrMsg.errStop, "")
        End Try

    End Sub

#End Region

#Region "Private Function mMakeDate() As Boolean"

    ''' <summary>
    ''' Pads each box to two digits: era "平成" with boxes "5", "8", "1" gives "平成05年08月01日". It
    ''' returns False when the string is accepted and stored, and True when it is rejected or an
    ''' error occurs.
    ''' </summary>
    Private Function mMakeDate(Optional blnOKButton As Boolean = False) As Boolean

        Try

            Dim vstring As String

            vstring = lstJPEra.Text & txtNen.Text.PadLeft(2, "0"c) & "年" & txtMon.Text.PadLeft(2, "0"c) & "月" & txtDay.Text.PadLeft(2, "0"c) & "日"

            If mclsCP.JpDateStrCheck_ResultBoolean(vstring) Then
                mvarDate = mclsCP.JpDateStrtoDate(vstring)
                mSetData()
                Return False
            Else
                ' The message appears only from OK. From Validated or an era change, a rejected
                ' combination leaves mvarDate as it was and the boxes as typed.
                If blnOKButton Then gMsgbox(enmMsgbox.msgInfo, "入力した値が不正です。", "")
                Return True


            End If

        Catch ex As Exception
            gErrMsg("frmDateBuilder - mMakeDate", ex.StackTrace, enmErrMsg.errStop, "")
            Return True
        End Try

    End Function
#End Region

#Region "Private Function mAfterUpdateCheck("

    ''' <summary>
    ''' An empty, non-numeric or out-of-range value is replaced by lngTempValue without a rebuild.
    ''' For example, month "13" or "abc" becomes "1", and mvarDate stays unchanged until the next
    ''' rebuild.
    ''' </summary>
    Private Function mAfterUpdateCheck(ByVal txtValue As TextBox, ByVal lngMin As Long, ByVal lngMax As Long, ByVal lngTempValue As Long) As Boolean

        Try
            If txtValue.Text <> String.Empty Then

                Dim mLong As Long

                If Long.TryParse(txtValue.Text, mLong) Then
                    ' The day limit is 31 for every month. A value such as the 30th with month 02
                    ' passes here, and whether it is accepted is left to
                    ' JpDateStrCheck_ResultBoolean inside mMakeDate.
                    If lngMin <= mLong And
                    mLong <= lngMax Then

                        Return mMakeDate()
                    Else
                        txtValue.Text = CStr(lngTempValue)
                        Return True

                    End If

                Else
                    txtValue.Text = CStr(lngTempValue)
                    Return True
                End If

            Else
                txtValue.Text = CStr(lngTempValue)
                Return True
            End If


        Catch ex As Exception
            gErrMsg("frmDateBuilder - mAfterUpdateCheck", ex.StackTrace, enmErrMsg.errStop, "")
            Return True
        End Try

    End Function
#End Region

End Class
