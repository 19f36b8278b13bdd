' Manages the one model the main window holds at a time: creating it through a wizard, reading and
' writing it as XML through XmlSerializer, closing it, and keeping the explorer and datasource
' trees, the title bar and the model commands in step with whether a model is open. MyModel,
' ModelPath and RootNode are shared state across these methods. OpenModel and CreateNewModel ask
' AutoSave before dropping a changed model, then run CloseModel before loading or creating the
' next one. Saving stamps the model with format 0.92 and pushes its path onto a five-slot recent
' list in My.Settings, which UpdateLastModelPathMenu turns into menu items. The Edit handlers send
' Copy and Paste to whichever control holds the focus inside the document forms.
Imports TD.SandDock
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports System.Data.SqlClient
Imports System.ComponentModel


Partial Public Class FModeller
    Inherits System.Windows.Forms.Form

#Region "ModelFiles And Paths"

    ''' <summary>
    ''' Rebuilds the Recent Models submenu from the five settings slots. Slot 1 decides everything:
    ''' when it is empty the submenu is disabled and no later slot is shown, even if one still holds
    ''' a path. Each item's text is "&amp;n path", and the ampersand makes the digit its access key.
    ''' Empty slots keep their number unused, so with slots 1 and 3 filled the items are "&amp;1"
    ''' and "&amp;3". All items share RecentModelMenuItem_Click.
    ''' </summary>
    Private Sub UpdateLastModelPathMenu()
        Dim ModelItem As ToolStripMenuItem

        ' Cleared first so that repeated calls, such as one after each save to a new path, do not
        ' stack duplicate items.
        mnuRecentModels.DropDownItems.Clear()


        If My.Settings.LastModelPath1 = "" Then
            mnuRecentModels.Enabled = False
        Else
            mnuRecentModels.Enabled = True
            ModelItem = New ToolStripMenuItem
            ModelItem.Text = "&" & 1 & " " & My.Settings.LastModelPath1
            AddHandler ModelItem.Click, AddressOf RecentModelMenuItem_Click
            mnuRecentModels.DropDownItems.Add(ModelItem)

            If My.Settings.LastModelPath2 <> "" Then
                ModelItem = New ToolStripMenuItem
                ModelItem.Text = "&" & 2 & " " & My.Settings.LastModelPath2
                AddHandler ModelItem.Click, AddressOf RecentModelMenuItem_Click
                mnuRecentModels.DropDownItems.Add(ModelItem)
            End If
            If My.Settings.LastModelPath3 <> "" Then
                ModelItem = New ToolStripMenuItem
                ModelItem.Text = "&" & 3 & " " & My.Settings.LastModelPath3
                AddHandler ModelItem.Click, AddressOf RecentModelMenuItem_Click
                mnuRecentModels.DropDownItems.Add(ModelItem)
            End If
            If My.Settings.LastModelPath4 <> "" Then
                ModelItem = New ToolStripMenuItem
                ModelItem.Text = "&" & 4 & " " & My.Settings.LastModelPath4
                AddHandler ModelItem.Click, AddressOf RecentModelMenuItem_Click
                mnuRecentModels.DropDownItems.Add(ModelItem)
            End If
            If My.Settings.LastModelPath5 <> "" Then
                ModelItem = New ToolStripMenuItem
                ModelItem.Text = "&" & 5 & " " & My.Settings.LastModelPath5
                AddHandler ModelItem.Click, AddressOf RecentModelMenuItem_Click
                mnuRecentModels.DropDownItems.Add(ModelItem)
            End If
        End If

    End Sub

#End Region

#Region "Tool Menu"

    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNew.Click, NewModelToolStripMenuItem.Click
        CreateNewModel()

    End Sub

    ''' <summary>
    ''' Lets the user pick a model file, starting in the ProjectPath folder. Only an OK result
    ''' reaches OpenModel, which does its own save prompt and closes the current model itself.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOpen.Click, OpenModelToolStripMenuItem.Click
        Dim result As DialogResult
        Dim openDialog As New OpenFileDialog

        openDialog.InitialDirectory = My.MySettings.Default.ProjectPath
        openDialog.Filter = "Kimball Model Files (*.kimball)|*.kimball|All Files (*.*)|*.*"
        result = openDialog.ShowDialog(Me)
        If (result = DialogResult.OK) Then
            Dim FName As String = openDialog.FileName
            OpenModel(FName)
        End If

        openDialog.Dispose()
    End Sub

