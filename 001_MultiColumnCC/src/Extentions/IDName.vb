' Pairs an ID with a name, both stored as strings, for use as a combo box item. Database nulls
' become empty strings, and Display gives a combined text.
Namespace Extentions
Public Class IDName
    Public Sub New()
        ID = [String].Empty
        Name = [String].Empty
    End Sub
    Public Sub New(ByVal id As Object, ByVal name As Object)
        Me.New()
        Me.ID = id
        Me.Name = name
    End Sub

    Private _ID As String

    Public Property ID() As Object
        Get
            Return _ID
        End Get
        Set(ByVal value As Object)
            ' DBNull.Value becomes an empty string; any other value is converted with CStr, so an
            ' ID of 7 is stored as "7".
            If IsDBNull(value) Then
                _ID = [String].Empty
            Else
                _ID = CStr(value)
            End If
        End Set
    End Property

    Private _Name As String

    Public Property Name() As Object
        Get
            Return _Name
        End Get
        Set(ByVal value As Object)
            If IsDBNull(value) Then
                _Name = [String].Empty
            Else
                _Name = CStr(value)
            End If
        End Set
    End Property

    Public ReadOnly Property Display() As String
        Get
            ' Name "Apple" and ID 7 give "Apple (7)".
            Return [String].Format("{0} ({1})", Name, ID)
        End Get
    End Property
End Class
End Namespace
