''' <summary>
''' Declares an empty GrapeCity MultiRow template subclass that the designer toolbox can offer.
''' </summary>
<System.ComponentModel.ToolboxItem(True)>
Public Class mrowAddResume

    Inherits GrapeCity.Win.MultiRow.Template

End Class