#End Region

#Region "Model Menu"

    ''' <summary>
    ''' Writes to the chosen path through SaveModel, which also makes it the ModelPath for later
    ''' plain saves and moves it to the top of the recent list.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveModelAsToolStripMenuItem.Click
        Dim result As DialogResult
        Dim saveDialog As New SaveFileDialog

        saveDialog.InitialDirectory = My.MySettings.Default.ProjectPath
        saveDialog.Filter = "Kimball Model Files (*.kimball)|*.kimball|All Files (*.*)|*.*"
        result = saveDialog.ShowDialog(Me)
        If (result = DialogResult.OK) Then
            Dim FName As String = saveDialog.FileName
            SaveModel(FName)
        End If

        saveDialog.Dispose()

    End Sub
   

    ''' <summary>
    ''' Pushes ModelPath onto the recent list: each slot moves down one and the old slot 5 falls
    ''' off. Lower slots are not searched for the same path, so with A,B,C,D,E stored and ModelPath
    ''' C the result is C,A,B,C,D. Callers only skip the call when slot 1 already equals ModelPath.
    ''' </summary>
    Private Sub UpdateRecentModelsSettings()
        My.Settings.LastModelPath5 = My.Settings.LastModelPath4
        My.Settings.LastModelPath4 = My.Settings.LastModelPath3
        My.Settings.LastModelPath3 = My.Settings.LastModelPath2
        My.Settings.LastModelPath2 = My.Settings.LastModelPath1
        My.Settings.LastModelPath1 = ModelPath

    End Sub

    ''' <summary>
    ''' Autosaves model.
    ''' </summary>
    ''' <returns>
    ''' Returns return value of msgbox:
    ''' 6=User chooses to save the model.
    ''' 7=User chooses not to save the model (SavePrompt=True)
    ''' 2=User clicks on cancel (SavePrompt=True)
    ''' If no messagebox is shown, a value of 0 is returned.</returns>
    Private Function AutoSave(Optional ByVal SavePrompt As Boolean = True) As Integer
        Dim ret As Integer
        If MyModel Is Nothing Then
            ' With no model, Exit Function returns the Integer default 0, which callers treat as
            ' not cancelled.
            Exit Function
        End If

        ' The box is shown only when the Autosave setting is off and a prompt was asked for. With
        ' Autosave on the model is saved without asking; with no prompt asked for, ret stays 0 and
        ' nothing is saved here.
        If Not My.Settings.Autosave And SavePrompt = True Then
            ret = MsgBox("Do you want to save your current model? If you do not any unsaved changes will be lost.", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Save current model?")
        End If

        ' The return value reports the answer, not whether the file was written. A save that
        ' SaveModel refuses or fails still lets the caller go on and close the model, and No (7)
        ' falls through unsaved.
        If ret = MsgBoxResult.Yes Or (My.Settings.Autosave And SavePrompt) Then
            SaveModel(ModelPath)
        ElseIf ret = MsgBoxResult.Cancel Then
            'User clicked on cancel
            Return MsgBoxResult.Cancel
        End If
        Return ret
    End Function

   

    ''' <summary>
    ''' Runs the close-down steps and returns False only when the user cancels the save prompt; in
    ''' that case nothing below runs and no settings change. Otherwise it stores the window
    ''' placement, the docking layout and the recent list, then persists My.Settings.
    ''' </summary>
    Private Function ShutDownApp() As Boolean
        If Not MyModel Is Nothing Then
            If MyModel.ModelChanged Then
                If AutoSave(True) = MsgBoxResult.Cancel Then
                    Return False
                End If
            End If
        End If

        ' Set only after the save prompt has passed, so a cancelled exit leaves it as it was.
        ShuttingDown = True

        'Save settings
        My.Settings.WindowState = WindowState
        My.Settings.WindowHeight = Height
        My.Settings.WindowWidth = Width
        My.Settings.WindowY = Top
        My.Settings.WindowX = Left

        DocMgr.SaveLayout()

        ' A model that was opened but not saved in this session has not yet entered the recent
        ' list, since only SaveModel updates it; this adds it at exit.
        If Not MyModel Is Nothing And (My.Settings.LastModelPath1 <> ModelPath) Then
            'Update recent models list
            UpdateRecentModelsSettings()
        End If

        ' This one Save call persists the window values, the recent slots and any slot that
        ' OpenModel cleared for a missing file.
        My.Settings.Save()
        Return True
    End Function


    ''' <summary>
    ''' Close runs only after ShutDownApp agrees, so a cancelled save prompt keeps the window open.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        If Not ShutDownApp() Then
            Return
        Else
            Close()
        End If

    End Sub

