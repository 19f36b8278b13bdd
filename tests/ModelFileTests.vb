Imports System.IO
Imports DModeller

Public Class ModelFileTests

    <Fact>
    Public Sub NewModelKeepsWizardOpenForBlankNameThenBuildsTree()
        Dim path As String = IO.Path.Combine(App.NewFolder(), "Sales.kimball")
        Dim openAfterBlank As Boolean
        UI.Answer(Sub(d)
                      UI.Click(d, "OK")
                      ' openAfterBlank holds the dialog's Visible state right after the first OK,
                      ' while txtName is still blank; it is asserted true once the run ends.
                      openAfterBlank = d.Visible
                      CType(d, FNewWizard).txtName.Text = "Sales"
                      UI.Click(d, "OK")
                  End Sub, UI.ChooseFile(path))
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   f.NewModelToolStripMenuItem.PerformClick()
                   ' Nodes(0) is the explorer's root, and the new model is its first child with
                   ' six folders in the listed order.
                   Dim model As TreeNode = f.treeExplorer.Nodes(0).Nodes(0)
                   Assert.Equal("Sales", model.Text)
                   Assert.Equal({"Subject Areas", "Bus Matrix", "Measure Groups", "Dimensions", "Diagrams", "Datasources"}, model.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                   ' The title is expected to carry the model name in brackets and
                   ' "(Unregistered)", since nothing here sets the registered flag.
                   Assert.Equal("Dimensional Modeler - [Sales] (Unregistered)", f.Text)
                   Assert.Equal(path, MGlobals.ModelPath)
               End Sub)
        Assert.True(openAfterBlank)
        Assert.Empty(UI.Unanswered)
    End Sub

    <Fact>
    Public Sub CancelledFileDialogKeepsTheWizardAndMakesNoModel()
        Dim openAfterCancel As Boolean
        UI.Answer(Sub(d)
                      CType(d, FNewWizard).txtName.Text = "Sales"
                      UI.Click(d, "OK")
                      ' This is read after OK with a name, when the file choice has been
                      ' cancelled; the wizard must still be showing.
                      openAfterCancel = d.Visible
                      UI.Click(d, "Cancel")
                  End Sub, Sub(d) UI.Click(d, "Cancel"))
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   f.NewModelToolStripMenuItem.PerformClick()
                   ' After the wizard's own Cancel, no model exists and the explorer's root stays
                   ' empty.
                   Assert.Null(MGlobals.MyModel)
                   Assert.Empty(f.treeExplorer.Nodes(0).Nodes)
               End Sub)
        Assert.True(openAfterCancel)
        Assert.Empty(UI.Unanswered)
    End Sub

    <Fact>
    Public Sub ModelTabRenamesNodeAndKeepsDescriptionAndNotes()
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
                   App.SelectNode(f, "Sales")
                   Dim editor As FModel = CType(App.ActiveEditor(f), FModel)
                   ' Typed as a key press does: the edit starts on the name, and not on the path.
                   editor.grdModel.CurrentCell = editor.grdModel.Item(1, 2)
                   ' Row 2 holds the path; BeginEdit returning False shows that cell refuses
                   ' editing.
                   Assert.False(editor.grdModel.BeginEdit(True))
                   editor.grdModel.CurrentCell = editor.grdModel.Item(1, 0)
                   Assert.True(editor.grdModel.BeginEdit(True))
                   editor.grdModel.EditingControl.Text = "Retail"
                   editor.grdModel.EndEdit()
                   ' The description is set through the cell Value and the notes through the text
                   ' box. All three edits, and ModelChanged, are then checked together.
                   editor.grdModel.Item(1, 1).Value = "Shop sales"
                   editor.txtNotes.Text = "Weekly loads"
                   Assert.Equal("Retail", f.treeExplorer.Nodes(0).Nodes(0).Text)
                   Assert.Equal("Shop sales", MGlobals.MyModel.Description)
                   Assert.Equal("Weekly loads", MGlobals.MyModel.Notes)
                   Assert.True(MGlobals.MyModel.ModelChanged)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveUnregisteredSaysRegisterAndWritesNothing()
        Dim path As String = IO.Path.Combine(App.NewFolder(), "Sales.kimball")
        Dim message As String = Nothing
        UI.Run(Sub()
                   ' bRegistered is shared across tests, so it is set before Restart and the
                   ' window starts unregistered.
                   MGlobals.bRegistered = False
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", path)
                   UI.Answer(Sub(d)
                                 message = d.Text
                                 UI.Click(d, "OK")
                             End Sub)
                   ' The message text is captured inside the run and asserted afterwards, together
                   ' with the absence of any file.
                   f.tsbSave.PerformClick()
               End Sub)
        Assert.Equal("Registration is free!", message)
        Assert.False(File.Exists(path))
    End Sub

    <Fact>
    Public Sub SaveRegisteredWritesModelFileAndRecentList()
        Dim path As String = IO.Path.Combine(App.NewFolder(), "Sales.kimball")
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", path)
                   ' The flag is raised only around the save and lowered right after, because it
                   ' is shared and later tests expect an unregistered start.
                   MGlobals.bRegistered = True
                   f.SaveModelToolStripMenuItem.PerformClick()
                   MGlobals.bRegistered = False
                   ' A save is expected to put the path into recent slot 1 and clear ModelChanged.
                   Assert.Equal(path, App.Settings.LastModelPath1)
                   Assert.False(MGlobals.MyModel.ModelChanged)
               End Sub)
        ' The written XML must hold the name, Version 1 for a model saved once, and format 0.92.
        Dim xml As String = File.ReadAllText(path)
        Assert.Contains("<Name>Sales</Name>", xml)
        Assert.Contains("<Version>1</Version>", xml)
        Assert.Contains("<ModelFormat>0.92</ModelFormat>", xml)
    End Sub

    <Fact>
    Public Sub OpenReadsSavedModelBack()
        Dim path As String = IO.Path.Combine(App.NewFolder(), "Sales.kimball")
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", path)
                   MGlobals.MyModel.SubjectAreas.Add(New CModel.SubjectArea With {.ID = Guid.NewGuid, .SubjectAreaName = "Orders"})
                   MGlobals.MyModel.Dimensions.Add(New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Customer"})
                   MGlobals.MyModel.MeasureGroups.Add(New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Sales"})
                   ' The datasource connection is expected back as the first child of the database
                   ' tree's root after reopening.
                   MGlobals.MyModel.DatasourceConnections.Add(New CModel.DatasourceConnection With {.ConnectionName = "Shop", .ConnectionType = MGlobals.ConnectionType.JetOdbc})
                   MGlobals.bRegistered = True
                   f.SaveModelToolStripMenuItem.PerformClick()
                   MGlobals.bRegistered = False
                   ' The model is closed before reopening, so the checks below read what was
                   ' loaded from disk.
                   f.CloseMenuItem.PerformClick()
                   Assert.Null(MGlobals.MyModel)

                   UI.Answer(UI.ChooseFile(path))
                   f.tsbOpen.PerformClick()
                   Assert.Equal("Orders", MGlobals.MyModel.SubjectAreas(0).SubjectAreaName)
                   Assert.Equal("Customer", MGlobals.MyModel.Dimensions(0).DimensionName)
                   Assert.Equal("Sales", MGlobals.MyModel.MeasureGroups(0).MeasureGroupName)
                   Assert.Equal("Shop", f.treeDatabase.Nodes(0).Nodes(0).Text)
                   Assert.Equal("Dimensional Modeler - [Sales] (Unregistered)", f.Text)
               End Sub)
        Assert.Empty(UI.Unanswered)
    End Sub

    ''' <summary>
    ''' Writes a minimal model file at Version 3 with the given ModelFormat and Notes, in a new
    ''' folder for each call. Notes go in as raw text, so the value passed must be plain text
    ''' without markup.
    ''' </summary>
    Private Shared Function OldModelFile(ByVal format As String, Optional ByVal notes As String = "") As String
        Dim path As String = IO.Path.Combine(App.NewFolder(), "Old.kimball")
        File.WriteAllText(path, "<?xml version=""1.0"" encoding=""utf-8""?><CModel><Name>Old</Name><Version>3</Version><ModelFormat>" & format & "</ModelFormat><Notes>" & notes & "</Notes></CModel>")
        Return path
    End Function

    <Fact>
    Public Sub OlderFormatIsBackedUpAndRewrittenOnOk()
        Dim path As String = OldModelFile("0.9")
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   MGlobals.bRegistered = True
                   ' The open is registered, so the older format is expected to be confirmed and
                   ' then converted in place.
                   UI.Answer(UI.ChooseFile(path), UI.Ok())
                   f.tsbOpen.PerformClick()
                   MGlobals.bRegistered = False
                   Assert.Equal("Old", MGlobals.MyModel.Name)
               End Sub)
        ' The backup name is the path plus ".backup" plus the old format, here ".backup0.9", and
        ' the file itself is rewritten at 0.92.
        Assert.True(File.Exists(path & ".backup0.9"))
        Assert.Contains("<ModelFormat>0.92</ModelFormat>", File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub OlderFormatUnregisteredSaysRegisterAndLeavesFile()
        Dim path As String = OldModelFile("0.9")
        Dim before As String = File.ReadAllText(path)
        Dim message As String = Nothing
        UI.Run(Sub()
                   MGlobals.bRegistered = False
                   Dim f As FModeller = App.Restart()
                   UI.Answer(UI.ChooseFile(path), UI.Ok(), Sub(d)
                                                               message = d.Text
                                                               UI.Click(d, "OK")
                                                           End Sub)
                   f.tsbOpen.PerformClick()
               End Sub)
        Assert.Equal("Registration is free!", message)
        ' Unregistered, the conversion is refused with the registration message and the file is
        ' left exactly as written.
        Assert.Equal(before, File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub OlderFormatCancelClosesModelAndLeavesFile()
        Dim path As String = OldModelFile("0.7")
        Dim before As String = File.ReadAllText(path)
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   UI.Answer(UI.ChooseFile(path), Sub(d) UI.Click(d, "Cancel"))
                   f.tsbOpen.PerformClick()
                   Assert.Null(MGlobals.MyModel)
               End Sub)
        Assert.Equal(before, File.ReadAllText(path))
        ' Cancelling on format 0.7 opens no model, writes no backup and leaves the file untouched.
        Assert.False(File.Exists(path & ".backup0.7"))
    End Sub

    <Fact>
    Public Sub MissingRecentModelSaysSoAndClearsSlot()
        Dim path As String = IO.Path.Combine(App.NewFolder(), "Gone.kimball")
        Dim message As String = Nothing
        UI.Run(Sub()
                   ' Slot 1 names a file that was never created; clicking it is expected to report
                   ' "Invalid Path", open nothing and set the slot to "".
                   App.Settings.LastModelPath1 = path
                   Dim f As FModeller = App.Restart()
                   UI.Answer(Sub(d)
                                 message = d.Text
                                 UI.Click(d, "OK")
                             End Sub)
                   f.mnuRecentModels.DropDownItems(0).PerformClick()
                   Assert.Null(MGlobals.MyModel)
                   Assert.Equal("", App.Settings.LastModelPath1)
               End Sub)
        Assert.Equal("Invalid Path", message)
    End Sub

    <Fact>
    Public Sub MissingLowerRecentModelClearsItsOwnSlot()
        Dim path As String = OldModelFile("0.92")
        Dim gone As String = IO.Path.Combine(App.NewFolder(), "Gone.kimball")
        UI.Run(Sub()
                   App.Settings.LastModelPath1 = path
                   ' Slot 2 is blank, so menu item 1 is expected to be slot 3. Clicking it must
                   ' clear slot 3 only, leaving slot 1 intact.
                   App.Settings.LastModelPath2 = ""
                   App.Settings.LastModelPath3 = gone
                   Dim f As FModeller = App.Restart()
                   UI.Answer(UI.Ok())
                   f.mnuRecentModels.DropDownItems(1).PerformClick()
                   Assert.Equal(path, App.Settings.LastModelPath1)
                   Assert.Equal("", App.Settings.LastModelPath3)
                   ' Item 0 still opens slot 1, which holds a file already at the current format.
                   f.mnuRecentModels.DropDownItems(0).PerformClick()
                   Assert.Equal("Old", MGlobals.MyModel.Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenedModelWithNotesClosesWithoutAsking()
        Dim path As String = OldModelFile("0.92", "Shops only")
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   UI.Answer(UI.ChooseFile(path))
                   f.tsbOpen.PerformClick()
                   ' The notes box is filled while loading. Closing straight after is expected to
                   ' ask nothing, so loading must not count as a change.
                   Assert.Equal("Shops only", CType(App.ActiveEditor(f), FModel).txtNotes.Text)
                   f.CloseMenuItem.PerformClick()
                   Assert.Null(MGlobals.MyModel)
               End Sub)
        Assert.Empty(UI.Unanswered)
    End Sub

    <Fact>
    Public Sub CloseWithChangesAsksAndCancelKeepsModel()
        Dim title As String = Nothing
        UI.Run(Sub()
                   ' With Autosave off, a changed model makes Close ask "Save current model?".
                   ' Cancel keeps the model, and No drops it and resets the title.
                   App.Settings.Autosave = False
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
                   MGlobals.MyModel.ModelChanged = True
                   UI.Answer(Sub(d)
                                 title = d.Text
                                 UI.Click(d, "Cancel")
                             End Sub)
                   f.CloseMenuItem.PerformClick()
                   Assert.NotNull(MGlobals.MyModel)
                   UI.Answer(Sub(d) UI.Click(d, "No"))
                   f.CloseMenuItem.PerformClick()
                   Assert.Null(MGlobals.MyModel)
                   Assert.Equal("Dimensional Modeler (Unregistered)", f.Text)
               End Sub)
        Assert.Equal("Save current model?", title)
        Assert.Empty(UI.Unanswered)
    End Sub

    <Fact>
    Public Sub CloseWithAutosaveSavesWithoutAsking()
        Dim path As String = IO.Path.Combine(App.NewFolder(), "Sales.kimball")
        UI.Run(Sub()
                   ' With Autosave on and the registered flag raised, Close is expected to write
                   ' the notes to the file without asking; both settings are reset afterwards.
                   App.Settings.Autosave = True
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", path)
                   MGlobals.MyModel.Notes = "Weekly loads"
                   MGlobals.MyModel.ModelChanged = True
                   UI.Answer()
                   MGlobals.bRegistered = True
                   f.CloseMenuItem.PerformClick()
                   MGlobals.bRegistered = False
                   App.Settings.Autosave = False
                   Assert.Null(MGlobals.MyModel)
               End Sub)
        Assert.Empty(UI.Unanswered)
        Assert.Contains("<Notes>Weekly loads</Notes>", File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub OpenWithChangesAsksOnceAndNoOpensTheFile()
        Dim path As String = OldModelFile("0.92")
        UI.Run(Sub()
                   App.Settings.Autosave = False
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
                   MGlobals.MyModel.ModelChanged = True
                   ' With a changed model, the open is expected to ask about saving once;
                   ' answering No discards the model and opens the chosen file.
                   UI.Answer(UI.ChooseFile(path), Sub(d) UI.Click(d, "No"))
                   f.tsbOpen.PerformClick()
                   Assert.Equal("Old", MGlobals.MyModel.Name)
               End Sub)
        Assert.Empty(UI.Unanswered)
    End Sub

    <Fact>
    Public Sub ExitWithChangesCancelKeepsWindowAndModel()
        UI.Run(Sub()
                   App.Settings.Autosave = False
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
                   MGlobals.MyModel.ModelChanged = True
                   UI.Answer(Sub(d) UI.Click(d, "Cancel"))
                   ' Cancelling the save question on exit must keep the window undisposed and the
                   ' model loaded.
                   f.ExitToolStripMenuItem.PerformClick()
                   Assert.False(f.IsDisposed)
                   Assert.NotNull(MGlobals.MyModel)
               End Sub)
    End Sub

    <Fact>
    Public Sub RecentModelsListFiveNewestFirstAndOpenOnClick()
        Dim folder As String = App.NewFolder()
        Dim paths As New List(Of String)
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", IO.Path.Combine(folder, "Sales0.kimball"))
                   MGlobals.bRegistered = True
                   ' Six Save As calls write Sales1 to Sales6. The menu keeps the five newest,
                   ' newest first with accelerators, so Sales1 drops off. Item 2, "&3 Sales4",
                   ' opens paths(3). The test expects that file, written on the fourth save, to
                   ' carry Version 4.
                   For i As Integer = 1 To 6
                       paths.Add(IO.Path.Combine(folder, "Sales" & i & ".kimball"))
                       UI.Answer(UI.ChooseFile(paths(i - 1)))
                       f.SaveModelAsToolStripMenuItem.PerformClick()
                   Next
                   MGlobals.bRegistered = False
                   Dim items As List(Of String) = f.mnuRecentModels.DropDownItems.Cast(Of ToolStripItem)().Select(Function(m) m.Text).ToList()
                   Assert.Equal({"&1 " & paths(5), "&2 " & paths(4), "&3 " & paths(3), "&4 " & paths(2), "&5 " & paths(1)}, items)
                   f.mnuRecentModels.DropDownItems(2).PerformClick()
                   Assert.Equal(paths(3), MGlobals.ModelPath)
                   Assert.Equal(4, CInt(MGlobals.MyModel.Version))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenLastModelOptionOpensSlotOneAtStart()
        Dim path As String = IO.Path.Combine(App.NewFolder(), "Sales.kimball")
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   App.NewModel(f, "Sales", path)
                   MGlobals.bRegistered = True
                   f.tsbSave.PerformClick()
               End Sub)
        ' The first run saves the model; the second restarts with OpenLastModel on and slot 1
        ' pointing at it.
        UI.Run(Sub()
                   MGlobals.bRegistered = False
                   App.Settings.OpenLastModel = True
                   App.Settings.LastModelPath1 = path
                   App.Restart()
                   ' The option is switched off only after Restart, whose startup has already read
                   ' it, so later tests start without it.
                   App.Settings.OpenLastModel = False
                   Assert.Equal("Sales", MGlobals.MyModel.Name)
                   Assert.Equal(path, MGlobals.ModelPath)
               End Sub)
    End Sub
End Class
