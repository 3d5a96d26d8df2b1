' Lists the printable documents of the license-application group from TB_Doc in a grid and prints
' the rows the user selects. On load, Set_Doc fills the shared dataset through Set_Data_Doc, binds
' its first table to the grid and preselects either the row whose ID matches the document ID given
' by the caller or the first row. The print button walks the selected rows in grid order, asks for
' print options until the user confirms once, then prints each row through the common procedure
' class, adding the staff ID when one was set.
Option Explicit On

Imports VB = Microsoft.VisualBasic

Imports System.Data.OleDb
Imports VBReport8.Document
Imports System.Windows.Forms

Public Class frmPrintLicenseApplicationForm
    ''' <summary>
    ''' Only rows of the license-application group that are not marked invisible, ordered by SORT
    ''' then Form; the grid shows rows in this order.
    ''' </summary>
    Dim mstrDocSQL As String = "SELECT * FROM TB_Doc WHERE GroupID = " & clsCommon.enmPrtDocGroupID.LicenseApplicationDoc & " AND Invisible=0 ORDER BY SORT,Form"
    ''' <summary>
    ''' Filled by Set_Data_Doc and read back in cmdPrint_Click through the grid's DataSource table,
    ''' using grid row indexes as table row indexes.
    ''' </summary>
    Dim mdsDoc As New DataSet

    Dim mclsCP As New clsCommonProc

    '表示可能列数
    Const mVisibleColumn As Integer = 4

    ' 6.47	
    Dim mblnKyokaGaeFlg As Boolean

    Dim mlngPrintSelected As Integer
    ''' <summary>
    ''' Zero means no document was requested, so Set_Doc selects the first row; must be set before
    ''' the form loads to take effect.
    ''' </summary>
    Dim mlngPrintDocID As Integer
    ''' <summary>
    ''' Zero means ExecPrint is called without a staff ID.
    ''' </summary>
    Dim mlngPrintStaffID As Integer

    Public WriteOnly Property PrintSelectedRow As Integer
        Set(value As Integer)
            mlngPrintSelected = value
        End Set
    End Property
    Public WriteOnly Property PrintDocID As Integer
        Set(value As Integer)
            mlngPrintDocID = value
        End Set
    End Property
    Public WriteOnly Property PrintStaffID As Integer
        Set(value As Integer)
            mlngPrintStaffID = value
        End Set
    End Property

    ' Exceptionの定義
    Private Class PrtDocListException
        Inherits ApplicationException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class


    ''' <summary>
    ''' Clears the dataset before filling so that a repeated load replaces the rows instead of
    ''' appending duplicates; errors are logged and not rethrown.
    ''' </summary>
    Private Sub Set_Data_Doc()
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter

        Try

            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDbCommand(mstrDocSQL, cn)

            'データセットのクリア
            mdsDoc.Clear()

            da.Fill(mdsDoc)

        Catch ex As Exception
            gErrMsg("frmPrintLicenseApplicationForm - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace)
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    Private Sub Set_Doc()
        Try

            Set_Data_Doc()
            dgvList.AutoGenerateColumns = False

            dgvList.DataSource = mdsDoc.Tables(0)

            If dgvList.RowCount > 0 Then
                ' With a requested ID, row 0 is deselected only when a match is found, e.g. ID
                ' found in row 3 leaves row 3 selected instead of row 0.
                If (mlngPrintDocID = 0) Then
                    dgvList.Rows(0).Selected = True
                Else
                    For i As Integer = 0 To dgvList.RowCount - 1
                        If dgvList.Rows(i).Cells("ID").Value = mlngPrintDocID Then
                            dgvList.Rows(0).Selected = False
                            dgvList.Rows(i).Selected = True
                        End If
                    Next

                End If
            End If

            ' Sorting is disabled so grid row indexes keep matching the DataTable row indexes that
            ' cmdPrint_Click relies on.
            For Each blankColumn As DataGridViewColumn In dgvList.Columns
                blankColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next


        Catch ex As Exception
            gErrMsg("frmPrintLicenseApplicationForm - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace)
        End Try

    End Sub

    Private mintPrtDocCategoryCD As clsCommon.enmPrtDocCategoryCD

    Public WriteOnly Property PrtDocCategoryCD As clsCommon.enmPrtDocCategoryCD
        Set(value As clsCommon.enmPrtDocCategoryCD)
            mintPrtDocCategoryCD = value
        End Set
    End Property

    Private Sub frmPrintLicenseApplicationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Using New clsApplication

            End Using

            Set_Doc()

        Catch ex As PrtDocListException
            'listにない帳票は、エラーメッセージを表示しないで閉じる。
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmPrintLicenseApplicationForm - frmNewModDocList_Load", ex.StackTrace)
            Me.Close()
        Finally

        End Try
    End Sub


    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            ' Sized from the selection count; with nothing selected the arrays are empty and both
            ' loops do nothing.
            Dim intSelected(dgvList.SelectedRows.Count - 1) As Integer
            Dim drRow(dgvList.SelectedRows.Count - 1) As DataRow
            Dim blnPreview As Boolean = False

            For i As Integer = 0 To dgvList.SelectedRows.Count - 1
                intSelected(i) = dgvList.SelectedRows(i).Index
            Next
            ' SelectedRows does not follow grid order, so the indexes are sorted to print top to
            ' bottom, e.g. selecting rows 4 then 1 prints 1 then 4.
            Array.Sort(intSelected)

            For i As Integer = 0 To dgvList.SelectedRows.Count - 1
                drRow(i) = CType(dgvList.DataSource, DataTable).Rows(intSelected(i))

                ' The options dialog is shown until it returns True; after that blnPreview stays
                ' True and the remaining rows print without asking again, while False ends the
                ' loop with nothing more printed.
                If blnPreview = False Then
                    blnPreview = mclsCP.OpenPrintOption(clsCommon.enmPrtDocGroupID.LicenseApplicationDoc, drRow(i), True)
                    If blnPreview = False Then
                        'プレビューがFalseの場合はループ終了
                        Exit For
                    End If
                End If
                If blnPreview Then
                    If (mlngPrintStaffID <> 0) Then
                        ' The staff ID goes in the sixth argument, leaving the optional ones
                        ' between at their defaults.
                        Call mclsCP.ExecPrint(drRow(i), clsCommon.enmPrtDocGroupID.LicenseApplicationDoc, , , , mlngPrintStaffID)
                    Else
                        Call mclsCP.ExecPrint(drRow(i), clsCommon.enmPrtDocGroupID.LicenseApplicationDoc)
                    End If
                End If
            Next

        Catch ex As Exception
            gErrMsg("frmPrintLicenseApplicationForm - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Closes and then disposes the form so it cannot be shown again.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            gErrMsg("frmPrintLicenseApplicationForm - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

End Class
