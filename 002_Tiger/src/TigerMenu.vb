Imports System.ComponentModel

Namespace Global.TigerMenu

    ''' <summary>
    ''' Holds the colours a CustomizableMenuStrip is drawn with and the professional renderer that
    ''' draws with them.
    ''' </summary>
    Public Class AppearanceControl
        Inherits Component

        ''' <summary>
        ''' Custom and UseCustom both draw with CustomAppearance.
        ''' </summary>
        Public Enum enumPresetStyles
            Custom
            UseCustom
        End Enum

        Private ReadOnly m_custom As New AppearanceProperties
        Private ReadOnly m_renderer As ToolStripProfessionalRenderer
        Private m_preset As enumPresetStyles = enumPresetStyles.Custom

        Public Sub New()
            m_renderer = New ToolStripProfessionalRenderer(New AppearanceColorTable(m_custom))
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property CustomAppearance() As AppearanceProperties
            Get
                Return m_custom
            End Get
        End Property

        Public Property Preset() As enumPresetStyles
            Get
                Return m_preset
            End Get
            Set(ByVal value As enumPresetStyles)
                m_preset = value
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property Renderer() As ToolStripProfessionalRenderer
            Get
                Return m_renderer
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A MenuStrip drawn by the renderer of the AppearanceControl given as Appearance.
    ''' </summary>
    Public Class CustomizableMenuStrip
        Inherits MenuStrip

        Private m_appearance As AppearanceControl

        Public Property Appearance() As AppearanceControl
            Get
                Return m_appearance
            End Get
            Set(ByVal value As AppearanceControl)
                m_appearance = value
                If value Is Nothing Then
                    RenderMode = ToolStripRenderMode.ManagerRenderMode
                Else
                    Renderer = value.Renderer
                End If
                Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The colour groups of an AppearanceControl, one for each part of a tool strip.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class AppearanceProperties
        Public ReadOnly Property ButtonAppearance As New ButtonAppearanceProperties
        Public ReadOnly Property GripAppearance As New DarkLightAppearance
        Public ReadOnly Property ImageMarginAppearance As New ImageMarginAppearanceProperties
        Public ReadOnly Property MenuItemAppearance As New MenuItemAppearance
        Public ReadOnly Property MenuStripAppearance As New MenuStripAppearance
        Public ReadOnly Property OverflowButtonAppearance As New GradientAppearance
        Public ReadOnly Property RaftingContainerAppearance As New GradientAppearance
        Public ReadOnly Property SeparatorAppearance As New DarkLightAppearance
        Public ReadOnly Property StatusStripAppearance As New GradientAppearance
        Public ReadOnly Property ToolStripAppearance As New ToolStripAppearance
    End Class

    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class ButtonAppearanceProperties
        Public ReadOnly Property CheckedAppearance As New CheckedAppearance
        Public ReadOnly Property PressedAppearance As New ButtonStateAppearance
        Public ReadOnly Property SelectedAppearance As New ButtonStateAppearance
    End Class

    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class ImageMarginAppearanceProperties
        Public ReadOnly Property Normal As New GradientAppearance
        Public ReadOnly Property Revealed As New GradientAppearance
    End Class

    ''' <summary>
    ''' Colours of a checked button and of the check box behind a checked menu item. Each colour can also be set as an ARGB
    ''' integer through its int property; an empty colour keeps the professional default.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class CheckedAppearance
        Friend Property Background As Color
        Friend Property BorderHighlight As Color
        Friend Property GradientBegin As Color
        Friend Property GradientEnd As Color
        Friend Property GradientMiddle As Color
        Friend Property Highlight As Color
        Friend Property PressedBackground As Color
        Friend Property SelectedBackground As Color
        Public Property intBackground() As Integer
            Get
                Return Background.ToArgb
            End Get
            Set(ByVal value As Integer)
                Background = Color.FromArgb(value)
            End Set
        End Property
        Public Property intBorderHighlight() As Integer
            Get
                Return BorderHighlight.ToArgb
            End Get
            Set(ByVal value As Integer)
                BorderHighlight = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientBegin() As Integer
            Get
                Return GradientBegin.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientBegin = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientEnd() As Integer
            Get
                Return GradientEnd.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientEnd = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientMiddle() As Integer
            Get
                Return GradientMiddle.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientMiddle = Color.FromArgb(value)
            End Set
        End Property
        Public Property intHighlight() As Integer
            Get
                Return Highlight.ToArgb
            End Get
            Set(ByVal value As Integer)
                Highlight = Color.FromArgb(value)
            End Set
        End Property
        Public Property intPressedBackground() As Integer
            Get
                Return PressedBackground.ToArgb
            End Get
            Set(ByVal value As Integer)
                PressedBackground = Color.FromArgb(value)
            End Set
        End Property
        Public Property intSelectedBackground() As Integer
            Get
                Return SelectedBackground.ToArgb
            End Get
            Set(ByVal value As Integer)
                SelectedBackground = Color.FromArgb(value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Colours of a button while pressed or while under the mouse. Each colour can also be set as an ARGB
    ''' integer through its int property; an empty colour keeps the professional default.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class ButtonStateAppearance
        Public Property Border As Color
        Public Property BorderHighlight As Color
        Public Property GradientBegin As Color
        Public Property GradientEnd As Color
        Public Property GradientMiddle As Color
        Public Property Highlight As Color
        Public Property intBorder() As Integer
            Get
                Return Border.ToArgb
            End Get
            Set(ByVal value As Integer)
                Border = Color.FromArgb(value)
            End Set
        End Property
        Public Property intBorderHighlight() As Integer
            Get
                Return BorderHighlight.ToArgb
            End Get
            Set(ByVal value As Integer)
                BorderHighlight = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientBegin() As Integer
            Get
                Return GradientBegin.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientBegin = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientEnd() As Integer
            Get
                Return GradientEnd.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientEnd = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientMiddle() As Integer
            Get
                Return GradientMiddle.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientMiddle = Color.FromArgb(value)
            End Set
        End Property
        Public Property intHighlight() As Integer
            Get
                Return Highlight.ToArgb
            End Get
            Set(ByVal value As Integer)
                Highlight = Color.FromArgb(value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The dark and light colours of a grip or a separator. Each colour can also be set as an ARGB
    ''' integer through its int property; an empty colour keeps the professional default.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class DarkLightAppearance
        Public Property Dark As Color
        Public Property Light As Color
        Public Property intDark() As Integer
            Get
                Return Dark.ToArgb
            End Get
            Set(ByVal value As Integer)
                Dark = Color.FromArgb(value)
            End Set
        End Property
        Public Property intLight() As Integer
            Get
                Return Light.ToArgb
            End Get
            Set(ByVal value As Integer)
                Light = Color.FromArgb(value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A three-colour gradient (image margin, overflow button, status strip, rafting container). Each colour can also be set as an ARGB
    ''' integer through its int property; an empty colour keeps the professional default.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class GradientAppearance
        Public Property GradientBegin As Color
        Public Property GradientMiddle As Color
        Public Property GradientEnd As Color
        Public Property intGradientBegin() As Integer
            Get
                Return GradientBegin.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientBegin = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientMiddle() As Integer
            Get
                Return GradientMiddle.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientMiddle = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientEnd() As Integer
            Get
                Return GradientEnd.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientEnd = Color.FromArgb(value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Colours of a top-level menu item while pressed or under the mouse. Each colour can also be set as an ARGB
    ''' integer through its int property; an empty colour keeps the professional default.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class MenuItemAppearance
        Public Property Border As Color
        Public Property PressedGradientBegin As Color
        Public Property PressedGradientMiddle As Color
        Public Property PressedGradientEnd As Color
        Public Property Selected As Color
        Public Property SelectedGradientBegin As Color
        Public Property SelectedGradientEnd As Color
        Public Property intBorder() As Integer
            Get
                Return Border.ToArgb
            End Get
            Set(ByVal value As Integer)
                Border = Color.FromArgb(value)
            End Set
        End Property
        Public Property intPressedGradientBegin() As Integer
            Get
                Return PressedGradientBegin.ToArgb
            End Get
            Set(ByVal value As Integer)
                PressedGradientBegin = Color.FromArgb(value)
            End Set
        End Property
        Public Property intPressedGradientMiddle() As Integer
            Get
                Return PressedGradientMiddle.ToArgb
            End Get
            Set(ByVal value As Integer)
                PressedGradientMiddle = Color.FromArgb(value)
            End Set
        End Property
        Public Property intPressedGradientEnd() As Integer
            Get
                Return PressedGradientEnd.ToArgb
            End Get
            Set(ByVal value As Integer)
                PressedGradientEnd = Color.FromArgb(value)
            End Set
        End Property
        Public Property intSelected() As Integer
            Get
                Return Selected.ToArgb
            End Get
            Set(ByVal value As Integer)
                Selected = Color.FromArgb(value)
            End Set
        End Property
        Public Property intSelectedGradientBegin() As Integer
            Get
                Return SelectedGradientBegin.ToArgb
            End Get
            Set(ByVal value As Integer)
                SelectedGradientBegin = Color.FromArgb(value)
            End Set
        End Property
        Public Property intSelectedGradientEnd() As Integer
            Get
                Return SelectedGradientEnd.ToArgb
            End Get
            Set(ByVal value As Integer)
                SelectedGradientEnd = Color.FromArgb(value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Background gradient and border of the menu strip. Each colour can also be set as an ARGB
    ''' integer through its int property; an empty colour keeps the professional default.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class MenuStripAppearance
        Public Property Border As Color
        Public Property GradientBegin As Color
        Public Property GradientEnd As Color
        Public Property intBorder() As Integer
            Get
                Return Border.ToArgb
            End Get
            Set(ByVal value As Integer)
                Border = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientBegin() As Integer
            Get
                Return GradientBegin.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientBegin = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientEnd() As Integer
            Get
                Return GradientEnd.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientEnd = Color.FromArgb(value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Colours of tool strips, their panels and drop-down menus. Each colour can also be set as an ARGB
    ''' integer through its int property; an empty colour keeps the professional default.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))> _
    Public Class ToolStripAppearance
        Public Property Border As Color
        Public Property ContentPanelGradientBegin As Color
        Friend Property ContentPanelGradientEnd As Color
        Public Property DropDownBackground As Color
        Friend Property GradientBegin As Color
        Friend Property GradientMiddle As Color
        Friend Property GradientEnd As Color
        Friend Property PanelGradientBegin As Color
        Friend Property PanelGradientEnd As Color
        Public Property intBorder() As Integer
            Get
                Return Border.ToArgb
            End Get
            Set(ByVal value As Integer)
                Border = Color.FromArgb(value)
            End Set
        End Property
        Public Property intContentPanelGradientBegin() As Integer
            Get
                Return ContentPanelGradientBegin.ToArgb
            End Get
            Set(ByVal value As Integer)
                ContentPanelGradientBegin = Color.FromArgb(value)
            End Set
        End Property
        Public Property intContentPanelGradientEnd() As Integer
            Get
                Return ContentPanelGradientEnd.ToArgb
            End Get
            Set(ByVal value As Integer)
                ContentPanelGradientEnd = Color.FromArgb(value)
            End Set
        End Property
        Public Property intDropDownBackground() As Integer
            Get
                Return DropDownBackground.ToArgb
            End Get
            Set(ByVal value As Integer)
                DropDownBackground = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientBegin() As Integer
            Get
                Return GradientBegin.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientBegin = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientMiddle() As Integer
            Get
                Return GradientMiddle.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientMiddle = Color.FromArgb(value)
            End Set
        End Property
        Public Property intGradientEnd() As Integer
            Get
                Return GradientEnd.ToArgb
            End Get
            Set(ByVal value As Integer)
                GradientEnd = Color.FromArgb(value)
            End Set
        End Property
        Public Property intPanelGradientBegin() As Integer
            Get
                Return PanelGradientBegin.ToArgb
            End Get
            Set(ByVal value As Integer)
                PanelGradientBegin = Color.FromArgb(value)
            End Set
        End Property
        Public Property intPanelGradientEnd() As Integer
            Get
                Return PanelGradientEnd.ToArgb
            End Get
            Set(ByVal value As Integer)
                PanelGradientEnd = Color.FromArgb(value)
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Answers the professional renderer with the colours set in an AppearanceProperties, and with
    ''' the professional defaults for those left empty.
    ''' </summary>
    Friend Class AppearanceColorTable
        Inherits ProfessionalColorTable

        Private ReadOnly a As AppearanceProperties

        Public Sub New(ByVal appearance As AppearanceProperties)
            a = appearance
        End Sub

        Private Shared Function Pick(ByVal custom As Color, ByVal standard As Color) As Color
            If custom.IsEmpty Then Return standard
            Return custom
        End Function

        Public Overrides ReadOnly Property ButtonCheckedGradientBegin() As Color
            Get
                Return Pick(a.ButtonAppearance.CheckedAppearance.GradientBegin, MyBase.ButtonCheckedGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonCheckedGradientMiddle() As Color
            Get
                Return Pick(a.ButtonAppearance.CheckedAppearance.GradientMiddle, MyBase.ButtonCheckedGradientMiddle)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonCheckedGradientEnd() As Color
            Get
                Return Pick(a.ButtonAppearance.CheckedAppearance.GradientEnd, MyBase.ButtonCheckedGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonCheckedHighlight() As Color
            Get
                Return Pick(a.ButtonAppearance.CheckedAppearance.Highlight, MyBase.ButtonCheckedHighlight)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonCheckedHighlightBorder() As Color
            Get
                Return Pick(a.ButtonAppearance.CheckedAppearance.BorderHighlight, MyBase.ButtonCheckedHighlightBorder)
            End Get
        End Property
        Public Overrides ReadOnly Property CheckBackground() As Color
            Get
                Return Pick(a.ButtonAppearance.CheckedAppearance.Background, MyBase.CheckBackground)
            End Get
        End Property
        Public Overrides ReadOnly Property CheckPressedBackground() As Color
            Get
                Return Pick(a.ButtonAppearance.CheckedAppearance.PressedBackground, MyBase.CheckPressedBackground)
            End Get
        End Property
        Public Overrides ReadOnly Property CheckSelectedBackground() As Color
            Get
                Return Pick(a.ButtonAppearance.CheckedAppearance.SelectedBackground, MyBase.CheckSelectedBackground)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonPressedBorder() As Color
            Get
                Return Pick(a.ButtonAppearance.PressedAppearance.Border, MyBase.ButtonPressedBorder)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonPressedGradientBegin() As Color
            Get
                Return Pick(a.ButtonAppearance.PressedAppearance.GradientBegin, MyBase.ButtonPressedGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonPressedGradientMiddle() As Color
            Get
                Return Pick(a.ButtonAppearance.PressedAppearance.GradientMiddle, MyBase.ButtonPressedGradientMiddle)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonPressedGradientEnd() As Color
            Get
                Return Pick(a.ButtonAppearance.PressedAppearance.GradientEnd, MyBase.ButtonPressedGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonPressedHighlight() As Color
            Get
                Return Pick(a.ButtonAppearance.PressedAppearance.Highlight, MyBase.ButtonPressedHighlight)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonPressedHighlightBorder() As Color
            Get
                Return Pick(a.ButtonAppearance.PressedAppearance.BorderHighlight, MyBase.ButtonPressedHighlightBorder)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedBorder() As Color
            Get
                Return Pick(a.ButtonAppearance.SelectedAppearance.Border, MyBase.ButtonSelectedBorder)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientBegin() As Color
            Get
                Return Pick(a.ButtonAppearance.SelectedAppearance.GradientBegin, MyBase.ButtonSelectedGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientMiddle() As Color
            Get
                Return Pick(a.ButtonAppearance.SelectedAppearance.GradientMiddle, MyBase.ButtonSelectedGradientMiddle)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientEnd() As Color
            Get
                Return Pick(a.ButtonAppearance.SelectedAppearance.GradientEnd, MyBase.ButtonSelectedGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedHighlight() As Color
            Get
                Return Pick(a.ButtonAppearance.SelectedAppearance.Highlight, MyBase.ButtonSelectedHighlight)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedHighlightBorder() As Color
            Get
                Return Pick(a.ButtonAppearance.SelectedAppearance.BorderHighlight, MyBase.ButtonSelectedHighlightBorder)
            End Get
        End Property
        Public Overrides ReadOnly Property GripDark() As Color
            Get
                Return Pick(a.GripAppearance.Dark, MyBase.GripDark)
            End Get
        End Property
        Public Overrides ReadOnly Property GripLight() As Color
            Get
                Return Pick(a.GripAppearance.Light, MyBase.GripLight)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientBegin() As Color
            Get
                Return Pick(a.ImageMarginAppearance.Normal.GradientBegin, MyBase.ImageMarginGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientMiddle() As Color
            Get
                Return Pick(a.ImageMarginAppearance.Normal.GradientMiddle, MyBase.ImageMarginGradientMiddle)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientEnd() As Color
            Get
                Return Pick(a.ImageMarginAppearance.Normal.GradientEnd, MyBase.ImageMarginGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginRevealedGradientBegin() As Color
            Get
                Return Pick(a.ImageMarginAppearance.Revealed.GradientBegin, MyBase.ImageMarginRevealedGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginRevealedGradientMiddle() As Color
            Get
                Return Pick(a.ImageMarginAppearance.Revealed.GradientMiddle, MyBase.ImageMarginRevealedGradientMiddle)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginRevealedGradientEnd() As Color
            Get
                Return Pick(a.ImageMarginAppearance.Revealed.GradientEnd, MyBase.ImageMarginRevealedGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemBorder() As Color
            Get
                Return Pick(a.MenuItemAppearance.Border, MyBase.MenuItemBorder)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelected() As Color
            Get
                Return Pick(a.MenuItemAppearance.Selected, MyBase.MenuItemSelected)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemPressedGradientBegin() As Color
            Get
                Return Pick(a.MenuItemAppearance.PressedGradientBegin, MyBase.MenuItemPressedGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemPressedGradientMiddle() As Color
            Get
                Return Pick(a.MenuItemAppearance.PressedGradientMiddle, MyBase.MenuItemPressedGradientMiddle)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemPressedGradientEnd() As Color
            Get
                Return Pick(a.MenuItemAppearance.PressedGradientEnd, MyBase.MenuItemPressedGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelectedGradientBegin() As Color
            Get
                Return Pick(a.MenuItemAppearance.SelectedGradientBegin, MyBase.MenuItemSelectedGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelectedGradientEnd() As Color
            Get
                Return Pick(a.MenuItemAppearance.SelectedGradientEnd, MyBase.MenuItemSelectedGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuBorder() As Color
            Get
                Return Pick(a.MenuStripAppearance.Border, MyBase.MenuBorder)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuStripGradientBegin() As Color
            Get
                Return Pick(a.MenuStripAppearance.GradientBegin, MyBase.MenuStripGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuStripGradientEnd() As Color
            Get
                Return Pick(a.MenuStripAppearance.GradientEnd, MyBase.MenuStripGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property OverflowButtonGradientBegin() As Color
            Get
                Return Pick(a.OverflowButtonAppearance.GradientBegin, MyBase.OverflowButtonGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property OverflowButtonGradientMiddle() As Color
            Get
                Return Pick(a.OverflowButtonAppearance.GradientMiddle, MyBase.OverflowButtonGradientMiddle)
            End Get
        End Property
        Public Overrides ReadOnly Property OverflowButtonGradientEnd() As Color
            Get
                Return Pick(a.OverflowButtonAppearance.GradientEnd, MyBase.OverflowButtonGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property RaftingContainerGradientBegin() As Color
            Get
                Return Pick(a.RaftingContainerAppearance.GradientBegin, MyBase.RaftingContainerGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property RaftingContainerGradientEnd() As Color
            Get
                Return Pick(a.RaftingContainerAppearance.GradientEnd, MyBase.RaftingContainerGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property SeparatorDark() As Color
            Get
                Return Pick(a.SeparatorAppearance.Dark, MyBase.SeparatorDark)
            End Get
        End Property
        Public Overrides ReadOnly Property SeparatorLight() As Color
            Get
                Return Pick(a.SeparatorAppearance.Light, MyBase.SeparatorLight)
            End Get
        End Property
        Public Overrides ReadOnly Property StatusStripGradientBegin() As Color
            Get
                Return Pick(a.StatusStripAppearance.GradientBegin, MyBase.StatusStripGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property StatusStripGradientEnd() As Color
            Get
                Return Pick(a.StatusStripAppearance.GradientEnd, MyBase.StatusStripGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripBorder() As Color
            Get
                Return Pick(a.ToolStripAppearance.Border, MyBase.ToolStripBorder)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripContentPanelGradientBegin() As Color
            Get
                Return Pick(a.ToolStripAppearance.ContentPanelGradientBegin, MyBase.ToolStripContentPanelGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripContentPanelGradientEnd() As Color
            Get
                Return Pick(a.ToolStripAppearance.ContentPanelGradientEnd, MyBase.ToolStripContentPanelGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripDropDownBackground() As Color
            Get
                Return Pick(a.ToolStripAppearance.DropDownBackground, MyBase.ToolStripDropDownBackground)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientBegin() As Color
            Get
                Return Pick(a.ToolStripAppearance.GradientBegin, MyBase.ToolStripGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientMiddle() As Color
            Get
                Return Pick(a.ToolStripAppearance.GradientMiddle, MyBase.ToolStripGradientMiddle)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientEnd() As Color
            Get
                Return Pick(a.ToolStripAppearance.GradientEnd, MyBase.ToolStripGradientEnd)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripPanelGradientBegin() As Color
            Get
                Return Pick(a.ToolStripAppearance.PanelGradientBegin, MyBase.ToolStripPanelGradientBegin)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripPanelGradientEnd() As Color
            Get
                Return Pick(a.ToolStripAppearance.PanelGradientEnd, MyBase.ToolStripPanelGradientEnd)
            End Get
        End Property
    End Class

End Namespace
