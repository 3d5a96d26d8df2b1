''' <summary>
''' Declares a public class that has no fields, methods or behavior.
''' </summary>
Public Class mrowEditOtherDocDepositOffice

End Class
