' Designer-generated half of the application's main window, declaring its menu items, toolbar
' buttons, two tree views and the SandDock manager, containers and dockable windows. Alongside
' them it holds references to child forms and to SandDock dock controls, a Boolean flag, a tree
' node and a Win32 SendMessage import. Dispose releases the designer component container first and
' then hands off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FModeller
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form's cleanup still runs if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. The container can also be Nothing if no designer component needed one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases the window handle and its child controls, so it must run on
            ' every path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls. Friend access exposes
    ''' them to other code in the same assembly.
    ''' </summary>
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents treeDatabase As System.Windows.Forms.TreeView
    Friend WithEvents treeExplorer As System.Windows.Forms.TreeView
    Friend WithEvents DocMgr As TD.SandDock.SandDockManager
    Friend WithEvents docctrDataSources As TD.SandDock.DockContainer
    Friend WithEvents docDataSources As TD.SandDock.DockableWindow
    Friend WithEvents docctrExplorer As TD.SandDock.DockContainer
    Friend WithEvents docExplorer As TD.SandDock.DockableWindow
    Friend WithEvents TabbedDocument1 As TD.SandDock.TabbedDocument
    Friend WithEvents DocumentContainer1 As TD.SandDock.DocumentContainer
    Friend WithEvents NewModelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewQueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenModelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenQueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbNewQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNewConnection As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbConnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDisconnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNewQueryFromDB As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveModelAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveModelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveQueryAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveQueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Child form instances stay Nothing until created. Only frmMatrix and frmDiagram are Public,
    ''' so other classes can reach just those two.
    ''' </summary>
    Private frmDimensions As FDimensions
    Private frmMeasureGroups As FMeasureGroups
    Private frmMeasureGroup As FMeasureGroup
    Private frmDimension As FDimension
    Private frmModel As FModel
    Private frmSubjectAreas As FSubjectAreas
    Private frmSubjectArea As FSubjectArea
    Public frmMatrix As FMatrix
    Public frmDiagram As FDiagram
    Private TempAutoExpandStatus As Boolean
    ''' <summary>
    ''' A Const is fixed at compile time and shared by every instance, so it can be read as
    ''' FModeller.ApplicationName without a form object.
    ''' </summary>
    Public Const ApplicationName As String = "Dimensional Modeler"
    ''' <summary>
    ''' Dock control fields start as Nothing until code assigns them.
    ''' </summary>
    Private tdModel As TD.SandDock.DockControl
    Private tdSubjectAreas As TD.SandDock.DockControl
    Private tdSubjectArea As TD.SandDock.DockControl
    Private tdMatrix As TD.SandDock.DockControl
    Private tdMeasureGroups As TD.SandDock.DockControl
    Private tdMeasureGroup As TD.SandDock.DockControl
    Private tdDimensions As TD.SandDock.DockControl
    Private tdDimension As TD.SandDock.DockControl
    Private tdDiagram As TD.SandDock.DockControl
    ''' <summary>
    ''' Auto lets the runtime pick the ANSI or Unicode export of SendMessage. The IntPtr parameters
    ''' and return value match the pointer width on both 32-bit and 64-bit processes.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32" (ByVal hwnd As IntPtr,
        ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private RootNode As TreeNode

End Class
