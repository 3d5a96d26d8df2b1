''' <summary>
''' UserStaff用ApplicationExceptionクラス
''' </summary>
Public Class UserStaffException
    Inherits ApplicationException

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)

        MyBase.New(message)

    End Sub

    ''' <summary>
    ''' Keeps the causing exception as InnerException, so code that catches UserStaffException can
    ''' still reach the original failure.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal innerException As _
        System.Exception)

        MyBase.New(message, innerException)

    End Sub

End Class
