' Stand-in for TD.SandDock, the docking library that the main form is laid out with; the library
' itself is not to be had. It holds only the members DModeller uses, built on plain Windows Forms:
' a dock container fills with its window under a caption, documents show as tabs of a TabControl,
' and the renderers and colour schemes are plain values that draw nothing.
Namespace TD.SandDock

    Public Enum DockSituation
        Document
    End Enum

    Public Enum DocumentOverflowMode
        None
        Scrollable
        Menu
    End Enum

    Public Class DockControlClosingEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Public ReadOnly DockControl As DockControl

        Public Sub New(ByVal control As DockControl)
            DockControl = control
        End Sub
    End Class

    Public Class SandDockManager
        Inherits System.ComponentModel.Component

        Public Property DockSystemContainer As Control
        Public Property DocumentOverflow As DocumentOverflowMode
        Public Property EnableEmptyEnvironment As Boolean
        Public Property IntegralClose As Boolean
        Public Property OwnerForm As Form
        Public Property Renderer As Rendering.RendererBase
        Friend Documents As DocumentContainer

        ''' <summary>
        ''' The document whose tab is selected, or Nothing when no document is open.
        ''' </summary>
        Public ReadOnly Property ActiveTabbedDocument As DockControl
            Get
                If Documents Is Nothing OrElse Documents.Tabs.SelectedTab Is Nothing Then Return Nothing
                Return CType(Documents.Tabs.SelectedTab.Controls(0), DockControl)
            End Get
        End Property

        Public Function GetDockControls(ByVal situation As DockSituation) As DockControl()
            Dim open As New List(Of DockControl)
            If Documents IsNot Nothing Then
                For Each page As System.Windows.Forms.TabPage In Documents.Tabs.TabPages
                    open.Add(CType(page.Controls(0), DockControl))
                Next
            End If
            Return open.ToArray()
        End Function

        ''' <summary>
        ''' The stand-in's layout is the designer's and cannot be rearranged, so there is nothing to
        ''' keep.
        ''' </summary>
        Public Sub SaveLayout()
        End Sub
    End Class

    Public Class DockControl
        Inherits UserControl

        Public Event Closing(ByVal sender As Object, ByVal e As DockControlClosingEventArgs)

        Private _tabText As String
        Public Property Manager As SandDockManager
        Public Property TabImage As Image
        Public Property AllowClose As Boolean = True
        Public Property AllowCollapse As Boolean = True
        Public Property Guid As Guid
        Public Property PrimaryControl As Control

        Public Property TabText As String
            Get
                Return _tabText
            End Get
            Set(ByVal value As String)
                _tabText = value
                If TypeOf Parent Is System.Windows.Forms.TabPage Then Parent.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Shows the document as a new tab of the manager's document container and selects it.
        ''' </summary>
        Public Sub Open()
            Dim page As New System.Windows.Forms.TabPage(TabText)
            Dock = DockStyle.Fill
            page.Controls.Add(Me)
            Manager.Documents.Tabs.TabPages.Add(page)
            Activate()
        End Sub

        Public Sub Activate()
            If TypeOf Parent Is System.Windows.Forms.TabPage Then Manager.Documents.Tabs.SelectedTab = CType(Parent, System.Windows.Forms.TabPage)
        End Sub

        ''' <summary>
        ''' Unless a Closing handler cancels, removes the tab and disposes the document with the
        ''' control it hosts.
        ''' </summary>
        Public Sub Close()
            Dim e As New DockControlClosingEventArgs(Me)
            RaiseEvent Closing(Me, e)
            If e.Cancel Then Return
            Dim page As Control = Parent
            If page IsNot Nothing Then
                page.Parent.Controls.Remove(page)
                page.Dispose()
            Else
                Dispose()
            End If
        End Sub
    End Class

    Public Class DockableWindow
        Inherits DockControl
    End Class

    Public Class TabbedDocument
        Inherits DockControl

        Public Sub New(ByVal manager As SandDockManager, ByVal control As Control, ByVal text As String)
            Me.Manager = manager
            Me.Text = text
            TabText = text
            control.Dock = DockStyle.Fill
            Controls.Add(control)
            ' A form hosted with TopLevel off shows only once it is made visible.
            control.Visible = True
        End Sub
    End Class

    ''' <summary>
    ''' The designer hands the containers their layout; here a container fills with its one window
    ''' under a caption that shows the window's text.
    ''' </summary>
    Public Class LayoutSystemBase
    End Class

    Public Class SplitLayoutSystem
        Inherits LayoutSystemBase

        Public Sub New(ByVal workingSize As SizeF, ByVal orientation As Orientation, ByVal children As LayoutSystemBase())
        End Sub
    End Class

    Public Class ControlLayoutSystem
        Inherits LayoutSystemBase

        Public Sub New(ByVal workingSize As SizeF, ByVal windows As DockControl(), ByVal selectedControl As DockControl)
        End Sub
    End Class

    Public Class DockContainer
        Inherits ContainerControl

        Private _manager As SandDockManager
        Public Property ContentSize As Integer
        Public Property LayoutSystem As LayoutSystemBase

        Public Overridable Property Manager As SandDockManager
            Get
                Return _manager
            End Get
            Set(ByVal value As SandDockManager)
                _manager = value
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is DockableWindow Then
                e.Control.Dock = DockStyle.Fill
                Controls.Add(New Label With {.Text = e.Control.Text, .Dock = DockStyle.Top, .Height = 18, .BackColor = SystemColors.ActiveCaption, .ForeColor = SystemColors.ActiveCaptionText})
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Fills the space the side containers leave and shows the documents as tabs; the tabs'
    ''' context menu closes the selected document when it allows closing.
    ''' </summary>
    Public Class DocumentContainer
        Inherits DockContainer

        Friend ReadOnly Tabs As New System.Windows.Forms.TabControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            Dock = DockStyle.Fill
            Controls.Add(Tabs)
            Tabs.ContextMenuStrip = New ContextMenuStrip()
            Tabs.ContextMenuStrip.Items.Add("Close", Nothing, AddressOf CloseSelected)
        End Sub

        Public Overrides Property Manager As SandDockManager
            Get
                Return MyBase.Manager
            End Get
            Set(ByVal value As SandDockManager)
                MyBase.Manager = value
                value.Documents = Me
            End Set
        End Property

        Private Sub CloseSelected(ByVal sender As Object, ByVal e As EventArgs)
            Dim document As DockControl = Manager.ActiveTabbedDocument
            If document IsNot Nothing AndAlso document.AllowClose Then document.Close()
        End Sub
    End Class

    ''' <summary>
    ''' The tab control that the query window shows its results in.
    ''' </summary>
    Public Class TabControl
        Inherits System.Windows.Forms.TabControl

        Public Property Renderer As Rendering.RendererBase

        Public Property SelectedPage As System.Windows.Forms.TabPage
            Get
                Return SelectedTab
            End Get
            Set(ByVal value As System.Windows.Forms.TabPage)
                SelectedTab = value
            End Set
        End Property
    End Class

    Public Class TabPage
        Inherits System.Windows.Forms.TabPage
    End Class

End Namespace

Namespace TD.SandDock.Rendering

    Public Enum WindowsColorScheme
        [Default]
        Blue
        Olive
        Silver
    End Enum

    Public Enum Office2007ColorScheme
        Blue
        Black
        Silver
    End Enum

    Public Class RendererBase
    End Class

    Public Class EverettRenderer
        Inherits RendererBase
    End Class

    Public Class Office2003Renderer
        Inherits RendererBase

        Public ReadOnly ColorScheme As WindowsColorScheme

        Public Sub New(Optional ByVal colorScheme As WindowsColorScheme = WindowsColorScheme.Default)
            Me.ColorScheme = colorScheme
        End Sub
    End Class

    Public Class WhidbeyRenderer
        Inherits RendererBase

        Public ReadOnly ColorScheme As WindowsColorScheme

        Public Sub New(ByVal colorScheme As WindowsColorScheme)
            Me.ColorScheme = colorScheme
        End Sub
    End Class

    Public Class Office2007Renderer
        Inherits RendererBase

        Public ReadOnly ColorScheme As Office2007ColorScheme

        Public Sub New(ByVal colorScheme As Office2007ColorScheme)
            Me.ColorScheme = colorScheme
        End Sub
    End Class

End Namespace
