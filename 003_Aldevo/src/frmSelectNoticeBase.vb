Imports System.Data.SqlClient
Imports Aldevo.Extensions

''' <summary>
''' 変更届の書類選択画面（手続一覧と変更内容一覧）。frmSelectRewriteLicense と同じ操作で、
''' 届出の種類（Entry）ごとの書類名・変更内容・印刷の画面は派生フォームが開く。
''' </summary>
Public MustInherit Class frmSelectNoticeBase
    Private mclsCP As New clsCommonProc
    ''' <summary>
    ''' Holds the document list bound to dgvNewModModDocMain. Fill clears it and refills it on each
    ''' reload.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Holds the entries of the current document, bound to dgvNewModModDocSub.
    ''' </summary>
    Private mdbs As New DataSet
    ''' <summary>
    ''' Stays True until Load finishes. SelectionChanged events raised while the first list is bound
    ''' then do not start a second reload.
    ''' </summary>
    Private mblnLoad As Boolean = True

    ''' <summary>TB_NewModModDocMain.Entry of this kind of notice.</summary>
    Private mintEntry As Integer
    ''' <summary>
    ''' Name of the entry forms' property that takes the document's DescribedBelow (the office or
    ''' applicant the document is for); Nothing where the document has none.
    ''' </summary>
    Private mstrDescribedBelow As String

    Protected Sub New(ByVal intEntry As Integer, ByVal strDescribedBelow As String)
        InitializeComponent()
        mintEntry = intEntry
        mstrDescribedBelow = strDescribedBelow
    End Sub

    ''' <summary>The document-name dialog.</summary>
    Protected MustOverride Function NewDocForm() As Form
    ''' <summary>The entry form of a ModType; Nothing for a ModType this notice does not have.</summary>
    Protected MustOverride Function NewSubForm(ByVal intModType As Integer) As Form
    Protected MustOverride Function NewPrintForm() As Form

    ''' <summary>
    ''' The dialog is late bound as Object, so any form with btnEvent, pAttachCD, pDocTitle and
    ''' pDocCD properties works here. Add opens it with no document, and Edit passes the current
    ''' row's ID and Title.
    ''' </summary>
    Private Sub OpenDoc(ByVal intBtnEvent As clsCommon.enmBtnEvent)
        Dim frm As Object = NewDocForm()
        frm.btnEvent = intBtnEvent
        If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
            frm.pAttachCD = pAttachCD
            frm.pDocTitle = mclsCP.gvarNullToEmpty(dgvNewModModDocMain.CurrentRow.Cells("Title").Value)
            If mstrDescribedBelow IsNot Nothing Then frm.pDocCD = DescribedBelow
        End If
        ' ShowDialog blocks until the dialog closes. Callers reload the grids only after it
        ' returns, so the reload shows what the dialog saved.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub OpenSub(ByVal intModType As Integer, ByVal intBtnEvent As clsCommon.enmBtnEvent, ByVal lngSubCD As Long)
        Dim frm As Object = NewSubForm(intModType)
        ' A Nothing from NewSubForm means the ModType has no form in this notice. This happens
        ' with a stored entry whose ModType the derived form does not list.
        If frm Is Nothing Then
            MsgBox("データ不整合エラー：ModTypeの値が不正です")
            Exit Sub
        End If
        frm.btnEvent = intBtnEvent
        frm.pAttachCD = pAttachCD
        frm.pSubCD = lngSubCD
        ' CallByName sets the property named in the constructor, for example pOfficeCD for Entry
        ' 2. A wrong name fails only when this line runs.
        If mstrDescribedBelow IsNot Nothing Then CallByName(frm, mstrDescribedBelow, CallType.Let, DescribedBelow)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Reads the sDescribedBelow column of the current document row, with null read as 0. Both this
    ''' property and pAttachCD need a current row.
    ''' </summary>
    Private ReadOnly Property DescribedBelow As Long
        Get
            Return mclsCP.gvarNullToZero(dgvNewModModDocMain.CurrentRow.Cells("sDescribedBelow").Value)
        End Get
    End Property

    ''' <summary>ID of the current document (AttachCD of its entries).</summary>
    Private ReadOnly Property pAttachCD As Long
        Get
            ' No null handling here. Callers reach this only after checking that the document grid
            ' has rows.
            Return dgvNewModModDocMain.CurrentRow.Cells("sID").Value
        End Get
    End Property

    Private Sub frmSelectNoticeBase_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Set_DataReset(True)
            mblnLoad = False
        Catch ex As Exception
            Call gErrMsg(Me.Name & " - Load", ex.StackTrace, enmErrMsg.errStop, "")
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each value in prms becomes a positional "?" parameter, in the order given, so the arguments
    ''' must follow the placeholders' order. The first table of the dataset is returned as the grid
    ''' source.
    ''' </summary>
    Private Function Fill(ByVal strSQL As String, ByVal ds As DataSet, ParamArray prms() As Object) As DataTable
        Using cn As New OleDb.OleDbConnection(gstrCon), da As New OleDb.OleDbDataAdapter(strSQL, cn)
            For Each v As Object In prms
                da.SelectCommand.Parameters.Add(New OleDb.OleDbParameter("?", v))
            Next
            ' Clearing first drops the earlier rows, so a reload replaces the table's contents
            ' instead of appending to them.
            ds.Clear()
            da.Fill(ds)
        End Using
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' True reloads the document list as well; then the entries of the current document are read.
    ''' </summary>
    Private Sub Set_DataReset(Optional ByVal blnFlg As Boolean = False)
        If blnFlg Then
            dgvNewModModDocMain.AutoGenerateColumns = False
            ' The list is limited to the logged-in company and this form's Entry, newest AddDate
            ' first.
            dgvNewModModDocMain.DataSource = Fill("SELECT UpdateDate,ID,AddDate,Entry,Title,CompanyCD,ConvDataFlg,DescribedBelow FROM TB_NewModModDocMain WHERE CompanyCD = ? AND Entry = ? ORDER BY AddDate DESC", mds, gCompanyInfo.lngCompanyCD, mintEntry)
        End If
        dgvNewModModDocSub.AutoGenerateColumns = False
        ' With no current document, clearing mdbs empties the entry grid that was bound to it
        ' earlier.
        If dgvNewModModDocMain.CurrentRow Is Nothing Then
            mdbs.Clear()
        Else
            dgvNewModModDocSub.DataSource = Fill("SELECT UpdateDate,ModType,Submit,BefMod,AftMod,ModDate,ID,ConvDataFlg FROM TB_NewModModDocSub WHERE AttachCD = ? AND CompanyCD = ?", mdbs, pAttachCD, gCompanyInfo.lngCompanyCD)
        End If
        ' Edit and Delete are usable only when there are entries. The content buttons' panel is
        ' usable only when a document exists.
        cmdEdit.Enabled = dgvNewModModDocSub.RowCount > 0
        cmdDelete.Enabled = dgvNewModModDocSub.RowCount > 0
        panModContent.Enabled = dgvNewModModDocMain.RowCount > 0
    End Sub

    Private Sub dgvNewModModDocMain_SelectionChanged(sender As Object, e As EventArgs) Handles dgvNewModModDocMain.SelectionChanged
        ' After Load, each change of document reloads only that document's entries.
        If Not mblnLoad Then Set_DataReset(False)
    End Sub

    Private Sub cmdSaveClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveClose.Click
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdNewDoc_Click(sender As Object, e As EventArgs) Handles cmdNewDoc.Click
        OpenDoc(clsCommon.enmBtnEvent._Add)
        Set_DataReset(True)
    End Sub

    Private Sub cmdEditDoc_Click(sender As Object, e As EventArgs) Handles cmdEditDoc.Click, dgvNewModModDocMain.DoubleClick
        If dgvNewModModDocMain.RowCount > 0 Then
            OpenDoc(clsCommon.enmBtnEvent._Edit)
            Set_DataReset(True)
        End If
    End Sub

    Private Sub cmdDeleteDoc_Click(sender As Object, e As EventArgs) Handles cmdDeleteDoc.Click
        ' Entries are deleted before their document, so no entry is left with an AttachCD that
        ' names a deleted document.
        If dgvNewModModDocMain.RowCount > 0 AndAlso gMsgbox(enmMsgbox.msgQuestion, gstrDelete, "") Then
            Dim objDB As New clsDatabase
            Dim prmSub As New List(Of SqlParameter)
            prmSub.AddSqlParameter(New SqlParameter("@AttachCD", SqlDbType.Int)).Value = pAttachCD
            objDB.ExecuteScalar("DELETE FROM TB_NewModModDocSub WHERE AttachCD=@AttachCD", prmSub)
            Dim prmMain As New List(Of SqlParameter)
            prmMain.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = pAttachCD
            objDB.ExecuteScalar("DELETE FROM TB_NewModModDocMain WHERE ID=@ID", prmMain)
            Set_DataReset(True)
        End If
    End Sub

    ''' <summary>Adds an entry of the ModType held in the Tag of the content button.</summary>
    Protected Sub cmdAddSub_Click(sender As Object, e As EventArgs)
        If dgvNewModModDocMain.RowCount > 0 Then
            ' CInt of the Tag means a button whose Tag is not a number throws here. A SubCD of 0
            ' marks a new entry.
            OpenSub(CInt(DirectCast(sender, Control).Tag), clsCommon.enmBtnEvent._Add, 0)
            ' Only the entries are reloaded, so the selected document stays current.
            Set_DataReset(False)
        End If
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click, dgvNewModModDocSub.DoubleClick
        If dgvNewModModDocSub.RowCount > 0 Then
            ' Editing passes the selected entry's ModType and ID, so the form that opens matches
            ' the entry's kind.
            OpenSub(dgvNewModModDocSub.CurrentRow.Cells("ModType").Value, clsCommon.enmBtnEvent._Edit, dgvNewModModDocSub.CurrentRow.Cells("ID").Value)
            Set_DataReset(False)
        End If
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If dgvNewModModDocSub.RowCount > 0 AndAlso gMsgbox(enmMsgbox.msgQuestion, gstrDelete, "") Then
            Dim prmSub As New List(Of SqlParameter)
            prmSub.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvNewModModDocSub.CurrentRow.Cells("ID").Value
            Call New clsDatabase().ExecuteScalar("DELETE FROM TB_NewModModDocSub WHERE ID=@ID", prmSub)
            Set_DataReset(False)
        End If
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        If dgvNewModModDocMain.RowCount > 0 Then
            ' This form is hidden while the print dialog is open and shown again after the dialog
            ' returns.
            Me.Hide()
            Dim frm As Object = NewPrintForm()
            frm.PrintDocID = pAttachCD
            frm.ShowDialog()
            frm.Dispose()
            Me.Show()
        End If
    End Sub

    ''' <summary>取り込んだデータ（ConvDataFlg=1）は赤字で表示する</summary>
    Private Sub dgv_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvNewModModDocMain.CellFormatting, dgvNewModModDocSub.CellFormatting
        Dim dgv = DirectCast(sender, DataGridView)
        ' The formatting event runs for each cell. When the ConvDataFlg cell of a row holds 1, the
        ' whole row's text colour is set to red, so the grid must have a column bound to
        ' ConvDataFlg.
        If dgv.Columns(e.ColumnIndex).DataPropertyName = "ConvDataFlg" AndAlso CInt(mclsCP.gvarNullToZero(e.Value)) = 1 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
        End If
    End Sub
End Class
