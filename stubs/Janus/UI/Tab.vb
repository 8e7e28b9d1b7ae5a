' Stand-in for the Janus Windows Forms controls (Janus.Windows.UI.Tab), built on the WinForms TabControl.
Imports System.ComponentModel
Imports Janus.Windows.Common

Namespace Janus.Windows.UI.Tab

    Public Enum TabDisplay
        [Default] = 0
        ImageAndText = 1
    End Enum

    ''' <summary>Same order as the WinForms TabAlignment.</summary>
    Public Enum TabStripAlignment
        Top = 0
        Bottom = 1
        Left = 2
        Right = 3
    End Enum

    Public Enum TabVisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
        OneNote2003 = 3
    End Enum

    Public Class UITabPageCollection
        Inherits JanusCollection(Of UITabPage)
    End Class

    Public Class TabEventArgs
        Inherits EventArgs

        Public Sub New(page As UITabPage)
            Me.Page = page
        End Sub

        Public ReadOnly Property Page As UITabPage
    End Class

    Public Class UITab
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly mPages As New UITabPageCollection
        Private mAlignment As TabStripAlignment

        ''' <summary>Another tab selected, by a click, a key or the code (SelectedTab).</summary>
        Public Event SelectedTabChanged(sender As Object, e As TabEventArgs)

        Public Sub New()
            mPages.Added = Sub(p) MyBase.TabPages.Add(p)
            mPages.Removed = Sub(p) MyBase.TabPages.Remove(p)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedTabChanged(Me, New TabEventArgs(SelectedTab))
        End Sub

        Public Shadows ReadOnly Property TabPages As UITabPageCollection
            Get
                Return mPages
            End Get
        End Property

        Public Shadows Property SelectedTab As UITabPage
            Get
                Return TryCast(MyBase.SelectedTab, UITabPage)
            End Get
            Set(value As UITabPage)
                MyBase.SelectedTab = value
            End Set
        End Property

        Public Property TabStripAlignment As TabStripAlignment
            Get
                Return mAlignment
            End Get
            Set(value As TabStripAlignment)
                mAlignment = value
                Alignment = CType(CInt(value), Global.System.Windows.Forms.TabAlignment)
            End Set
        End Property

        ''' <summary>
        ''' These style and appearance properties are only stored in this stub, and nothing here
        ''' draws with them, whereas the Janus control paints its tabs and panel from them; only
        ''' TabStripAlignment reaches the WinForms control.
        ''' </summary>
        Public ReadOnly Property PanelFormatStyle As New UIFormatStyle
        Public ReadOnly Property TabsStateStyles As New UIStateStyles
        Public Property FlatBorderColor As Color
        Public Property ImageSize As Size
        Public Property TabDisplay As TabDisplay
        Public Property VisualStyle As TabVisualStyle
        Public Property VisualStyleManager As VisualStyleManager

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UITabPage
        Inherits TabPage

        Public Property Image As Bitmap
        Public ReadOnly Property PanelFormatStyle As New UIFormatStyle
    End Class

End Namespace
