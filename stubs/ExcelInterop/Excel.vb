' Stand-in for Microsoft.Office.Interop.Excel (Excel is not to be had here, and COM does not
' exist under Mono): the Application, Workbooks and Workbook that frmPrintOption keeps while a user
' layout (.xls) is edited, with the members it calls. The workbook file is read and written by NPOI.
Imports System.IO
Imports NPOI.HSSF.UserModel

Namespace Global.Microsoft.Office.Interop.Excel

    ''' <summary>The running spreadsheet program: Quit closes every workbook it holds.</summary>
    Public Class Application
        Friend ReadOnly Books As New Workbooks(Me)

        Public Sub Quit()
            For Each b As Workbook In Books.Items.ToArray()
                b.Close()
            Next
        End Sub
    End Class

    ''' <summary>The workbooks open in an Application.</summary>
    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)
        Friend ReadOnly Owner As Application

        Friend Sub New(owner As Application)
            Me.Owner = owner
        End Sub
    End Class

    ''' <summary>One .xls file opened in an Application.</summary>
    Public Class Workbook
        Private mBook As HSSFWorkbook
        Private ReadOnly mBooks As Workbooks

        Friend Sub New(books As Workbooks, path As String)
            mBooks = books
            Using fs As New FileStream(path, FileMode.Open, FileAccess.Read)
                mBook = New HSSFWorkbook(fs)
            End Using
            books.Items.Add(Me)
        End Sub

        ''' <summary>Writes the workbook to path as .xls.</summary>
        Public Sub SaveAs(path As String)
            Using fs As New FileStream(path, FileMode.Create, FileAccess.Write)
                mBook.Write(fs)
            End Using
        End Sub

        ''' <summary>Closes the workbook without saving it.</summary>
        Public Sub Close()
            If mBook Is Nothing Then Return
            mBook.Close()
            mBook = Nothing
            mBooks.Items.Remove(Me)
        End Sub
    End Class

End Namespace
