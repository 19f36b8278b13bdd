' Main modeller window behaviour: key routing to the active document, building nodes for the
' explorer tree, applying the docking renderer chosen in settings, and restoring state at
' start-up. FModeller_Load applies SetRenderer and the saved window geometry, seeds the tree with
' a single root node through AddTreeViewNode, and may reopen the last model and show change notes.
' OpenModel is reached both from load and from the recent-model menu items. Closing is gated by
' the about box and by ShutDownApp, with the ShuttingDown flag keeping shutdown logic from running
' twice.
Imports System.Windows.Forms
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System
Imports System.Deployment.Application
Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Document
Imports TD.SandDock


Partial Public Class FModeller

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every command key is also posted to the active tabbed document's window. Both branches then
    ''' hand the key to the base ProcessCmdKey, which fires the menus' shortcut keys.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If DocMgr.ActiveTabbedDocument Is Nothing Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        Else
            ' The raw message fields are forwarded unchanged, so the document window receives the
            ' same message, key code and parameters that reached the form.
            SendMessage(DocMgr.ActiveTabbedDocument.Handle, msg.Msg, msg.WParam, msg.LParam)
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function


    ''' <summary>
    ''' Creates a child node under ParentNodes, storing NodeType in Tag so later code can tell node
    ''' kinds apart, and picks an icon index from the node type.
    ''' </summary>
    Public Function AddTreeViewNode(ByVal ParentNodes As System.Windows.Forms.TreeNodeCollection, ByVal NodeText As String, ByVal NodeType As Integer, Optional ByVal Tooltip As String = "", Optional ByVal NodeName As String = "") As System.Windows.Forms.TreeNode
        Dim NewNode As System.Windows.Forms.TreeNode

        NewNode = ParentNodes.Add(NodeText)
        NewNode.Tag = NodeType
        NewNode.ToolTipText = Tooltip
        NewNode.Name = NodeName

        ' Select Case takes the first matching case; any type not listed falls to Case Else and
        ' gets image 7, the same image several listed types also use.
        Select Case NodeType
            Case NodeTypes.DimModelFolder
                NewNode.ImageIndex = 2
            Case NodeTypes.DimModel
                NewNode.ImageIndex = 1
            Case NodeTypes.DataSourcesFolder
                NewNode.ImageIndex = 28
            Case NodeTypes.DatabaseServer
                NewNode.ImageIndex = 7
            Case NodeTypes.Database
                NewNode.ImageIndex = 10
            Case NodeTypes.TablesFolder
                NewNode.ImageIndex = 17
            Case NodeTypes.TablesDimension
                NewNode.ImageIndex = 9
            Case NodeTypes.Tables
                NewNode.ImageIndex = 7
            Case NodeTypes.Views
                NewNode.ImageIndex = 6
            Case NodeTypes.ModelFolder
                NewNode.ImageIndex = 15
            Case NodeTypes.Datasets
                NewNode.ImageIndex = 9
            Case NodeTypes.Dataset
                NewNode.ImageIndex = 16
            Case NodeTypes.Tasks
                NewNode.ImageIndex = 7
            Case NodeTypes.Connection
                NewNode.ImageIndex = 5
            Case NodeTypes.TaskFolder
                NewNode.ImageIndex = 7
            Case NodeTypes.Table
                NewNode.ImageIndex = 22
            Case NodeTypes.Join
                NewNode.ImageIndex = 21
            Case 24
                NewNode.ImageIndex = 2 'pretend join
            Case NodeTypes.QueriesFolder
                NewNode.ImageIndex = 23
            Case NodeTypes.InformationViewsFolder
                NewNode.ImageIndex = 18
            Case NodeTypes.InformationView
                NewNode.ImageIndex = 20
            Case NodeTypes.InformationViewFolder
                NewNode.ImageIndex = 9
            Case NodeTypes.Query
                NewNode.ImageIndex = 25
            Case NodeTypes.InformationViewItem
                NewNode.ImageIndex = 20
            Case NodeTypes.InformationViewSubFolder
                NewNode.ImageIndex = 9
            Case NodeTypes.Statistics
                NewNode.ImageIndex = 19
            Case NodeTypes.TransformTask
                NewNode.ImageIndex = 24
            Case NodeTypes.Externals
                NewNode.ImageIndex = 7
            Case NodeTypes.Predictions
                NewNode.ImageIndex = 27
            Case Else
                NewNode.ImageIndex = 7
        End Select

        ' Setting the selected image to the same index keeps the icon from changing when the node
        ' is selected.
        NewNode.SelectedImageIndex = NewNode.ImageIndex
        Return NewNode

    End Function
    ''' <summary>
    ''' While the about box is visible the close is cancelled outright. Otherwise ShutDownApp
    ''' decides; if it returns False the close is cancelled and ShuttingDown is set back to False,
    ''' so a later close attempt runs ShutDownApp again.
    ''' </summary>
    Private Sub FModeller_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If FAboutBox.Visible Then
            e.Cancel = True
        ElseIf Not ShuttingDown Then
            If Not ShutDownApp() Then
                ShuttingDown = False
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps the stored RendererType 0 to 11 onto a SandDock renderer and colour scheme, for example
    ''' 10 gives the Office 2007 renderer in black. Any other value matches no case and leaves the
    ''' current renderer in place.
    ''' </summary>
    Public Sub SetRenderer()
        Select Case My.Settings.RendererType
            Case 0
                DocMgr.Renderer = New TD.SandDock.Rendering.EverettRenderer()
            Case 1
                DocMgr.Renderer = New TD.SandDock.Rendering.Office2003Renderer(TD.SandDock.Rendering.WindowsColorScheme.Blue)
            Case 2
                DocMgr.Renderer = New TD.SandDock.Rendering.Office2003Renderer(TD.SandDock.Rendering.WindowsColorScheme.Silver)
            Case 3
                DocMgr.Renderer = New TD.SandDock.Rendering.Office2003Renderer(TD.SandDock.Rendering.WindowsColorScheme.Olive)
            Case 4
                DocMgr.Renderer = New TD.SandDock.Rendering.Office2003Renderer(TD.SandDock.Rendering.WindowsColorScheme.Default)
            Case 5
                DocMgr.Renderer = New TD.SandDock.Rendering.WhidbeyRenderer(TD.SandDock.Rendering.WindowsColorScheme.Blue)
            Case 6
                DocMgr.Renderer = New TD.SandDock.Rendering.WhidbeyRenderer(TD.SandDock.Rendering.WindowsColorScheme.Silver)
            Case 7
                DocMgr.Renderer = New TD.SandDock.Rendering.WhidbeyRenderer(TD.SandDock.Rendering.WindowsColorScheme.Olive)
            Case 8
                DocMgr.Renderer = New TD.SandDock.Rendering.WhidbeyRenderer(TD.SandDock.Rendering.WindowsColorScheme.Default)
            Case 9
                DocMgr.Renderer = New TD.SandDock.Rendering.Office2007Renderer(TD.SandDock.Rendering.Office2007ColorScheme.Blue)
            Case 10
                DocMgr.Renderer = New TD.SandDock.Rendering.Office2007Renderer(TD.SandDock.Rendering.Office2007ColorScheme.Black)
            Case 11
                DocMgr.Renderer = New TD.SandDock.Rendering.Office2007Renderer(TD.SandDock.Rendering.Office2007ColorScheme.Silver)
        End Select
        ' Invalidate makes the form repaint so the new renderer shows at once.
        Me.Invalidate()
    End Sub

    Private Sub FModeller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim NewVersion As Boolean

        SetRenderer()
        WindowState = My.Settings.WindowState
        ' A stored height of zero or less is taken to mean no size was ever saved, so the form
        ' keeps its designer size and position.
        If My.Settings.WindowHeight > 0 Then
            Me.Height = My.Settings.WindowHeight
            Me.Width = My.Settings.WindowWidth
            Me.Top = My.Settings.WindowY
            Me.Left = My.Settings.WindowX
        End If


        If bRegistered Then
            Me.Text = ApplicationName
        Else
            Me.Text = "Dimensional Modeler (Unregistered)"
        End If

        ' With no project path saved, it defaults to a Dimensional Models folder under My
        ' Documents. Any error from MkDir, such as the folder already existing, is swallowed so
        ' start-up continues.
        If My.Settings.ProjectPath = "" Then
            My.Settings.ProjectPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Dimensional Models"
            Try
                MkDir(My.Settings.ProjectPath)
            Catch ex As Exception

            End Try

        End If


        ' Column metadata display is switched off on every start, whatever was saved before.
        My.Settings.ShowColumnMetadata = False

        treeExplorer.Nodes.Clear()

        treeExplorer.ImageList = imgicons

        'Add the top level folders to the project tree
        RootNode = AddTreeViewNode(treeExplorer.Nodes, "Models", NodeTypes.DimModelFolder)

        tssStatus.Text = "Ready"

        NewVersion = False

        ' A network-deployed copy compares its deployment version and any other copy compares its
        ' assembly version. A mismatch with LastVersionRun, which includes the first run when
        ' nothing is stored yet, marks this as a new version and stores the current one.
        If My.Application.IsNetworkDeployed Then
            If My.Settings.LastVersionRun <> My.Application.Deployment.CurrentVersion.ToString Then
                NewVersion = True
                My.Settings.LastVersionRun = My.Application.Deployment.CurrentVersion.ToString
            End If
        Else
            If My.Settings.LastVersionRun <> My.Application.Info.Version.ToString Then
                NewVersion = True
                My.Settings.LastVersionRun = My.Application.Info.Version.ToString
            End If
        End If

        ' The last model is reopened only when the option is on and a path is stored. And
        ' evaluates both operands, unlike AndAlso.
        If My.Settings.OpenLastModel And My.Settings.LastModelPath1 <> "" Then
            OpenModel(My.Settings.LastModelPath1)
        End If

        UpdateLastModelPathMenu()


        ' On a new version the change notes are loaded and the help file is opened, relative to
        ' the working directory.
        If NewVersion = True Then
            LoadChangesRTF()
            System.Windows.Forms.Help.ShowHelp(Me, "help/DModeller.chm")
        End If
    End Sub

    ''' <summary>
    ''' Recent-model menu captions carry a three-character prefix before the path. Mid is 1-based,
    ''' so starting at position 4 turns "1. C:\m.xml" into "C:\m.xml", which is passed to OpenModel.
    ''' </summary>
    Private Sub RecentModelMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuitem As System.Windows.Forms.ToolStripMenuItem
        Dim AFile As String
        menuitem = CType(sender, ToolStripMenuItem)
        AFile = Mid(menuitem.Text, 4)
        OpenModel(AFile)
    End Sub


End Class
