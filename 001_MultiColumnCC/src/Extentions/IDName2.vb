' Holds an ID and two names as strings for use as a combo box item. Database nulls are mapped to
' empty strings, and Display joins all three values.
Namespace Extentions
Public Class IDName2
    Public Sub New()
        ID = [String].Empty
        Name1 = [String].Empty
        Name2 = [String].Empty
    End Sub
    ''' <summary>
    ''' Calls the default constructor first, so every field starts as an empty string before the
    ''' given values are applied.
    ''' </summary>
    Public Sub New(ByVal id As Object, ByVal name1 As Object, ByVal name2 As Object)
        Me.New()
        Me.ID = id
        Me.Name1 = name1
        Me.Name2 = name2
    End Sub

    Private _ID As String

    Public Property ID() As Object
        Get
            Return _ID
        End Get
        Set(ByVal value As Object)
            If IsDBNull(value) Then
                _ID = [String].Empty
            Else
                _ID = CStr(value)
            End If
        End Set
    End Property

    Private _Name1 As String

    Public Property Name1() As Object
        Get
            Return _Name1
        End Get
        Set(ByVal value As Object)
            ' DBNull.Value is stored as an empty string, and any other value is stored through
            ' CStr.
            If IsDBNull(value) Then
                _Name1 = [String].Empty
            Else
                _Name1 = CStr(value)
            End If
        End Set
    End Property

    Private _Name2 As String

    Public Property Name2() As Object
        Get
            Return _Name2
        End Get
        Set(ByVal value As Object)
            If IsDBNull(value) Then
                _Name2 = [String].Empty
            Else
                _Name2 = CStr(value)
            End If
        End Set
    End Property

    Public ReadOnly Property Display() As String
        Get
            ' The names are joined with a comma and no space: Name1 "Red", Name2 "Large" and ID 3
            ' give "Red,Large(3)".
            Return [String].Format("{0},{1}({2})", Name1, Name2, ID)
        End Get
    End Property
End Class
End Namespace
