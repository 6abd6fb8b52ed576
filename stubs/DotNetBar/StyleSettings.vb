' Stand-in for the style object of DevComponents DotNetBar's panels and check boxes: colours given
' as parts of the colour scheme, borders, corners and text alignment.

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' Holds the style as plain properties; each scheme part resolves to one fixed blue colour
    ''' whatever style StyleManager holds, None gives the caller's fallback, and any alignment but
    ''' Center becomes Near.
    ''' </summary>
    Public Enum eColorSchemePart
        None
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
    End Enum

    Public Class StyleSettings

        Public Property [Class] As String = ""
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderTop As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderTopWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property CornerType As eCornerType
        Public Property CornerDiameter As Integer
        Public Property TextColorSchemePart As eColorSchemePart
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextLineAlignment As eStyleTextAlignment

        ' The colour of a scheme part (an Office 2007 blue scheme), or fallback for None.
        Friend Shared Function ColorOf(part As eColorSchemePart, fallback As Color) As Color
            Select Case part
                Case eColorSchemePart.PanelBackground : Return Color.FromArgb(227, 239, 255)
                Case eColorSchemePart.PanelBackground2 : Return Color.FromArgb(175, 210, 255)
                Case eColorSchemePart.PanelBorder : Return Color.FromArgb(101, 147, 207)
                Case eColorSchemePart.PanelText : Return Color.FromArgb(21, 66, 139)
                Case Else : Return fallback
            End Select
        End Function

        Friend Shared Function ToStringAlignment(alignment As eStyleTextAlignment) As StringAlignment
            Return If(alignment = eStyleTextAlignment.Center, StringAlignment.Center, StringAlignment.Near)
        End Function

    End Class

End Namespace
