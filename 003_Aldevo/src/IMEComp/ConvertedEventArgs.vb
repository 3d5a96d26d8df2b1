' Event data carrying two strings from a conversion, a furigana string and a result string, both
' fixed when the object is constructed.
Namespace IMEComp
Public Class ConvertedEventArgs
    Inherits EventArgs
    Private m_Furigana As String
    Private m_Result As String

    Public Sub New(ByVal f As String, ByVal r As String)
        m_Furigana = f
        m_Result = r
    End Sub

    Public ReadOnly Property FuriganaString() As String
        Get
            Return m_Furigana
        End Get
    End Property

    Public ReadOnly Property ResultString() As String
        Get
            Return m_Result
        End Get
    End Property
End Class
End Namespace
