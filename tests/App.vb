Imports DModeller

''' <summary>
''' Starts and restarts the program's main window on the UI thread, as the program's start does.
''' </summary>
Friend Module App
    Private current As FModeller

    Public ReadOnly Property Settings As DModeller.My.MySettings
        Get
            Return DModeller.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Closes the open main window, with no model so that nothing prompts, and shows the program's
    ''' main form anew. The version seen last is set to this one unless a test wants a first run.
    ''' </summary>
    Public Function Restart(Optional ByVal firstRun As Boolean = False) As FModeller
        If current IsNot Nothing AndAlso Not current.IsDisposed Then
            MGlobals.MyModel = Nothing
            current.Close()
        End If
        MGlobals.DatabaseConnections.Clear()
        Settings.LastVersionRun = If(firstRun, "", DModeller.My.MyProject.Application.Info.Version.ToString)
        current = DModeller.My.MyProject.Forms.FModeller
        current.Show()
        Return current
    End Function

    Public Function Documents(ByVal f As FModeller) As List(Of String)
        Dim names As New List(Of String)
        For Each d As TD.SandDock.DockControl In f.DocMgr.GetDockControls(TD.SandDock.DockSituation.Document)
            names.Add(d.TabText)
        Next
        Return names
    End Function
End Module
