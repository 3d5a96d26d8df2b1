''' <summary>
''' Lets the user pick an entry from MB_LicenseHolders, either by one of the numbered buttons or
''' through a drop-down, and keeps the chosen code and name in fields exposed through IniPrefCD and
''' IniPrefNM. On load the two columns of the mcmbCity combo are configured, and if that fails the
''' form closes. Most buttons resolve their Tag to a name and close the form at once. cmdPref01
''' instead fills and opens the combo, and choosing an entry there sets the same two fields and
''' closes the form.
''' </summary>
Public Class frmMapPrefSelect
    Dim mclsCP As New clsCommonProc
    ''' <summary>
    ''' Holds the selected code. If the form is closed with cmdClose or because loading failed, it
    ''' keeps whatever value IniPrefCD was given.
    ''' </summary>
    Dim mlngPrefCD As Long
    Dim mblnLoad As Boolean = True
    Dim mstrCityCD As String
    Dim mstrCityNM As String
    ''' <summary>
    ''' Starts empty, so closing without a selection returns String.Empty unless IniPrefNM was set
    ''' beforehand.
    ''' </summary>
    Dim mstrPrefNM As String = String.Empty

    ''' <summary>
    ''' 都道府県コードを引き渡す
    ''' </summary>
    Public Property IniCityCD() As String
        Get
            Return mstrCityCD
        End Get
        Set(value As String)
            mstrCityCD = value
        End Set
    End Property

    Public Property IniPrefCD() As Long
        Get
            Return mlngPrefCD
        End Get
        Set(value As Long)
            mlngPrefCD = value
        End Set
    End Property

    Public Property IniPrefNM() As String
        Get
            Return mstrPrefNM
        End Get
        Set(value As String)
            mstrPrefNM = value
        End Set
    End Property

    Private Sub frmMapPrefSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            '連合会区分コンボボックス設定
            Call Set_ComboBoxColumnData()
        Catch ex As MapPrefSelectException
            ' Set_ComboBoxColumnData has already shown its error before throwing this type, so the
            ' form only closes here, with no second message.
            Me.Close()
            Exit Sub
        Catch ex As Exception
            mdlMassage.gErrMsg("frmMapPrefSelect - frmMapPrefSelect_Load", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            Me.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub frmMapPrefSelect_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try

            ' Enter is marked handled and replaced by a Tab keystroke, so pressing Enter moves
            ' focus to the next control instead of being acted on.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            mdlMassage.gErrMsg("frmMapPrefSelect - frmMapPrefSelect_KeyDown", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdPref_Click(sender As Object, e As EventArgs) Handles _
        cmdPref01.Click, cmdPref02.Click, cmdPref03.Click, cmdPref04.Click, cmdPref05.Click,
        cmdPref06.Click, cmdPref07.Click, cmdPref08.Click, cmdPref09.Click, cmdPref10.Click,
        cmdPref11.Click, cmdPref12.Click, cmdPref13.Click, cmdPref14.Click, cmdPref15.Click,
        cmdPref16.Click, cmdPref17.Click, cmdPref18.Click, cmdPref19.Click, cmdPref20.Click,
        cmdPref21.Click, cmdPref22.Click, cmdPref23.Click, cmdPref24.Click, cmdPref25.Click,
        cmdPref26.Click, cmdPref27.Click, cmdPref28.Click, cmdPref28.Click,
        cmdPref29.Click, cmdPref29.Click, cmdPref29.Click, cmdPref29.Click,
        cmdPref30.Click, cmdPref30.Click,
        cmdPref31.Click, cmdPref32.Click, cmdPref33.Click, cmdPref34.Click, cmdPref35.Click,
        cmdPref36.Click, cmdPref37.Click, cmdPref38.Click, cmdPref39.Click, cmdPref40.Click,
        cmdPref41.Click, cmdPref42.Click, cmdPref43.Click, cmdPref44.Click, cmdPref45.Click,
        cmdPref46.Click, cmdPref47.Click, cmdPref00.Click

        ' Every event listed in Handles comes from a Button, so this cast holds for all of them.
        Dim cmd As Button = sender

        ' The branch uses the control's name, not its Tag, so only the button named cmdPref01
        ' takes the combo path.
        Select Case cmd.Name
            Case "cmdPref01" '北海道
                ' This path does not close the form. It only shows the combo list, and the form
                ' closes later in mcmbCity_SelectedIndexChanged.
                Call Set_MultiColumnCC_CityCD(sender.Tag)
            Case Else
                Try
                    ' The Tag is converted to Long at run time. A Tag that is not numeric throws
                    ' here before the field changes, and the catch below leaves the form open.
                    mlngPrefCD = sender.Tag
                    mstrPrefNM = mclsCP.Get_MstData("MB_LicenseHolders", "LicenseHoldersCD", mlngPrefCD, "LicenseHoldersNM", "", False)
                    ' The form closes only after both the code and the name are set. On any
                    ' exception the form stays open for another choice.
                    Me.Close()
                Catch ex As Exception
                    mdlMassage.gErrMsg("frmMapPrefSelect - cmdPref_Click", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
                End Try
        End Select


    End Sub

    Private Sub mcmbCity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles mcmbCity.SelectedIndexChanged
        ' The item is an IDName added by Set_MultiColumnCC_CityCD, and its ID and Name are read
        ' late-bound.
        mlngPrefCD = mcmbCity.SelectedItem.ID
        mstrPrefNM = mcmbCity.SelectedItem.Name
        Me.Close()
    End Sub


    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' 市区町村選択マルチコンボのカラムセット
    ''' </summary>
    Private Sub Set_ComboBoxColumnData()
        Dim objColumnData As MultiColumnCC.Extentions.ComboBoxColumnData = New MultiColumnCC.Extentions.ComboBoxColumnData(2)
        Try
            'カラムの幅をセットする（インデックスは０ベースで指定）
            objColumnData.Width(0) = 30
            objColumnData.Width(1) = 120
            'カラムの表示名をセットする（インデックスは０ベースで指定）
            objColumnData.DisplayName(0) = "ID"
            objColumnData.DisplayName(1) = "Name"

            mcmbCity.ColumnData = objColumnData
            ' Both members are "ID", so the closed combo shows the code rather than the name.
            mcmbCity.DisplayMember = "ID"
            mcmbCity.ValueMember = "ID"

        Catch ex As Exception
            mdlMassage.gErrMsg("frmMapPrefSelect - Set_ComboBoxColumnData", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            ' The error is rethrown as MapPrefSelectException so that the Load handler closes the
            ' form without reporting it again.
            Throw New MapPrefSelectException
        End Try
    End Sub

    ''' <summary>
    ''' 選択した都道府県コードに市区町村がある場合は、市区町村をコンボボックスにセットする
    ''' </summary>
    ''' <param name="intPref"></param>
    Private Sub Set_MultiColumnCC_CityCD(intPref As Integer)
        Dim objCN As New OleDb.OleDbConnection
        Dim objDA As New OleDb.OleDbDataAdapter
        Dim objDS As New DataSet
        Dim objDV As DataView
        Dim objDT As DataTable
        Dim i As Integer = 0
        Try

            'SQL作成
            objDA.SelectCommand = New OleDb.OleDbCommand("SELECT LicenseHoldersCD, LicenseHoldersNM FROM MB_LicenseHolders WHERE LicenseHoldersCD = 1 or LicenseHoldersCD >=51 ORDER BY LicenseHoldersCD", objCN)

            objDA.SelectCommand.CommandType = CommandType.Text

            '接続文字設定
            objCN.ConnectionString = gstrCon
            '接続
            objDA.SelectCommand.Connection = objCN
            ' Fill opens and closes the connection itself, so no explicit Open is needed.
            objDA.Fill(objDS)


            objDT = objDS.Tables(0)
            objDV = objDT.DefaultView
            '一旦コンボボックスをクリア
            mcmbCity.Items.Clear()
            For i = 0 To objDV.Count - 1
                '都道府県数分コンボボックスにセット
                mcmbCity.Items.Add(New MultiColumnCC.Extentions.IDName(objDV(i)("LicenseHoldersCD"), objDV(i)("LicenseHoldersNM")))
            Next
            '都道府県コンボボックスを表示
            mcmbCity.Visible = True
            '都道府県コンボボックスを開く（フォーカスは当たらない）
            mcmbCity.DroppedDown = True
        Catch ex As Exception
            mdlMassage.gErrMsg("frmMapCitySelect - Set_MultiColumnCC_CityCD", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        Finally
            ' Disposal runs in Finally, so the connection and adapter are released even when the
            ' query fails.
            objCN.Dispose()
            objDA.Dispose()
        End Try
    End Sub
End Class