#End Region

#Region "Edit Menu"
    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CutToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Copies from the control found by FocusedControl; a control that is neither a text box nor a
    ''' grid is ignored.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToolStripMenuItem.Click
        Dim ctlFocused As Control = FocusedControl()
        If TypeOf ctlFocused Is TextBoxBase Then
            CType(ctlFocused, TextBoxBase).Copy()
        ElseIf TypeOf ctlFocused Is DataGridView Then
            ' The lists disable the grid's own copy; the menu's Copy still copies their cells
            Dim grdFocused As DataGridView = CType(ctlFocused, DataGridView)
            Dim eCopyMode As DataGridViewClipboardCopyMode = grdFocused.ClipboardCopyMode
            ' GetClipboardContent throws while the mode is Disable, so the mode is switched on
            ' just for this call, without header text.
            If eCopyMode = DataGridViewClipboardCopyMode.Disable Then grdFocused.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            Dim oCells As DataObject = grdFocused.GetClipboardContent()
            ' Restored right after the content is taken and before the clipboard is touched, so
            ' the grid's own copy setting is left unchanged.
            grdFocused.ClipboardCopyMode = eCopyMode
            ' When the grid has nothing to give, the clipboard keeps what it held.
            If Not oCells Is Nothing Then Clipboard.SetDataObject(oCells)
        End If
    End Sub

    ''' <summary>
    ''' Only text boxes accept a paste; for grids and other controls the command does nothing.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteToolStripMenuItem.Click
        Dim ctlFocused As Control = FocusedControl()
        If TypeOf ctlFocused Is RichTextBox Then
            ' The text alone: Mono pastes a rich text box's own copy as RTF, which ends in a new line
            CType(ctlFocused, RichTextBox).Paste(DataFormats.GetFormat(DataFormats.Text))
        ElseIf TypeOf ctlFocused Is TextBoxBase Then
            CType(ctlFocused, TextBoxBase).Paste()
        End If
    End Sub

    ''' <summary>
    ''' The control that has the focus, followed down from the main window through the forms
    ''' that the document tabs hold
    ''' </summary>
    Private Function FocusedControl() As Control
        ' Starts from the main window's active control. With nothing focused it returns Nothing,
        ' and the Copy and Paste handlers then do nothing.
        Dim ctlFocused As Control = Me.ActiveControl
        ' Forms and user controls are ContainerControls with their own ActiveControl. Each pass
        ' goes down one level until it reaches a control that is not a container, or a container
        ' with nothing active.
        Do While TypeOf ctlFocused Is ContainerControl AndAlso Not CType(ctlFocused, ContainerControl).ActiveControl Is Nothing
            ctlFocused = CType(ctlFocused, ContainerControl).ActiveControl
        Loop
        Return ctlFocused
    End Function

#End Region

#Region "View Menu"
    ''' <summary>
    ''' Shows/hides toolstrip
    ''' </summary>
    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' Toolbar visibility follows the menu item's Checked state as it stands when the click is
        ' handled.
        tsModel.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    

#End Region

