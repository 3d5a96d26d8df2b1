' Stand-in for GrapeCity MultiRow (not to be had here): the sections of a record (Row, column
' headers) and the Template the Template classes of 003_Aldevo derive from.

''' <summary>A band of cells placed freely by Location and Size.</summary>
Public MustInherit Class Section
    Public ReadOnly Property Cells As CellCollection
    Public Property Height As Integer = 21
    Public Property Width As Integer
    Public Property BackColor As Color = Color.Empty
    Public Property Name As String = ""

    Protected Sub New()
        Cells = New CellCollection(Me)
    End Sub

    ''' <summary>The cells of a section, by Cells.Add order and by Name.</summary>
    Public Class CellCollection
        Inherits Collection(Of Cell)

        Private ReadOnly mOwner As Section

        Friend Sub New(owner As Section)
            mOwner = owner
        End Sub

        Public Sub AddRange(cells As IEnumerable(Of Cell))
            For Each c In cells
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Cell)
            item.Section = mOwner
            MyBase.InsertItem(index, item)
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As Cell
            Get
                For Each c In Me
                    If c.Name = name Then Return c
                Next
                Throw New ArgumentException("There is no cell named '" & name & "'.", "name")
            End Get
        End Property

        Friend Function IndexOfName(name As String) As Integer
            For i = 0 To Count - 1
                If Me(i).Name = name Then Return i
            Next
            Return -1
        End Function
    End Class
End Class

''' <summary>One record: the template's Row, or a row of a grid bound to one DataRow.</summary>
Public Class Row
    Inherits Section

    Public ReadOnly Property DefaultCellStyle As New CellStyle
    Friend Property Grid As GcMultiRow
    Friend Property Index As Integer = -1
    Friend Property DataRow As DataRow
    Friend Property IsNewRow As Boolean
End Class

Public Class ColumnHeaderSection
    Inherits Section
End Class

''' <summary>The layout of a record: its Row section and the column header sections above the rows.</summary>
Public Class Template
    Inherits Component

    Public ReadOnly Property Row As New Row
    Public ReadOnly Property ColumnHeaders As New List(Of ColumnHeaderSection)
    Public Property Height As Integer
    Public Property Width As Integer
End Class
