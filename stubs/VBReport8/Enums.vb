' Stand-in for the enums of AdvanceSoftware VBReport8 (not to be had here), with every spelling
' the callers in 003_Aldevo use. The numbers are this stand-in's own; the code passes 1 to AddLine
' for a line and 35 to AddShape for the round mark over a check box.
Namespace AdvanceSoftware.VBReport8

    ''' <summary>Result of the last report call; every spelling of success is 0.</summary>
    Public Enum ErrorNo
        NoError = 0
        None = 0
        NO_ERROR = 0
        Success = 0
        ERROR_SUCCESS = 0
    End Enum

    ''' <summary>Shapes for Drawing.AddLine/AddShape. Lines, ovals, rectangles and the rest.</summary>
    Public Enum ShapeType
        Line = 1
        Line1 = 2
        Line2 = 3
        StraightLine = 4
        StraightLine_TopLeftToBottomRight = 5
        ElelineShape = 6
        ST_BOLD_LINE_CONTINUOUS = 7
        ShapeBottomLine = 8
        Rectangle = 20
        Borderbox = 21
        ElerectShape = 22
        RectangleRound = 23
        RoundedRectangle = 24
        CircleRectangle = 25
        Oval = 35
        Circle = 36
        Ellipse = 37
        ShapeOval = 38
        OvalShape = 39
        CoverEllipse = 40
        InverseEllipse = 41
        Triangle = 50
        WingedArrow = 51
        UTurnArrow = 52
        ChangePoint = 53
    End Enum

    ''' <summary>Border line style for Attr.Line*/Box.</summary>
    Public Enum BorderStyle
        Hair = 7
    End Enum

    ''' <summary>Colour as an index of the .xls palette (8 is black).</summary>
    Public Enum xlColor
        Black = 8
        ColorBlack = 8
    End Enum

    Public Enum BoxType
        Box = 0
    End Enum

    ''' <summary>Unit of drawing coordinates; millimetres unless set.</summary>
    Public Enum ScaleMode
        Millimeter = 0
        Centimeter = 1
        Point = 2
    End Enum

    Public Enum ReportFrame
        None = 0
    End Enum

End Namespace