#Region "File Handling"
    Private Sub ModelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        CreateNewModel()

    End Sub

    ''' <summary>
    ''' Asks about saving a changed model and closes it, then deserializes the file into MyModel. A
    ''' format other than 0.92 is brought to 0.92 by backing up and rewriting the file. It then
    ''' fills both trees and enables the model commands. A missing file clears its recent slot
    ''' instead.
    ''' </summary>
    Private Sub OpenModel(ByVal sFilename As String)
        If Not MyModel Is Nothing Then
            If MyModel.ModelChanged Then
                ' Cancel at the prompt leaves the current model open and the file unread.
                If AutoSave(True) = MsgBoxResult.Cancel Then
                    Return
                End If
            End If
        End If
        

        ' The model is closed before the new file is read, so a failed read leaves no model open.
        ' False because the save prompt was already handled just above.
        CloseModel(False)

        tssStatus.Text = "Opening.."
        If My.Computer.FileSystem.FileExists(sFilename) Then
            Dim fs As FileStream = Nothing
            Try
                fs = New FileStream(sFilename, FileMode.Open)
                Dim ser As New XmlSerializer(GetType(CModel))
                MyModel = CType(ser.Deserialize(fs), DModeller.CModel)
                ' Closed right after reading, before the format handling below copies and rewrites
                ' this same file.
                fs.Close()
                fs.Dispose()


                'Perform translations for different model formats
                If CDbl(MyModel.ModelFormat) < CDbl("0.92") Then
                    Dim answer As Integer
                    answer = MsgBox("This model was created in a previous file format (" & MyModel.ModelFormat.ToString & "), and needs to be saved to bring it up to " & _
                    "the current model format (0.92). A backup file will be created. If you dont want this, cancel will close the model unchanged.", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, "Old Model Format")
                    ' Any answer but OK closes the model unchanged.
                    If answer = MsgBoxResult.Ok Then
                        ' A format of 0.7 or lower also loses every datasource connection before
                        ' the rewrite.
                        If CDbl(MyModel.ModelFormat) <= 0.7 Then
                            MsgBox("Older format data sources have been deleted from the model. You will need to recreate them.", MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, _
                            "Old Data Source Format")
                            MyModel.DatasourceConnections.Clear()
                        End If

                        'Create backup file
                        File.Delete(sFilename + ".backup" + MyModel.ModelFormat)
                        ' The original is copied aside before SaveModel rewrites the same path, so
                        ' the old-format file survives as the backup, and stays where it was when
                        ' SaveModel writes nothing.
                        File.Copy(sFilename, sFilename + ".backup" + MyModel.ModelFormat)
                        ' SaveModel also sets ModelPath, increments Version and puts this path at
                        ' the top of the recent list.
                        SaveModel(sFilename)
                    Else
                        ' Declining closes the model just read, so nothing is left open and the
                        ' file on disk is untouched.
                        CloseModel(False)
                        Return
                    End If
                ElseIf CDbl(MyModel.ModelFormat) > CDbl("0.92") Then
                    Dim answer As Integer
                    answer = MsgBox("This model was created in a later version of Dimensional Modeler using a newer file format (" & MyModel.ModelFormat.ToString & "). This version of Dimensional Modeler supports model format " & _
                    "0.92 or earlier. Please upgrade Dimensional Modeler to ensure you can use all the information in this model file. If you continue, the model will be backed up, saved in the older format, and you will lose any additional model information not supported in this version.", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, "Overwrite Newer Model Format")
                    If answer = MsgBoxResult.Ok Then

                        'Create backup file
                        File.Delete(sFilename + ".backup" + MyModel.ModelFormat)
                        File.Copy(sFilename, sFilename + ".backup" + MyModel.ModelFormat)
                        SaveModel(sFilename)
                    Else
                        CloseModel(False)
                        Return
                    End If

                End If

                ' Set here even when no format save ran; such a path reaches the recent list only
                ' at exit, through ShutDownApp.
                ModelPath = sFilename

                ' These are the same six commands that CloseModel disables.
                tsbSave.Enabled = True
                SaveModelToolStripMenuItem.Enabled = True
                SaveModelAsToolStripMenuItem.Enabled = True
                GenerateReportMenuItem.Enabled = True
                tsbPrint.Enabled = True
                CloseMenuItem.Enabled = True
                tssStatus.Text = "Ready"


                ' RebuildTree runs first. RebuildDatabases then reassigns RootNode, so it ends on
                ' the datasource root, and connects each datasource marked AutoConnect.
                RebuildTree()
                RebuildDatabases()

                ' Reset after the rebuilds so a freshly opened model counts as unchanged and
                ' closing it asks nothing.
                MyModel.ModelChanged = False
                ' Nodes(0).Nodes(0) is the model node that RebuildTree placed under the Models
                ' root, so the selection lands on the model itself.
                treeExplorer.SelectedNode = treeExplorer.Nodes(0).Nodes(0)
            Catch ex As Exception
                ' A file that cannot be read is let go.
                If fs IsNot Nothing Then fs.Close()
                MsgBox(ex.Message)
            End Try

        Else

            MsgBox("Model " & sFilename & " cannot be found.", MsgBoxStyle.Exclamation, "Invalid Path")
            ' The recent slot that holds the missing path is cleared.
            Select Case sFilename
                ' Select Case takes the first slot that matches, so a path stored twice is cleared
                ' from the upper slot only.
                Case My.Settings.LastModelPath1
                    My.MySettings.Default.LastModelPath1 = ""
                Case My.Settings.LastModelPath2
                    My.Settings.LastModelPath2 = ""
                Case My.Settings.LastModelPath3
                    My.Settings.LastModelPath3 = ""
                Case My.Settings.LastModelPath4
                    My.Settings.LastModelPath4 = ""
                Case My.Settings.LastModelPath5
                    My.Settings.LastModelPath5 = ""
            End Select
            CloseModel()


        End If

    End Sub
    
    Private Sub SaveModel(ByVal Filename As String)
        If Not bRegistered Then
            MsgBox("Please register this product through Help/Register. Model not saved.", MsgBoxStyle.Exclamation, "Registration is free!")
            Return
        End If

        tssStatus.Text = "Saving.."

        'Save Model
        ModelPath = Filename

        'Increment version number
        MyModel.LastUpdated = Date.Now
        MyModel.Version += 1

        MyModel.LastUpdatedBy = Environment.UserDomainName & "\" & Environment.UserName
        MyModel.LastUpdated = Date.Now


        'Update current model format
        MyModel.ModelFormat = "0.92"

        ' Only a path that is not already first in the list is pushed, and the menu is rebuilt at
        ' once so the new entry shows.
        If My.Settings.LastModelPath1 <> ModelPath Then
            'Update recent models list
            UpdateRecentModelsSettings()
            UpdateLastModelPathMenu()
        End If
        Dim namespaces As New XmlSerializerNamespaces()
        ' Mapping an empty prefix to an empty namespace keeps XmlSerializer from writing the xsi
        ' and xsd declarations on the root element.
        namespaces.Add("", "")

        ' create the writer settings for the xml document
        Dim ws As New XmlWriterSettings()
        Dim writer As XmlWriter
        With ws
            .Indent = True
            .NewLineChars = Environment.NewLine
            .NewLineOnAttributes = False
            .ConformanceLevel = ConformanceLevel.Document
        End With

        ' XmlWriter.Create replaces any existing file at ModelPath.
        Try

            'write model  file
            writer = XmlWriter.Create(ModelPath, ws)
            Dim ser As New XmlSerializer(GetType(CModel))
            ser.Serialize(writer, MyModel, namespaces)

            writer.Close()

            tssStatus.Text = "Ready"
            ' Cleared only after a complete write; on failure ModelChanged keeps its value, so a
            ' later close still asks to save.
            MyModel.ModelChanged = False
        Catch ex As Exception
            ' The file is let go, as far as it was written.
            If writer IsNot Nothing Then writer.Close()
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Closes the open model and returns False only when the save prompt is cancelled. With
    ''' PromptSave False no box appears and AutoSave saves nothing, so a changed model is dropped;
    ''' callers that have already asked pass False. Afterwards both trees hold only their root
    ''' nodes, the title names no model and the model commands are disabled.
    ''' </summary>
    Private Function CloseModel(Optional ByVal PromptSave As Boolean = True) As Boolean

        If MyModel Is Nothing Then
            Return True
        ElseIf MyModel.ModelChanged Then
            If AutoSave(PromptSave) = MsgBoxResult.Cancel Then
                Return False
            End If
        End If

        Dim wn As TD.SandDock.DockControl

        tssStatus.Text = "Closing.."

        ' The tabs close while the model and the explorer are still there: under Mono, closing a
        ' grid whose current cell is on the new-row line raises UserDeletedRow, whose handlers use
        ' both.
        For Each wn In DocMgr.GetDockControls(DockSituation.Document)
            wn.Close()
        Next

        MyModel = Nothing

        'Close connections and clear db explorer
        treeDatabase.Nodes.Clear()
        treeDatabase.ImageList = imgicons
        RootNode = AddTreeViewNode(treeDatabase.Nodes, "Connected Datasources", 23, "", "")
        treeDatabase.SelectedNode = treeDatabase.Nodes(0)

        treeExplorer.Nodes.Clear()
        treeExplorer.ImageList = imgicons
        ' RootNode is assigned twice here and ends on the explorer's Models root.
        RootNode = AddTreeViewNode(treeExplorer.Nodes, "Models", NodeTypes.DimModelFolder, "", "")
        treeExplorer.SelectedNode = treeExplorer.Nodes(0)

        If bRegistered Then
            Text = ApplicationName
        Else
            Text = ApplicationName & " (Unregistered)"
        End If

        tsbSave.Enabled = False
        SaveModelToolStripMenuItem.Enabled = False
        SaveModelAsToolStripMenuItem.Enabled = False
        GenerateReportMenuItem.Enabled = False
        tsbPrint.Enabled = False
        CloseMenuItem.Enabled = False

        tssStatus.Text = "Ready"
        Return True

    End Function
