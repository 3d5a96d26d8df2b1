' Lets the user pick a city from the TB_City table, one prefecture at a time, and hands the chosen
' code and name back through IniCityCD and IniCityNM. A caller sets these properties before
' showing the form. With IniDefFlg on, Load fills the list for the prefecture taken from the
' preset code. Prefecture buttons reload the multi-column combo box, and picking an entry stores
' its ID and Name and closes the form.
Imports System.Data.OleDb

Public Class frmMapCitySelect
    ''' <summary>
    ''' True only while Load runs; until it turns False, SelectedIndexChanged ignores list changes
    ''' and a reloaded list is not dropped open.
    ''' </summary>
    Private mblnLoad As Boolean = True
    Private mstrCityCD As String
    Private mstrCityNM As String
    Private mblnDefFlg As Boolean = False
    ''' <summary>
    ''' Marks a failure that gErrMsg has already reported, so Load only closes the form without
    ''' showing a second message.
    ''' </summary>
    Private Class MapCitySelectException
        Inherits ApplicationException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
    Public Property IniCityCD() As String
        Get
            Return mstrCityCD
        End Get
        Set(ByVal Value As String)
            mstrCityCD = Value
        End Set
    End Property
    Public Property IniCityNM() As String
        Get
            Return mstrCityNM
        End Get
        Set(ByVal Value As String)
            mstrCityNM = Value
        End Set
    End Property
    Public WriteOnly Property IniDefFlg() As Boolean
        Set(ByVal Value As Boolean)
            mblnDefFlg = Value
        End Set
    End Property
    Private Sub frmMapCitySelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Set_ComboBoxColumnData()
            If mblnDefFlg Then
                ' The prefecture is the code minus its last three characters: length - 5 + 2 keeps
                ' 2 characters of a 5-character code ("13101" gives "13") and 1 of a 4-character
                ' code ("1101" gives "1"). That string is converted to the Integer parameter.
                ' Other lengths load nothing. If IniCityCD was never set, Length throws, and the
                ' general handler reports the error and closes the form.
                If mstrCityCD.Length = 4 Or mstrCityCD.Length = 5 Then
                    Set_MultiColumnCC_CityCD(mstrCityCD.Substring(0, mstrCityCD.ToString.Length - 5 + 2))
                    mcmbCity.Text = mstrCityCD
                End If
            End If

            ' Cleared only after the preset text is placed, so that text is not taken as a user
            ' choice.
            mblnLoad = False

        Catch MsEx As MapCitySelectException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmMapCitySelect - frmMapCitySelect_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub
    Private Sub frmMapCitySelect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Enter is swallowed and sent on as Tab so that it moves focus to the next control.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            gErrMsg("frmMapCitySelect - frmMapCitySelect_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdPref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    cmdPref47.Click, cmdPref46.Click, cmdPref45.Click, cmdPref44.Click, cmdPref43.Click, _
    cmdPref42.Click, cmdPref41.Click, cmdPref40.Click, cmdPref39.Click, _
    cmdPref38.Click, cmdPref37.Click, cmdPref36.Click, cmdPref35.Click, cmdPref34.Click, _
    cmdPref33.Click, cmdPref32.Click, cmdPref31.Click, cmdPref30.Click, cmdPref30.Click, _
    cmdPref29.Click, cmdPref29.Click, cmdPref29.Click, cmdPref29.Click, _
    cmdPref28.Click, cmdPref28.Click, cmdPref27.Click, cmdPref26.Click, cmdPref25.Click, cmdPref24.Click, _
    cmdPref23.Click, cmdPref22.Click, cmdPref21.Click, cmdPref20.Click, cmdPref19.Click, _
    cmdPref18.Click, cmdPref17.Click, cmdPref16.Click, cmdPref15.Click, cmdPref14.Click, _
    cmdPref13.Click, cmdPref12.Click, cmdPref11.Click, cmdPref10.Click, cmdPref09.Click, _
    cmdPref08.Click, cmdPref07.Click, cmdPref06.Click, cmdPref05.Click, cmdPref04.Click, _
    cmdPref03.Click, cmdPref02.Click, cmdPref01.Click, cmdPref0.Click

        ' Each prefecture button carries its prefecture code in Tag. Because Load has finished,
        ' the refreshed list drops open.
        Me.Set_MultiColumnCC_CityCD(CInt(sender.Tag))

    End Sub
    Private Sub mcmbCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcmbCity.SelectedIndexChanged
        ' Ignores changes made during Load and changes that leave nothing selected.
        If mblnLoad OrElse mcmbCity.SelectedItem Is Nothing Then Exit Sub
        mstrCityCD = mcmbCity.SelectedItem.ID
        mstrCityNM = mcmbCity.SelectedItem.Name
        Me.Close()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Clears both values so the caller reads empty strings after the form is closed this way.
        mstrCityCD = ""
        mstrCityNM = ""
        Me.Close()
    End Sub

    Private Sub Set_ComboBoxColumnData()
        Dim CmbColumns As New MultiColumnCC.Extentions.ComboBoxColumnData(2)
        Try
            ' The ID column is shown in the edit box and is also the value. The Name column holds
            ' the prefecture name followed by the city name.
            CmbColumns.Width(0) = 60
            CmbColumns.Width(1) = 170
            CmbColumns.DisplayName(0) = "ID"
            CmbColumns.DisplayName(1) = "Name"
            mcmbCity.ColumnData = CmbColumns
            mcmbCity.DisplayMember = "ID"
            mcmbCity.ValueMember = "ID"

        Catch ex As Exception
            gErrMsg("frmMapCitySelect - Set_ComboBoxColumnData", ex.StackTrace, enmErrMsg.errStop, "")
            ' Rethrown as MapCitySelectException so that Load closes the form; gErrMsg has already
            ' reported the error.
            Throw New MapCitySelectException
        End Try
    End Sub
    Private Sub Set_MultiColumnCC_CityCD(ByVal intPref As Integer)
        Dim Cnn As New OleDbConnection
        Dim oApbd As New OleDb.OleDbDataAdapter
        Dim Pam As OleDb.OleDbParameter
        Dim DataS As New DataSet
        Try
            ' OleDb binds ? by position, so the name "@PrefCode" given below serves only as a
            ' label.
            oApbd.SelectCommand = New OleDbCommand("SELECT CityCode, CityName,PrefName1 FROM TB_City WHERE PrefCode = ? ORDER BY CityCode", Cnn)
            oApbd.SelectCommand.CommandType = CommandType.Text
            Pam = New OleDb.OleDbParameter("@PrefCode", intPref)
            oApbd.SelectCommand.Parameters.Add(Pam)
            Cnn.ConnectionString = gstrCon
            oApbd.SelectCommand.Connection = Cnn
            ' Fill opens the closed connection itself and closes it again afterwards.
            oApbd.Fill(DataS)

            Dim DataT As DataTable = DataS.Tables(0)
            Dim DtView As DataView = DataT.DefaultView
            mcmbCity.Items.Clear()
            For i As Integer = 0 To DtView.Count - 1
                ' The shown name is PrefName1 joined directly to CityName, with no separator.
                mcmbCity.Items.Add(New MultiColumnCC.Extentions.IDName(DtView(i)("CityCode"), DtView(i)("PrefName1") + DtView(i)("CityName")))
            Next
            If Not mblnLoad Then mcmbCity.DroppedDown = True

        Catch ex As Exception
            ' The error is reported and the form stays open, so the list stays as it was when the
            ' failure happened.
            gErrMsg("frmMapCitySelect - Set_MultiColumnCC_CityCD", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
            Cnn.Dispose() : oApbd.Dispose()
        End Try
    End Sub

End Class
