' Holds per-column layout for a multi-column combo box: a width, an inner padding and a property
' name for each column, kept in three parallel arrays indexed from 0. Setting ColumnCount resizes
' all three arrays together. DisplayValue reads the named property of a list item by reflection to
' get that column's text.
Imports System.ComponentModel
Imports System.Reflection

Namespace Extentions
Public Class ComboBoxColumnData
#Region "Const"
#End Region
#Region "Field"
    Private _ColumnCount As Integer
    Private _Width As Integer()
    Private _Padding As System.Windows.Forms.Padding()
    Private _DisplayName As String()
#End Region
#Region "Constructor"
    Public Sub New()
        ' _ColumnCount is already 0 here, so the setter returns early and the arrays are created
        ' on the next lines instead of being resized.
        ColumnCount = 0
        _Width = New Integer() {}
        _Padding = New System.Windows.Forms.Padding() {}
        _DisplayName = New String() {}
    End Sub
    Public Sub New(ByVal columnCount As Integer)
        Me.New()
        Me.ColumnCount = columnCount
    End Sub
#End Region
#Region "Property"
    Public Property ColumnCount() As Integer
        Get
            Return _ColumnCount
        End Get
        Set(ByVal value As Integer)
            If _ColumnCount = value Then Return
            _ColumnCount = value
            ' Resize keeps existing entries, and new slots get width 0, empty padding and a
            ' Nothing name until they are set.
            Array.Resize(_Width, value)
            Array.Resize(_Padding, value)
            Array.Resize(_DisplayName, value)
        End Set
    End Property
    Default Public Property Width(ByVal index As Integer) As Integer
        Get
            Return _Width(index)
        End Get
        Set(ByVal value As Integer)
            _Width(index) = value
        End Set
    End Property
    Public Property Padding(ByVal index As Integer) As System.Windows.Forms.Padding
        Get
            Return _Padding(index)
        End Get
        Set(ByVal value As System.Windows.Forms.Padding)
            _Padding(index) = value
        End Set
    End Property
    Public Property DisplayName(ByVal index As Integer) As String
        Get
            Return _DisplayName(index)
        End Get
        Set(ByVal value As String)
            _DisplayName(index) = value
        End Set
    End Property
#End Region
#Region " Function "
    Public Function DisplayValue(ByVal item As Object, ByVal index As Integer) As String
        ' The column's DisplayName must name a public instance property of the item's runtime type
        ' whose value is not Nothing; that value becomes the text through ToString.
        Dim property_ = item.GetType().GetProperty(
            DisplayName(index),
            BindingFlags.Instance Or BindingFlags.Public
        )
        Return property_.GetValue(item, Nothing).ToString()
    End Function
    Public Function DisplayValue(ByVal item As Object, ByVal name As String) As String
        Dim property_ = item.GetType().GetProperty(
            name,
            BindingFlags.Instance Or BindingFlags.Public
        )
        Return property_.GetValue(item, Nothing).ToString()
    End Function
#End Region
End Class
End Namespace
