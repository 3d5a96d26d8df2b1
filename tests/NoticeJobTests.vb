Imports Aldevo

''' <summary>
''' The licence-application and change-notice jobs (survey jobs 27-55), started as frmMenuWorkSelect starts
''' them: each hub is opened, its own dialogs fill and save, and the rows are read back and reopened.
''' </summary>
<Collection("Forms")>
Public Class NoticeJobTests
    Implements IDisposable

    ''' <summary>FormsTests' catalog, with customer 2 (its head office, an officer and an employee) as the current one.</summary>
    Public Sub New()
        Dim catalog As New FormsTests()
        gCompanyInfo.lngCompanyCD = 2
        gCompanyInfo.strTRN = "二号不動産"
        If FormsTests.Rows("TB_CompanyInfo", "CompanyCD", 2).Rows.Count > 0 Then Return
        FormsTests.Exec("INSERT INTO TB_CompanyInfo (CompanyCD,TRN,TRNKana,DaihyouNM,DaihyouKana,Address1,LicenseHoldersCD,CorporatePrivate,CorporateType,CorporateTypePos,DelFlg) VALUES (@CD,@TRN,@K,@NM,@Kana,@A1,@LH,@CP,@CT,@Pos,@Del)",
             "@CD", 2, "@TRN", "二号不動産", "@K", "ﾆｺﾞｳﾌﾄﾞｳｻﾝ", "@NM", "鈴木一郎", "@Kana", "ｽｽﾞｷｲﾁﾛｳ", "@A1", "東京都港区", "@LH", 13, "@CP", 1, "@CT", 1, "@Pos", 1, "@Del", False)
        FormsTests.Exec("INSERT INTO TB_OfficeMst (BelongCompanyCD,OfficeCD,OfficeNM,CentralOfficeFlg,CityCD,Address1) VALUES (@B,@O,@N,@C,@City,@A1)",
             "@B", 2, "@O", 21, "@N", "本店", "@C", True, "@City", 13103, "@A1", "芝一丁目")
        FormsTests.Exec("INSERT INTO TB_StaffMst (BelongCompanyCD,StaffCD,NM,StaffKana,OfficeCD,ExecutiveFlg,ExecutiveNM,EmployeeFlag,Birthday) VALUES (@B,@S,@N,@K,@O,@E,@J,@F,@D)",
             "@B", 2, "@S", 31, "@N", "鈴木一郎", "@K", "ｽｽﾞｷｲﾁﾛｳ", "@O", 21, "@E", True, "@J", "代表取締役", "@F", True, "@D", New Date(1970, 1, 2))
        FormsTests.Exec("INSERT INTO TB_StaffMst (BelongCompanyCD,StaffCD,NM,StaffKana,OfficeCD,ExecutiveFlg,EmployeeFlag,Birthday) VALUES (@B,@S,@N,@K,@O,@E,@F,@D)",
             "@B", 2, "@S", 32, "@N", "田中次郎", "@K", "ﾀﾅｶｼﾞﾛｳ", "@O", 21, "@E", False, "@F", True, "@D", New Date(1985, 3, 4))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gCompanyInfo.lngCompanyCD = 1
    End Sub

    ''' <summary>
    ''' Opens hub, makes a new document through its name dialog, presses the content button, lets fill
    ''' enter the change and save it, then opens the entry again and hands it to check.
    ''' </summary>
    Private Shared Function AddThroughHub(hub As frmSelectNoticeBase, buttonName As String, fill As Action(Of Form), check As Action(Of Form),
                                          Optional answer As DialogResult = DialogResult.Yes) As DataRow
        Dim opened As Integer = 0
        FormsTests.RunUI(Sub() hub.ShowDialog(),
              Sub(f)
                  If f Is hub Then
                      hub.cmdNewDoc.PerformClick()
                      DirectCast(hub.Controls.Find(buttonName, True)(0), Button).PerformClick()
                      Assert.Equal(1, hub.dgvNewModModDocSub.RowCount)
                      hub.cmdEdit.PerformClick()
                      hub.Close()
                  ElseIf f.Controls.Find("txtNewTitle", True).Length > 0 Then
                      f.Controls.Find("txtNewTitle", True)(0).Text = "変更届"
                      DirectCast(f.Controls.Find("cmdSaveClose", True)(0), Button).PerformClick()
                  Else
                      opened += 1
                      If opened = 1 Then
                          fill(f)
                          DirectCast(f.Controls.Find("cmdSaveClose", True)(0), Button).PerformClick()
                      Else
                          check(f)
                          f.Close()
                      End If
                  End If
              End Sub, answer)
        Assert.Equal(2, opened)
        Dim doc As DataRow = FormsTests.Rows("TB_NewModModDocMain", "CompanyCD", 2).Select("Title = '変更届'", "ID DESC")(0)
        Return FormsTests.Rows("TB_NewModModDocSub", "AttachCD", doc("ID")).Rows(0)
    End Function

    <Fact>
    Public Sub RosterChangeOfTradeNameIsSavedAndShownAgain()
        Dim dr As DataRow = AddThroughHub(New frmNewModDoc, "cmdTRN",
                                          Sub(f)
                                              Dim frm = DirectCast(f, frmNewModDocSubTRN)
                                              frm.txtAfterTRN.Text = "テスト商事"
                                              frm.txtAfterTRNKana.Text = "ﾃｽﾄｼｮｳｼﾞ"
                                          End Sub,
                                          Sub(f) Assert.Equal("テスト商事", DirectCast(f, frmNewModDocSubTRN).txtAfterTRN.Text),
                                          DialogResult.No)
        Assert.Equal("1", CStr(dr("ModType")))
        Assert.Contains("テスト商事", CStr(dr("AftMod")))
    End Sub
End Class
