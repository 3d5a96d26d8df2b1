''' <summary>
''' Construction only calls InitializeComponent, so all instance setup happens there.
''' </summary>
Public Class mrowGroup

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