#End Region

#Region "Model Handling"

    ''' <summary>
    ''' Starts a model through FNewWizard after closing the current one. If the wizard is left with
    ''' an empty ModelName nothing is created, so after a cancel no model is open if one was closed
    ''' above. A new model starts at Version 0 in the current format, and nothing is written until
    ''' the first save, which writes Version 1 to the wizard's Path.
    ''' </summary>
    Private Sub CreateNewModel()

        If Not MyModel Is Nothing Then
            If MyModel.ModelChanged Then
                If AutoSave(True) = MsgBoxResult.Cancel Then
                    Return
                End If
            End If

            If Not CloseModel(False) Then
                Return
            End If
        End If

        tssStatus.Text = "Creating.."

        Dim Wizard As New FNewWizard


        Wizard.ShowDialog()

        If Not Wizard.ModelName = "" Then
            'Create a new model structure
            MyModel = New CModel
            MyModel.Name = Wizard.ModelName
            MyModel.Description = Wizard.Description
            ModelPath = Wizard.Path
            MyModel.CreatedBy = Environment.UserDomainName & "\" & Environment.UserName
            MyModel.Version = 0
            MyModel.Notes = ""
            MyModel.Created = Date.Now
            MyModel.ModelFormat = "0.92"

            RebuildTree()
            ' The datasource tree is reset to its root only, since a new model has no connections
            ' to list.
            treeDatabase.Nodes.Clear()
            treeDatabase.ImageList = imgicons
            RootNode = AddTreeViewNode(treeDatabase.Nodes, "Connected Datasources", 23, "", "")

            tsbSave.Enabled = True
            SaveModelToolStripMenuItem.Enabled = True
            SaveModelAsToolStripMenuItem.Enabled = True
            GenerateReportMenuItem.Enabled = True
            tsbPrint.Enabled = True
            CloseMenuItem.Enabled = True

            ' Marked unchanged so that closing a model that was just created and never edited asks
            ' nothing.
            MyModel.ModelChanged = False
        End If


        tssStatus.Text = "Ready"
        ' The wizard is disposed only after its values have been read.
        Wizard.Dispose()
    End Sub

    

