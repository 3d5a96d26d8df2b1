Imports System.IO
Imports Aldevo

''' <summary>The customer jobs (survey jobs 4-26) from the customer list on, as the program opens its screens.</summary>
Public Class CustomerJobTests

    Private Shared Sub NewCatalog()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cj" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", dir)
    End Sub

    ''' <summary>
    ''' Runs act; each time the top visible form is the one the next step names (its Name, or its type's name for
    ''' a message box, answered by the step "Yes" or "No"), hands it to that step. Forms left open at the end of
    ''' the steps, or after 30 s without a step, are closed so the test ends.
    ''' </summary>
    Private Shared Sub Drive(act As Action, ParamArray steps() As Object)
        Dim queue As New Queue(Of Object)(steps)
        Dim last As Date = Now
        Dim handler As EventHandler =
            Sub(s, e)
                Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Enabled)
                If top Is Nothing Then Return
                If queue.Count = 0 OrElse (Now - last).TotalSeconds > 30 Then
                    top.Close()
                    Return
                End If
                Dim name As String = CStr(queue.Peek())
                If top.GetType().Name = "MessageBoxForm" Then
                    If name <> "Yes" AndAlso name <> "No" Then Return
                    queue.Dequeue()
                    last = Now
                    Dim answer As DialogResult = If(name = "Yes", DialogResult.Yes, DialogResult.No)
                    Dim buttons = top.Controls.OfType(Of Button)()
                    Dim b As Button = If(buttons.FirstOrDefault(Function(x) x.DialogResult = answer), buttons.First())
                    b.PerformClick()
                ElseIf top.Name = name Then
                    queue.Dequeue()
                    last = Now
                    CType(queue.Dequeue(), [Delegate]).DynamicInvoke(top)
                End If
            End Sub
        AddHandler Application.Idle, handler
        Try
            act()
        Finally
            RemoveHandler Application.Idle, handler
        End Try
        Assert.Empty(queue)
    End Sub

    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return CType(f.Controls.Find(name, True).Single(), T)
    End Function

    Private Shared Sub Click(f As Form, name As String)
        Ctl(Of Button)(f, name).PerformClick()
    End Sub

    Private Shared Function Value(table As String, keyField As String, key As Object, field As String) As String
        Return New clsCommonProc().Get_MstData(table, keyField, key, field, "", False)
    End Function

    Private Shared Sub ShowList()
        Using f As New frmCompanyInfoList
            f.ShowDialog()
        End Using
    End Sub

    <Fact>
    Public Sub NewCustomerIsRegisteredEditedFoundAndSoftDeleted()
        NewCatalog()
        Dim listed As New List(Of String)
        Drive(AddressOf ShowList,
              "frmCompanyInfoList", Sub(f) Click(f, "cmdAdd"),
              "Yes",
              "frmCompanyInfo", Sub(f)
                                    For Each rad As String In {"radCorporate", "radBefore", "radNew"}
                                        Ctl(Of RadioButton)(f, rad).Checked = True
                                    Next
                                    ' typed as the IME gives it: the reading first, then the converted name
                                    Ctl(Of TextBox)(f, "txtTRN").Text = "みどり"
                                    Ctl(Of TextBox)(f, "txtTRN").Text = "緑"
                                    Ctl(Of TextBox)(f, "txtDaihyouNM").Text = "宅建 太郎"
                                    Ctl(Of TextBox)(f, "txtLicenseNumber1").Text = "1"
                                    Ctl(Of TextBox)(f, "txtLicenseNumber2").Text = "15"
                                    Ctl(Of TextBox)(f, "txtLicenseNumber3").Text = "1234"
                                    Ctl(Of TextBox)(f, "txtShihonkin").Text = "10000"
                                    Ctl(Of ComboBox)(f, "mcmbCorporateType").SelectedIndex = 1
                                    Click(f, "cmdSave")
                                End Sub,
              "frmCompanyInfoList", Sub(f)
                                        Dim grid = Ctl(Of DataGridView)(f, "dgvCompanyInfo")
                                        listed.Add(CStr(grid.Rows(0).Cells("TRN").Value))
                                        Click(f, "cmdEdit")
                                    End Sub,
              "frmCompanyInfo", Sub(f)
                                    listed.Add(Ctl(Of TextBox)(f, "txtTRN").Text)
                                    listed.Add(Ctl(Of TextBox)(f, "txtShihonkin").Text)
                                    listed.Add(Ctl(Of TextBox)(f, "txtLicenseNumber2").Text)
                                    f.Close()
                                End Sub,
              "frmCompanyInfoList", Sub(f)
                                        Dim grid = Ctl(Of DataGridView)(f, "dgvCompanyInfo")
                                        ' a search on leaving the box, the kana index, clearing
                                        Ctl(Of TextBox)(f, "txtS_TRN").Text = "青"
                                        f.GetType().GetMethod("txtS_LostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
                                        listed.Add(grid.RowCount.ToString())
                                        Click(f, "cmdSearchClear")
                                        Ctl(Of RadioButton)(f, "radS_Kana62").PerformClick()
                                        listed.Add(grid.RowCount.ToString())
                                        Ctl(Of RadioButton)(f, "radS_Kana13").PerformClick()
                                        listed.Add(grid.RowCount.ToString())
                                        Ctl(Of RadioButton)(f, "radS_Kana00").PerformClick()
                                        Click(f, "cmdDelete")
                                    End Sub,
              "Yes",
              "frmCompanyInfoList", Sub(f)
                                        listed.Add(Ctl(Of DataGridView)(f, "dgvCompanyInfo").RowCount.ToString())
                                        f.Close()
                                    End Sub)
        Assert.Equal(New String() {"緑", "緑", "10,000", "15", "0", "1", "0", "0"}, listed.ToArray())
        Assert.Equal("True", Value("TB_CompanyInfo", "CompanyCD", 1, "DelFlg"))
        Assert.Equal("ﾐﾄﾞﾘ", Value("TB_CompanyInfo", "CompanyCD", 1, "TRNKana"))
        Assert.Equal("主たる事務所", Value("TB_OfficeMst", "BelongCompanyCD", 1, "OfficeNM"))
        Assert.Equal("True", Value("TB_StaffMst", "BelongCompanyCD", 1, "ApplicantFlag"))
    End Sub

End Class
