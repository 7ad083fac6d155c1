' Stand-in for the Krypton Toolkit: the enumerations that ZippoLib's files set.
Namespace ComponentFactory.Krypton.Toolkit

    Public Enum ButtonEnabled
        [True]
        [False]
        Container
    End Enum

    Public Enum ButtonCheckState
        NotCheckButton
        Unchecked
        Checked
    End Enum

    Public Enum HeaderLocation
        Primary
        Secondary
    End Enum

    Public Enum VisualOrientation
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum HeaderStyle
        Primary
        Secondary
        DockActive
        DockInactive
        Form
        Calendar
        [Custom]
    End Enum

    Public Enum LabelStyle
        NormalControl
        NormalPanel
        BoldControl
        BoldPanel
        TitleControl
        TitlePanel
        SuperTip
        ToolTip
        KeyTip
        [Custom]
    End Enum

    Public Enum PaletteRelativeAlign
        Inherit
        Near
        Center
        Far
    End Enum

    Public Enum PaletteRelativeEdgeAlign
        Inherit
        Near
        Far
    End Enum

    <Flags>
    Public Enum PaletteDrawBorders
        None = 0
        Top = 1
        Bottom = 2
        Left = 4
        Right = 8
        All = 15
        Inherit = 16
    End Enum

    Public Enum PaletteButtonStyle
        Inherit
        Standalone
        Alternate
        LowProfile
        BreadCrumb
        ListItem
        ButtonSpec
        Cluster
        Gallery
        NavigatorStack
        NavigatorOverflow
        NavigatorMini
        InputControl
        [Custom]
    End Enum

    Public Enum PaletteButtonOrientation
        Inherit
        Auto
        FixedTop
        FixedBottom
        FixedLeft
        FixedRight
    End Enum

    Public Enum PaletteBorderStyle
        GridBackgroundSheet
        GroupPanel
        ControlClient
        InputControlStandalone
    End Enum

    Public Enum PaletteBackStyle
        GridBackgroundSheet
        PanelClient
        ControlClient
        InputControlStandalone
    End Enum

    Public Enum ButtonStyle
        Standalone
        LowProfile
        ListItem
    End Enum

End Namespace
