' Stand-in for the DevComponents control suite (DotNetBar: third-party, not served by any registry): the style,
' colour-table, style-manager and tooltip objects the designers set. They hold what is set; only ItemStyle's
' colours and text placement are drawn (by PanelEx and the tab panels), the rest only chooses a look.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    ''' <summary>A colour or the colour-scheme part it is taken from.</summary>
    Public Class ColorEx
        Public Property Color As Color = Color.Empty
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>The look of a PanelEx or tab panel.</summary>
    Public Class ItemStyle
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property BackColor1 As New ColorEx
        Public Property BackColor2 As New ColorEx
        Public Property Border As eBorderType
        Public Property BorderColor As New ColorEx
        Public Property BorderSide As eBorderSide = eBorderSide.All
        Public Property BorderWidth As Integer = 1
        Public Property Font As Font
        Public Property ForeColor As New ColorEx
        Public Property GradientAngle As Integer
    End Class

    ''' <summary>The look of an element (backgrounds of editors, labels, trees, group panels).</summary>
    Public Class ElementStyle
        Inherits Component
        Public Property Name As String = ""
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
        Public Property CornerDiameter As Integer
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColorGradientAngle As Integer
        Public Property BackColorGradientType As eGradientType
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderTop As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRight As eStyleBorderType
        Public Property BorderRightWidth As Integer
        Public Property TextColor As Color = Color.Empty
        Public Property TextColorSchemePart As eColorSchemePart
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextLineAlignment As eStyleTextAlignment
    End Class

    ''' <summary>The rounded-rectangle button shape (kept, the buttons keep their own shape).</summary>
    Public Class RoundRectangleShapeDescriptor
    End Class

    ''' <summary>Chooses the colour scheme of the suite's controls (kept only).</summary>
    Public Class StyleManager
        Inherits Component
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property ManagerStyle As eStyle
        Public Property ManagerColorTint As Color
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    End Class

    ''' <summary>Rich tooltips (settings kept; no tooltip is assigned by the module).</summary>
    Public Class SuperTooltip
        Inherits Component
        Public Property LicenseKey As String
        Public Property DefaultTooltipSettings As SuperTooltipInfo
        Public Property MinimumTooltipSize As Size
    End Class

    ''' <summary>Default tooltip texts and colour (not shown: no tooltip is assigned).</summary>
    Public Class SuperTooltipInfo
        Public Sub New(headerText As String, footerText As String, bodyText As String, bodyImage As Image, footerImage As Image, color As eTooltipColor)
        End Sub
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables
    ''' <summary>Canvas and base colour of the metro scheme (not used by the stand-ins).</summary>
    Public Class MetroColorGeneratorParameters
        Public Sub New(canvasColor As Color, baseColor As Color)
        End Sub
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Rendering
    ''' <summary>Colours of a SuperTabControl's strip; the first background colour paints the strip.</summary>
    Public Class SuperTabColorTable
        Public Property Background As SuperTabLinearGradientColorTable
    End Class

    Public Class SuperTabLinearGradientColorTable
        Public Property Colors As Color()
    End Class
End Namespace

' Namespaces the module's files import but take nothing from.
Namespace DevComponents.DotNetBar.BalloonTipText
    Friend Module Imported
    End Module
End Namespace

Namespace DevComponents.Rendering
    Friend Module Imported
    End Module
End Namespace

Namespace DevComponents.Instrumentation
    Friend Module Imported
    End Module
End Namespace

Namespace DevComponents.WinForms
    Friend Module Imported
    End Module
End Namespace

Namespace DevComponents.WinForms.Controls
    Friend Module Imported
    End Module
End Namespace