#End Region

#Region "Tree stuff"

    ''' <summary>
    ''' Refills the datasource tree from MyModel, which must not be Nothing. It runs in two passes.
    ''' The first adds one node per connection, passing 50 and the connection string, so the whole
    ''' list is in the tree. The second finds each connection marked AutoConnect by its name,
    ''' selects its node and opens it through OpenDBConnection.
    ''' </summary>
    Public Sub RebuildDatabases()
        Dim Newnode As New TreeNode
        Dim idx As Integer
        Dim Currnode As TreeNode


        treeDatabase.Nodes.Clear()
        treeDatabase.ImageList = imgicons
        RootNode = AddTreeViewNode(treeDatabase.Nodes, "Connected Datasources", 23, "", "")

        'Add all datasources
        For idx = 0 To MyModel.DatasourceConnections.Count - 1
            Newnode = AddTreeViewNode(RootNode.Nodes, MyModel.DatasourceConnections(idx).ConnectionName, 50, "", MyModel.DatasourceConnections(idx).ConnectionString)
        Next
        RootNode.Expand()

        'Connect to each database
        tssStatus.Text = "Trying to connect to model datasources.."
        For idx = 0 To MyModel.DatasourceConnections.Count - 1
            If MyModel.DatasourceConnections(idx).AutoConnect Then
                Currnode = GetDatabaseConnectionNodeFromTree(MyModel.DatasourceConnections(idx).ConnectionName)
                treeDatabase.SelectedNode = Currnode
                OpenDBConnection(Currnode)
            End If
        Next
        tssStatus.Text = "Ready"

    End Sub
    '===============================================================================
    'Rebuilds all processes, subject areas etc in the treeview
    '===============================================================================
    Public Sub RebuildTree()
        Dim newnode As New TreeNode

        ' Works with or without a model. With none, only the Models root is left and the title
        ' shows just the application name.
        treeExplorer.Nodes.Clear()
        treeExplorer.ImageList = imgicons
        RootNode = AddTreeViewNode(treeExplorer.Nodes, "Models", NodeTypes.DimModelFolder, "", "")

        If Not MyModel Is Nothing Then
            newnode = AddTreeViewNode(RootNode.Nodes, MyModel.Name, NodeTypes.DimModel, "", "")

            ' The numbers are the tags that treeExplorer_AfterSelect tells these nodes apart by.
            AddTreeViewNode(newnode.Nodes, "Subject Areas", 15, "", "")
            AddTreeViewNode(newnode.Nodes, "Bus Matrix", 2, "", "")
            AddTreeViewNode(newnode.Nodes, "Measure Groups", 3, "", "")
            AddTreeViewNode(newnode.Nodes, "Dimensions", 5, "", "")
            AddTreeViewNode(newnode.Nodes, "Diagrams", 7, "", "")
            AddTreeViewNode(newnode.Nodes, "Datasources", 22, "", "")
            Text = ApplicationName & " - [" & MyModel.Name & "]"
        Else
            Text = ApplicationName
        End If
        RootNode.Expand()
        ' Appended after either branch, so the suffix follows the model name when a model is open.
        If Not bRegistered Then Text = Text & " (Unregistered)"
    End Sub

    ''' <summary>
    ''' Uses the prompting close, so Cancel keeps the model open.
    ''' </summary>
    Private Sub CloseMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseMenuItem.Click
        CloseModel()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveModelToolStripMenuItem.Click
        ' Plain Save writes back to ModelPath, which for a new model is the path given in the
        ' wizard.
        SaveModel(ModelPath)
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSave.Click
        SaveModel(ModelPath)
    End Sub

    Private Sub treeExplorer_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeExplorer.AfterCollapse
       
        ' Each collapse puts AutoExpandNodes back to the value held in TempAutoExpandStatus.
        My.Settings.AutoExpandNodes = TempAutoExpandStatus
    End Sub
#End Region

End Class
