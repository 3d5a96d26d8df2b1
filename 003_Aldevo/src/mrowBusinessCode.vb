''' <summary>
''' Declares a GrapeCity MultiRow template subclass that adds no members and keeps all inherited
''' behavior unchanged.
''' </summary>
Public Class mrowBusinessCode
    Inherits GrapeCity.Win.MultiRow.Template
End Class
