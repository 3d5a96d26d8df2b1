' Declares a GrapeCity MultiRow template that is listed as a toolbox item.
Imports System.ComponentModel

<ToolboxItem(True)>
Partial Public Class mrowAddAgentPerformance
    Inherits GrapeCity.Win.MultiRow.Template
    ''' <summary>
    ''' The constructor does nothing but call InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
