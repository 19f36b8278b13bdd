Imports DModeller

''' <summary>
''' Tests startup and the main window's lasting state: first-run and later-run documents, options
''' saved with OK, the View toggles, a menu shortcut, the saved window bounds, and the help file's
''' presence. Each test begins from App.Restart, and settings are read back with a fresh MySettings.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstRunOpensMainWindowWithWhatsNew()
        ' Mono's help viewer is missing, and it says so in a message box.
        UI.Answer(UI.Ok())
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart(firstRun:=True)
                   Assert.Equal("Dimensional Modeler (Unregistered)", f.Text)
                   Assert.Equal("Models", f.treeExplorer.Nodes(0).Text)
                   Assert.Equal("Ready", f.tssStatus.Text)
                   Assert.Contains("What's New", App.Documents(f))
                   ' The first run records the running version as the last version run. The
                   ' following test's plain restart then opens no What's New page.
                   Assert.Equal(App.Settings.LastVersionRun, DModeller.My.MyProject.Application.Info.Version.ToString)
               End Sub)
        Assert.Empty(UI.Unanswered)
    End Sub

    <Fact>
    Public Sub LaterRunOpensNoWhatsNew()
        UI.Answer()
        UI.Run(Sub() Assert.DoesNotContain("What's New", App.Documents(App.Restart())))
        Assert.Empty(UI.Unanswered)
    End Sub

    <Fact>
    Public Sub OptionsSavedWithOkSurviveRestart()
        UI.Answer(Sub(d)
                      Dim o As FOptions = CType(d, FOptions)
                      o.chkShowGUID.Checked = True
                      ' The first child of the third options node is selected before its reset
                      ' button and grid are used.
                      o.treeOptions.SelectedNode = o.treeOptions.Nodes(2).Nodes(0)
                      o.btnDimAuditReset.PerformClick()
                      o.grdDimensionColumns.Item(1, 0).Value = "bigint"
                      o.OK_Button.PerformClick()
                  End Sub)
        UI.Run(Sub()
                   ' The settings are changed beforehand. The saved values can then only come from
                   ' the dialog's changes, confirmed with OK.
                   App.Settings.ShowGUIDS = False
                   App.Settings.DimAuditColumns(0) = "Other|bit"
                   App.Restart().OptionsToolStripMenuItem.PerformClick()
               End Sub)
        Dim saved As New DModeller.My.MySettings()
        saved.Reload()
        Assert.True(saved.ShowGUIDS)
        ' Reset replaced "Other|bit" with the six ETL defaults, and the grid edit then changed
        ' only the first type, to bigint.
        Assert.Equal({"ETL_ID|bigint", "ETL_StartDate|int", "ETL_EndDate|int", "ETL_UpdatedBy|varchar(20)", "ETL_RowChangeReason|varchar(20)", "ETL_ETLDate|datetime"}, saved.DimAuditColumns.Cast(Of String)().ToArray())
        ' Reloading brings the shared settings object in line with what the OK button saved.
        UI.Run(Sub() App.Settings.Reload())
    End Sub

    <Fact>
    Public Sub ViewMenuHidesAndShowsToolbarAndStatusBar()
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   f.ToolBarToolStripMenuItem.PerformClick()
                   f.StatusBarToolStripMenuItem.PerformClick()
                   Assert.False(f.tsModel.Visible)
                   Assert.False(f.StatusStrip.Visible)
                   f.ToolBarToolStripMenuItem.PerformClick()
                   f.StatusBarToolStripMenuItem.PerformClick()
                   Assert.True(f.tsModel.Visible)
                   Assert.True(f.StatusStrip.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub MenuShortcutKeyReachesItsMenuItem()
        Dim wizard As Boolean
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   UI.Answer(Sub(d)
                                 wizard = TypeOf d Is FNewWizard
                                 UI.Click(d, "Cancel")
                             End Sub)
                   ' &H100 is the Windows key-down message code, carrying Keys.N for the main
                   ' window's handle.
                   Dim keyN As Message = Message.Create(f.Handle, &H100, New IntPtr(Keys.N), IntPtr.Zero)
                   ' ProcessCmdKey is protected, so it is reached through reflection, with
                   ' Control+N as the key data. True means a menu item took the shortcut.
                   Dim handled As Object = GetType(Form).GetMethod("ProcessCmdKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {keyN, Keys.Control Or Keys.N})
                   Assert.True(CBool(handled))
               End Sub)
        Assert.True(wizard)
    End Sub

    <Fact>
    Public Sub ExitKeepsSizeAndPlaceForNextStart()
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   f.SetBounds(40, 30, 700, 500)
                   f.ExitToolStripMenuItem.PerformClick()
                   Assert.True(f.IsDisposed)
                   Dim again As FModeller = App.Restart()
                   ' Exit must store the window's exact bounds, and the next restart must apply
                   ' them.
                   Assert.Equal(New Drawing.Rectangle(40, 30, 700, 500), again.Bounds)
               End Sub)
    End Sub

    <Fact>
    Public Sub CompiledHelpFileLiesBesideTheProgram()
        ' CodeBase is a file URI. LocalPath turns it into a path to the folder holding the
        ' program.
        Dim folder As String = IO.Path.GetDirectoryName(New Uri(GetType(FModeller).Assembly.CodeBase).LocalPath)
        Dim start(3) As Byte
        Using help As IO.FileStream = IO.File.OpenRead(IO.Path.Combine(folder, "help", "DModeller.chm"))
            help.Read(start, 0, 4)
        End Using
        ' The help file must start with the four ASCII characters "ITSF".
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(start))
    End Sub
End Class
