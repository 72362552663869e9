' Stand-ins for the controls of DevComponents' DotNetBar that the designers place, written from
' their callers: DockSite holds the bars that DotNetBarManager builds, PanelEx is a panel that
' shows its Text, ExpandableSplitter is a plain splitter. Members that only style the real
' library's drawing just hold their value.

Public Class DockSite
    Inherits Control
    Public BackgroundImageAlpha As Byte
End Class

Public Class PanelEx
    Inherits Panel
    Public AntiAlias As Boolean
    Public ReadOnly Style As New PanelStyle

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Using format As New StringFormat With {.Alignment = Style.Alignment, .LineAlignment = StringAlignment.Center}
            e.Graphics.DrawString(Text, Font, SystemBrushes.ControlText, ClientRectangle, format)
        End Using
    End Sub
End Class

Public Class PanelStyle
    Public Alignment As StringAlignment
    Public ReadOnly BackColor1, BackColor2, BorderColor, ForeColor As New SchemeColor
    Public Border As eBorderType
    Public GradientAngle As Integer
End Class

Public Class SchemeColor
    Public ColorSchemePart As eColorSchemePart
End Class

Public Class ExpandableSplitter
    Inherits Splitter
    Public BackColor2, ExpandFillColor, ExpandLineColor, GripDarkColor, GripLightColor, HotBackColor, HotBackColor2,
        HotExpandFillColor, HotExpandLineColor, HotGripDarkColor, HotGripLightColor As Color
    Public BackColorSchemePart, BackColor2SchemePart, ExpandFillColorSchemePart, ExpandLineColorSchemePart,
        GripDarkColorSchemePart, GripLightColorSchemePart, HotBackColorSchemePart, HotBackColor2SchemePart,
        HotExpandFillColorSchemePart, HotExpandLineColorSchemePart, HotGripDarkColorSchemePart,
        HotGripLightColorSchemePart As eColorSchemePart
End Class

Public Enum eShortcut
    F1
    CtrlA
    CtrlC
    CtrlV
    CtrlX
    CtrlZ
    Del
    Ins
End Enum

Public Enum eDotNetBarStyle
    Office2003
End Enum

Public Enum eBorderType
    SingleLine
    Etched
End Enum

Public Enum eColorSchemePart
    PanelBackground
    PanelBackground2
    PanelBorder
    PanelText
    ItemText
    ItemPressedBackground
    ItemPressedBackground2
    BarBackground
End Enum
