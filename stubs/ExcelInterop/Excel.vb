' Stand-in for Microsoft.Office.Interop.Excel (Excel is not to be had here, and COM does not
' exist under Mono): the Application, Workbooks and Workbook that frmPrintOption keeps while a user
' layout (.xls) is edited, with the members it calls. Open hands a working copy of the file to the
' desktop's spreadsheet program (through xdg-open) for editing; SaveAs writes the edited copy to the path given; the
' workbook files are read and written by NPOI.
Imports System.IO
Imports NPOI.HSSF.UserModel

Namespace Global.Microsoft.Office.Interop.Excel

    ''' <summary>The spreadsheet program: Quit closes every workbook it holds.</summary>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks()

        Public Sub Quit()
            For Each b As Workbook In Workbooks.Items.ToArray()
                b.Close()
            Next
        End Sub
    End Class

    ''' <summary>The workbooks open in an Application.</summary>
    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)

        ''' <summary>Opens an .xls file for editing.</summary>
        Public Function Open(Filename As String) As Workbook
            Dim book As New Workbook(Me, Filename)
            Items.Add(book)
            Return book
        End Function
    End Class

    ''' <summary>One .xls file open for editing, through a working copy in the temp folder.</summary>
    Public Class Workbook
        Private ReadOnly mBooks As Workbooks
        Private mWorkingCopy As String

        Friend Sub New(books As Workbooks, path As String)
            mBooks = books
            mWorkingCopy = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & "_" & System.IO.Path.GetFileName(path))
            Using fs As New FileStream(path, FileMode.Open, FileAccess.Read), book As New HSSFWorkbook(fs),
                  copy As New FileStream(mWorkingCopy, FileMode.CreateNew)
                book.Write(copy)
            End Using
            ' Mono's shell execute runs a document as a program ("Access denied"), so the desktop's opener takes it.
            Process.Start("xdg-open", """" & mWorkingCopy & """")
        End Sub

        ''' <summary>Writes the workbook, as edited so far, to path as .xls.</summary>
        Public Sub SaveAs(path As String)
            Using fs As New FileStream(mWorkingCopy, FileMode.Open, FileAccess.Read), book As New HSSFWorkbook(fs),
                  target As New FileStream(path, FileMode.Create, FileAccess.Write)
                book.Write(target)
            End Using
        End Sub

        ''' <summary>Closes the workbook without saving it.</summary>
        Public Sub Close()
            If mWorkingCopy Is Nothing Then Return
            File.Delete(mWorkingCopy)
            mWorkingCopy = Nothing
            mBooks.Items.Remove(Me)
        End Sub
    End Class

End Namespace
