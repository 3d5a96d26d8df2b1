''' <summary>
''' Converts values between the empty string, DBNull and zero. The EmptyTo functions map an empty
''' string to DBNull.Value or 0. The NullTo functions map DBNull to an empty string or 0.
''' gvarZeroToEmpty maps both DBNull and zero to an empty string; for example,
''' gvarNullToZero(DBNull.Value) gives 0. Any other input comes back unchanged, and the class holds
''' no state, so one instance can serve every caller.
''' </summary>
Public Class clsPublic

    Public Sub New()

    End Sub
    Public Function gvarEmptyToNull(ByVal objValue) As Object
        If objValue = String.Empty Then
            Return DBNull.Value
        Else
            Return objValue
        End If
    End Function
    Public Function gvarEmptyToZero(ByVal objValue) As Object
        If objValue = String.Empty Then
            Return 0
        Else
            Return objValue
        End If
    End Function
    Public Function gvarNullToEmpty(ByVal objValue) As Object
        If IsDBNull(objValue) Then
            Return String.Empty
        Else
            Return objValue
        End If
    End Function
    Public Function gvarNullToZero(ByVal objValue) As Object
        Try
            If IsDBNull(objValue) Then
                Return 0
            Else
                Return objValue
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function gvarZeroToEmpty(ByVal objValue) As Object
        Try
            If IsDBNull(objValue) Then
                Return String.Empty
            Else
                If objValue = 0 Then
                    Return String.Empty
                Else
                    Return objValue
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
