' Stand-in for GrapeCity MultiRow (not to be had here): the cell types that the Template classes of
' 003_Aldevo place in their sections. A cell of a grid row reads and writes its value in the bound
' DataRow through DataField; other cells keep their value themselves.
Imports System.Globalization

Public MustInherit Class Cell
    Private mValue As Object

    Public Property Name As String = ""
    Public Property DataField As String = ""
    Public Property Location As Point
    Public Property Size As Size = New Size(80, 21)
    Public Property [ReadOnly] As Boolean
    Public Property Style As CellStyle
    Public Property TabIndex As Integer
    Public Property TabStop As Boolean = True
    Public Property Visible As Boolean = True

    ''' <summary>The section that holds this cell (a grid row, the template's row or a header).</summary>
    Friend Property Section As Section

    Friend ReadOnly Property GridRow As Row
        Get
            Dim r = TryCast(Section, Row)
            If r IsNot Nothing AndAlso r.Grid IsNot Nothing Then Return r
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property RowIndex As Integer
        Get
            Dim r = GridRow
            Return If(r Is Nothing, -1, r.Index)
        End Get
    End Property

    ''' <summary>Cells that hold data (not headers, labels, sums): empty ones read DBNull in a grid row.</summary>
    Private ReadOnly Property HoldsData As Boolean
        Get
            Return Not (TypeOf Me Is HeaderCell OrElse TypeOf Me Is LabelCell OrElse TypeOf Me Is SummaryCell)
        End Get
    End Property

    ''' <summary>Whether a click or Tab can make this the current cell.</summary>
    Friend ReadOnly Property CanBeCurrent As Boolean
        Get
            If TypeOf Me Is LabelCell Then Return Visible AndAlso CType(Me, LabelCell).Selectable
            Return Visible AndAlso Not (TypeOf Me Is HeaderCell OrElse TypeOf Me Is SummaryCell)
        End Get
    End Property

    Private Function BoundColumn(r As Row) As DataColumn
        If r Is Nothing OrElse r.DataRow Is Nothing OrElse String.IsNullOrEmpty(DataField) Then Return Nothing
        If Not r.DataRow.Table.Columns.Contains(DataField) Then Return Nothing
        Return r.DataRow.Table.Columns(DataField)
    End Function

    Public Overridable Property Value As Object
        Get
            Dim r = GridRow
            Dim col = BoundColumn(r)
            If col IsNot Nothing Then Return r.DataRow(col)
            If mValue Is Nothing AndAlso r IsNot Nothing AndAlso HoldsData Then Return DBNull.Value
            Return mValue
        End Get
        Set(value As Object)
            Dim r = GridRow
            If r IsNot Nothing AndAlso r.IsNewRow Then
                ' a value the column refuses leaves the new row as it is
                Dim t = TryCast(r.Grid.DataSource, DataTable)
                If t IsNot Nothing AndAlso t.Columns.Contains(DataField) Then ToColumnValue(value, t.Columns(DataField).DataType)
                r.Grid.CommitNewRow(r)
            End If
            Dim col = BoundColumn(r)
            If col IsNot Nothing Then
                r.DataRow(col) = ToColumnValue(value, col.DataType)
            ElseIf r IsNot Nothing AndAlso HoldsData AndAlso TypeOf value Is String AndAlso CStr(value) = "" Then
                mValue = DBNull.Value
            Else
                mValue = value
            End If
            If r IsNot Nothing Then r.Grid.OnCellValueSet(Me)
        End Set
    End Property

    ''' <summary>The value as the bound column's type; a date text in a cell formatted with the era
    ''' (gg) is read in the Japanese calendar.</summary>
    Private Function ToColumnValue(value As Object, type As Type) As Object
        If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
        If TypeOf value Is String AndAlso CStr(value) = "" Then Return DBNull.Value
        If type.IsInstanceOfType(value) Then Return value
        If type Is GetType(Date) AndAlso TypeOf value Is String AndAlso Style IsNot Nothing AndAlso Style.Format.Contains("g") Then
            Return Date.Parse(CStr(value), JapaneseEra)
        End If
        Return Convert.ChangeType(value, type, CultureInfo.CurrentCulture)
    End Function

    ''' <summary>The value as the cell shows it: Style.Format and NullValue applied.</summary>
    Public ReadOnly Property DisplayText As String
        Get
            Return FormatValue(Value)
        End Get
    End Property

    Private Shared mJapaneseEra As CultureInfo

    Private Shared ReadOnly Property JapaneseEra As CultureInfo
        Get
            If mJapaneseEra Is Nothing Then
                Dim ci = CType(New CultureInfo("ja-JP").Clone(), CultureInfo)
                ci.DateTimeFormat.Calendar = New JapaneseCalendar()
                mJapaneseEra = ci
            End If
            Return mJapaneseEra
        End Get
    End Property

    Friend Overridable Function FormatValue(v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then
            If Style IsNot Nothing AndAlso Style.NullValue IsNot Nothing Then Return CStr(Style.NullValue)
            Return ""
        End If
        Dim fmt = If(Style Is Nothing, "", Style.Format)
        If String.IsNullOrEmpty(fmt) Then Return v.ToString()
        Dim isDateFormat = fmt.Contains("yy") OrElse fmt.Contains("dd") OrElse fmt.Contains("g")
        If TypeOf v Is String Then
            Dim d As Date, n As Decimal
            If isDateFormat AndAlso Date.TryParse(CStr(v), d) Then
                v = d
            ElseIf Not isDateFormat AndAlso Decimal.TryParse(CStr(v), n) Then
                v = n
            Else
                Return CStr(v)
            End If
        End If
        If TypeOf v Is Date AndAlso fmt.Contains("g") Then
            Return CDate(v).ToString(fmt, JapaneseEra)
        End If
        Dim f = TryCast(v, IFormattable)
        If f IsNot Nothing Then Return f.ToString(fmt, CultureInfo.CurrentCulture)
        Return v.ToString()
    End Function

    Friend Function CloneFor(s As Section) As Cell
        Dim c = CType(MemberwiseClone(), Cell)
        c.Section = s
        Return c
    End Function
End Class

Public Class HeaderCell
    Inherits Cell

    Public Property FlatStyle As FlatStyle = FlatStyle.Standard
    Public Property ResizeMode As ResizeMode = ResizeMode.None

    Public Sub New()
        TabStop = False
    End Sub
End Class

Public Class ColumnHeaderCell
    Inherits HeaderCell

    ''' <summary>Name of the row cell the header stands over for sorting (kept; clicks do not sort).</summary>
    Public Property SortCellName As String
End Class

Public Class RowHeaderCell
    Inherits HeaderCell
End Class

Public Class CornerHeaderCell
    Inherits HeaderCell
End Class

Public Class TextBoxCell
    Inherits Cell

    Public Property MaxLength As Integer
End Class

Public Class LabelCell
    Inherits Cell

    Public Property Selectable As Boolean = True
End Class

Public Class ComboBoxCell
    Inherits Cell

    Public Property FlatStyle As FlatStyle = FlatStyle.Standard
    Public Property DropDownStyle As MultiRowComboBoxStyle = MultiRowComboBoxStyle.DropDown
    Public Property Items As New List(Of Object)
    Public Property DataSource As Object
    Public Property ValueMember As String = ""
    Public Property DisplayMember As String = ""

    ''' <summary>With a DataSource the value is the ValueMember code and the text its DisplayMember.</summary>
    Friend Overrides Function FormatValue(v As Object) As String
        Dim table = TryCast(DataSource, DataTable)
        If table Is Nothing OrElse v Is Nothing OrElse IsDBNull(v) OrElse ValueMember = "" Then Return MyBase.FormatValue(v)
        For Each dr As DataRow In table.Rows
            If Not IsDBNull(dr(ValueMember)) AndAlso dr(ValueMember).ToString() = v.ToString() Then
                Return dr(If(DisplayMember = "", ValueMember, DisplayMember)).ToString()
            End If
        Next
        Return ""
    End Function
End Class

Public Class CheckBoxCell
    Inherits Cell

    Public Property CheckAlign As ContentAlignment = ContentAlignment.MiddleLeft
End Class

''' <summary>A row of option buttons; the value is the index of the chosen item.</summary>
Public Class RadioGroupCell
    Inherits Cell

    Public Property ColumnCount As Integer = 1
    Public Property Items As New List(Of Object)
End Class

''' <summary>A cell whose value is its Calculation over the other cells of the same row.</summary>
Public Class SummaryCell
    Inherits Cell

    Public Property Calculation As Expression

    Public Overrides Property Value As Object
        Get
            If Calculation Is Nothing OrElse Section Is Nothing Then Return MyBase.Value
            Return Calculation.Evaluate(Section)
        End Get
        Set(value As Object)
            MyBase.Value = value
        End Set
    End Property
End Class

''' <summary>A sum of cells of one row: "cellA + cellB + ...", empty or non-numeric cells count as 0.</summary>
Public Class Expression
    Public Property ExpressionString As String = ""

    Friend Function Evaluate(s As Section) As Decimal
        Dim total As Decimal = 0
        For Each part In ExpressionString.Split("+"c)
            Dim name = part.Trim()
            If name = "" Then Continue For
            Dim v = s.Cells(name).Value
            Dim n As Decimal
            If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Decimal.TryParse(v.ToString(), n) Then total += n
        Next
        Return total
    End Function
End Class

Namespace InputMan

    ''' <summary>A text box cell with its own shortcut keys (kept; the grid's editor is a plain TextBox).</summary>
    Public Class GcTextBoxCell
        Inherits TextBoxCell

        Public Property ShortcutKeys As New List(Of ShortcutDictionaryEntry)

        ''' <param name="initialization">True would make default shortcuts; the code passes False and adds its own.</param>
        Public Sub New(ByVal initialization As Boolean)
        End Sub
    End Class

    Public Class ShortcutDictionaryEntry
        Public ReadOnly Property Keys As Keys
        Public ReadOnly Property ActionName As String

        Public Sub New(keys As Keys, actionName As String)
            Me.Keys = keys
            Me.ActionName = actionName
        End Sub
    End Class

End Namespace

Namespace PlusPak

    Public Class GcLabelCell
        Inherits LabelCell
    End Class

End Namespace
