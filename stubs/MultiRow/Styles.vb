' Stand-in for GrapeCity MultiRow (not to be had here): the style, border, line and enum types that
' the Template classes of 003_Aldevo set. GcMultiRow paints cells with them.

Public Enum LineStyle
    None = 0
    Thin = 1
    [Double] = 2
End Enum

Public Enum MultiRowContentAlignment
    NotSet = 0
    TopLeft
    MiddleLeft
    MiddleCenter
    MiddleRight
End Enum

Public Enum MultiRowTriState
    NotSet = 0
    [True]
    [False]
End Enum

Public Enum ResizeMode
    None = 0
    Both
End Enum

Public Enum MultiRowComboBoxStyle
    DropDown = 0
    DropDownList
End Enum

''' <summary>One side of a cell border.</summary>
Public Structure Line
    Public ReadOnly Style As LineStyle
    Public ReadOnly Color As Color

    Public Sub New(style As LineStyle, color As Color)
        Me.Style = style
        Me.Color = color
    End Sub
End Structure

Public Class Border
    Public Property Top As Line
    Public Property Bottom As Line
    Public Property Left As Line
    Public Property Right As Line
    Public Property DiagonalDown As Line
End Class

Public Class CellStyle
    Public Property BackColor As Color = Color.Empty
    Public Property ForeColor As Color = Color.Empty
    Public Property SelectionForeColor As Color = Color.Empty
    Public Property Border As Border
    Public Property Font As Font
    Public Property Format As String = ""
    Public Property NullValue As Object
    Public Property ImeMode As ImeMode = ImeMode.NoControl
    Public Property Multiline As MultiRowTriState = MultiRowTriState.NotSet
    Public Property WordWrap As MultiRowTriState = MultiRowTriState.NotSet
    Public Property TextAlign As MultiRowContentAlignment = MultiRowContentAlignment.NotSet
End Class
