' Stand-in for the Janus Windows Forms controls (Janus.Windows.UI), built on standard WinForms:
' the enums and format styles shared by the command bars, panels, tabs and edit controls.
Namespace Janus.Windows.UI

    ''' <summary>Default takes the value from the container (command manager, panel manager); same values as GridEX's.</summary>
    Public Enum InheritableBoolean
        [Default] = 0
        [False] = 1
        [True] = 2
    End Enum

    Public Enum TriState
        [Default] = 0
        [False] = 1
        [True] = 2
    End Enum

    Public Enum Appearance
        Normal = 0
        FlatBorderless = 1
    End Enum

    Public Enum BackgroundGradientMode
        Solid = 0
        ForwardDiagonal = 1
    End Enum

    Public Enum BorderStyle
        [Default] = 0
        None = 1
        Flat = 2
        FlatThin = 3
        FlatOuterBold = 4
        RoundedFlat = 5
        Sunken = 6
    End Enum

    Public Enum VisualStyle
        Standard = 0
        Design2003 = 1
        Office2003 = 2
        Office2007 = 3
        Office2010 = 4
        Office2010Silver = 5
        OfficeXP = 6
        TabBeta = 7
        TabletPC = 8
        TwoTone = 9
        VS2005 = 10
        VisualStudio2005 = 11
    End Enum

    ''' <summary>Colours and font a control or part of it is drawn with; empty values leave the control's own.</summary>
    Public Class UIFormatStyle
        Public Property Alpha As Integer = 255
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property BackgroundGradientMode As BackgroundGradientMode
        Public Property Font As Font
        Public Property FontBold As TriState
        Public Property FontSize As Single

        ''' <summary>The font to draw with, starting from the control's own.</summary>
        Friend Function GetFont(baseFont As Font) As Font
            Dim f As Font = If(Font, baseFont)
            Dim size As Single = If(FontSize > 0, FontSize, f.Size)
            Dim style As FontStyle = f.Style
            If FontBold = TriState.True Then style = style Or FontStyle.Bold
            If FontBold = TriState.False Then style = style And Not FontStyle.Bold
            If size = f.Size AndAlso style = f.Style Then Return f
            Return New Font(f.FontFamily, size, style)
        End Function
    End Class

    Public Class UIStateStyles
        Public ReadOnly Property FormatStyle As New UIFormatStyle
        Public ReadOnly Property HotFormatStyle As New UIFormatStyle
        Public ReadOnly Property PressedFormatStyle As New UIFormatStyle
        Public ReadOnly Property SelectedFormatStyle As New UIFormatStyle
        Public ReadOnly Property DisabledFormatStyle As New UIFormatStyle
    End Class

End Namespace
