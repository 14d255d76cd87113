' Stand-in for the DevComponents.DotNetBar controls: plain WinForms controls with the members the
' plug-in's dialogs set. The style and colour-scheme members are kept as plain values.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Enum eDotNetBarStyle
        Office2007
    End Enum

    Public Enum eColorSchemePart
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eBorderType
        SingleLine
    End Enum

    <Flags>
    Public Enum eBorderSide
        Left = 1
        Right = 2
        Bottom = 8
    End Enum

    Public Enum eTabStripStyle
        Dreamweaver
    End Enum

    Public Enum eTabLayoutType
        FixedWithNavigationBox
    End Enum

    Public Class ColorEx
        Public Property Color As Color
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    Public Class ElementStyle
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public ReadOnly Property ForeColor As New ColorEx
        Public Property Border As eBorderType
        Public Property BorderSide As eBorderSide
        Public Property GradientAngle As Integer
    End Class

    Public Class ColorScheme
        Public Property ItemDesignTimeBorder As Color
    End Class

    Public Class PanelEx
        Inherits Panel
        Public Property CanvasColor As Color
        Public ReadOnly Property ColorScheme As New ColorScheme
        Public Property ColorSchemeStyle As eDotNetBarStyle
        ''' <summary>
        ''' Style, ColorScheme and ColorSchemeStyle are only stored in this stub and nothing paints
        ''' with them, whereas DotNetBar's PanelEx draws its background, border and text from its
        ''' Style.
        ''' </summary>
        Public ReadOnly Property Style As New ElementStyle
    End Class

    Public Class LabelX
        Inherits Label
    End Class

    ''' <summary>A button that shows its Image and its Tooltip.</summary>
    Public Class ButtonX
        Inherits Button
        Private ReadOnly m_toolTip As New ToolTip()
        Private m_text As String

        Public Property Tooltip As String
            Get
                Return m_text
            End Get
            Set(value As String)
                m_text = value
                m_toolTip.SetToolTip(Me, value)
            End Set
        End Property
    End Class

    Public Class TabControlPanel
        Inherits Panel
        Public ReadOnly Property Style As New ElementStyle
        Public Property TabItem As TabItem
    End Class

    ''' <summary>A tab: its header, the panel it shows and its Click.</summary>
    Public Class TabItem
        Inherits Component
        Friend ReadOnly Header As New Label With {.AutoSize = True, .Padding = New Padding(3), .Margin = Padding.Empty, .BorderStyle = BorderStyle.FixedSingle}
        Public Property AttachedControl As Control
        Public Property Name As String
        Public Event Click As EventHandler

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Text As String
            Get
                Return Header.Text
            End Get
            Set(value As String)
                Header.Text = value
            End Set
        End Property

        Friend Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class TabItemCollection
        Inherits Collection(Of TabItem)
        Private ReadOnly m_owner As TabControl

        Friend Sub New(owner As TabControl)
            m_owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As TabItem)
            MyBase.InsertItem(index, item)
            m_owner.AddTab(item)
        End Sub
    End Class

    ''' <summary>
    ''' A header for each item in Tabs; selecting one, by its header or SelectedTabIndex, shows its
    ''' panel, hides the other panels and raises its Click.
    ''' </summary>
    Public Class TabControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly m_headers As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 22}
        Private m_selected As Integer = -1
        Public ReadOnly Property Tabs As TabItemCollection
        ''' <summary>
        ''' CanReorderTabs, Style and TabLayoutType are only stored here, so tabs cannot be dragged
        ''' into a new order and the strip keeps one plain layout, unlike DotNetBar's TabControl,
        ''' which uses these to allow reordering and to style and lay out its tabs.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public Property SelectedTabFont As Font
        Public Property Style As eTabStripStyle
        Public Property TabLayoutType As eTabLayoutType

        Public Sub New()
            Tabs = New TabItemCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Controls.Add(m_headers)
        End Sub

        Public Property SelectedTabIndex As Integer
            Get
                Return m_selected
            End Get
            Set(value As Integer)
                m_selected = value
                If value >= 0 AndAlso value < Tabs.Count Then ShowSelectedTab()
            End Set
        End Property

        Friend Sub AddTab(item As TabItem)
            AddHandler item.Header.Click, Sub() SelectedTabIndex = Tabs.IndexOf(item)
            m_headers.Controls.Add(item.Header)
            If Tabs.Count - 1 = m_selected Then ShowSelectedTab()
        End Sub

        Private Sub ShowSelectedTab()
            Dim item = Tabs(m_selected)
            For Each panel In Controls.OfType(Of TabControlPanel)()
                panel.Visible = panel Is item.AttachedControl
            Next
            For Each other In Tabs
                other.Header.Font = If(other Is item AndAlso SelectedTabFont IsNot Nothing, SelectedTabFont, Font)
            Next
            item.OnClick()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            m_headers.SendToBack()
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A progress bar that shows its Text over the bar where TextVisible.</summary>
    Public Class ProgressBarX
        Inherits Control
        Private m_value As Integer
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property TextVisible As Boolean

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property Value As Integer
            Get
                Return m_value
            End Get
            Set(value As Integer)
                m_value = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(SystemColors.Control)
            If Maximum > Minimum Then e.Graphics.FillRectangle(SystemBrushes.Highlight, 0, 0, CInt(Width * (m_value - Minimum) / (Maximum - Minimum)), Height)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            If TextVisible Then TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

End Namespace
