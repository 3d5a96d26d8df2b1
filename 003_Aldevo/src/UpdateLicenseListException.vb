''' <summary>
''' An ApplicationException subtype whose three constructors pass an optional message and wrapped
''' inner exception straight to the base class.
''' </summary>
Public Class UpdateLicenseListException
    Inherits ApplicationException
    Public Sub New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New( _
                ByVal message As String, _
                ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub
End Class
