' Stands in for DevComponents DotNetBar (a commercial Windows Forms control library): the style
' objects (ElementStyle, ItemStyle and its ColorEx) whose settings the designers make. They keep
' what is set; the stand-in's controls draw in the plain Windows Forms way.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace DevComponents.DotNetBar

    Public Class ElementStyle
        Public Property [Class] As String
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextLineAlignment As eStyleTextAlignment
        Public Property TextColor As Color
        Public Property TextColorSchemePart As eColorSchemePart
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColor As Color
        Public Property BorderLightGradientAngle As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property CornerType As eCornerType
        Public Property CornerTypeTopLeft As eCornerType
        Public Property CornerTypeTopRight As eCornerType
        Public Property CornerDiameter As Integer
    End Class

    Public Class ColorEx
        Public Property Color As Color
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public ReadOnly Property ForeColor As New ColorEx
        Public Property BackgroundImageAlpha As Byte
        Public Property Border As eBorderType
        Public Property BorderDashStyle As DashStyle
        Public Property BorderSide As eBorderSide
        Public Property BorderWidth As Integer
        Public Property CornerType As eCornerType
        Public Property CornerDiameter As Integer
        Public Property GradientAngle As Integer
        Public Property Font As Font
        Public Property MarginLeft As Integer
    End Class

End Namespace
