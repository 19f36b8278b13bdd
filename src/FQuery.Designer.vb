<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FQuery
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FQuery))
        Me.SplitQueryResult = New System.Windows.Forms.SplitContainer()
        Me.tsQuery = New System.Windows.Forms.ToolStrip()
        Me.tsbQueryDBRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbDatasource = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbSplit11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbOpenQuery = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveQuery = New System.Windows.Forms.ToolStripButton()
        Me.tsbSplit10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExecute = New System.Windows.Forms.ToolStripButton()
        Me.tsbStopQuery = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbComment = New System.Windows.Forms.ToolStripButton()
        Me.tsbUncomment = New System.Windows.Forms.ToolStripButton()
        Me.tsbIndent = New System.Windows.Forms.ToolStripButton()
        Me.tsbOutdent = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNewQuery = New System.Windows.Forms.ToolStripButton()
        Me.txtQuery = New ICSharpCode.TextEditor.TextEditorControl()
        Me.QueryStatus = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssProgress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssConnectionStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssStopWatch = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tabQueryResults = New TD.SandDock.TabControl()
        Me.tabMessages = New TD.SandDock.TabPage()
        Me.lstMessages = New System.Windows.Forms.ListBox()
        CType(Me.SplitQueryResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitQueryResult.Panel1.SuspendLayout()
        Me.SplitQueryResult.Panel2.SuspendLayout()
        Me.SplitQueryResult.SuspendLayout()
        Me.tsQuery.SuspendLayout()
        Me.QueryStatus.SuspendLayout()
        Me.tabQueryResults.SuspendLayout()
        Me.tabMessages.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitQueryResult
        '
        Me.SplitQueryResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitQueryResult.Location = New System.Drawing.Point(0, 0)
        Me.SplitQueryResult.Name = "SplitQueryResult"
        Me.SplitQueryResult.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitQueryResult.Panel1
        '
        Me.SplitQueryResult.Panel1.Controls.Add(Me.tsQuery)
        Me.SplitQueryResult.Panel1.Controls.Add(Me.txtQuery)
        '
        'SplitQueryResult.Panel2
        '
        Me.SplitQueryResult.Panel2.Controls.Add(Me.QueryStatus)
        Me.SplitQueryResult.Panel2.Controls.Add(Me.tabQueryResults)
        Me.SplitQueryResult.Size = New System.Drawing.Size(528, 330)
        Me.SplitQueryResult.SplitterDistance = 165
        Me.SplitQueryResult.TabIndex = 1
        '
        'tsQuery
        '
        Me.tsQuery.AllowItemReorder = True
        Me.tsQuery.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbQueryDBRefresh, Me.tsbDatasource, Me.tsbSplit11, Me.tsbOpenQuery, Me.tsbSaveQuery, Me.tsbSplit10, Me.tsbExecute, Me.tsbStopQuery, Me.ToolStripSeparator1, Me.tsbComment, Me.tsbUncomment, Me.tsbIndent, Me.tsbOutdent, Me.ToolStripSeparator2, Me.tsbNewQuery})
        Me.tsQuery.Location = New System.Drawing.Point(0, 0)
        Me.tsQuery.Name = "tsQuery"
        Me.tsQuery.Size = New System.Drawing.Size(528, 25)
        Me.tsQuery.TabIndex = 23
        '
        'tsbQueryDBRefresh
        '
        Me.tsbQueryDBRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbQueryDBRefresh.Image = CType(resources.GetObject("tsbQueryDBRefresh.Image"), System.Drawing.Image)
        Me.tsbQueryDBRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbQueryDBRefresh.Name = "tsbQueryDBRefresh"
        Me.tsbQueryDBRefresh.Size = New System.Drawing.Size(23, 22)
        Me.tsbQueryDBRefresh.ToolTipText = "Connect to data source"
        '
        'tsbDatasource
        '
        Me.tsbDatasource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsbDatasource.DropDownWidth = 150
        Me.tsbDatasource.Name = "tsbDatasource"
        Me.tsbDatasource.Size = New System.Drawing.Size(250, 25)
        Me.tsbDatasource.ToolTipText = "Select database connection"
        '
        'tsbSplit11
        '
        Me.tsbSplit11.Name = "tsbSplit11"
        Me.tsbSplit11.Size = New System.Drawing.Size(6, 25)
        '
        'tsbOpenQuery
        '
        Me.tsbOpenQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpenQuery.Image = CType(resources.GetObject("tsbOpenQuery.Image"), System.Drawing.Image)
        Me.tsbOpenQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpenQuery.Name = "tsbOpenQuery"
        Me.tsbOpenQuery.Size = New System.Drawing.Size(23, 22)
        Me.tsbOpenQuery.Text = "ToolStripButton2"
        Me.tsbOpenQuery.ToolTipText = "Open query file"
        '
        'tsbSaveQuery
        '
        Me.tsbSaveQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveQuery.Image = CType(resources.GetObject("tsbSaveQuery.Image"), System.Drawing.Image)
        Me.tsbSaveQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveQuery.Name = "tsbSaveQuery"
        Me.tsbSaveQuery.Size = New System.Drawing.Size(23, 22)
        Me.tsbSaveQuery.ToolTipText = "Save Query as"
        '
        'tsbSplit10
        '
        Me.tsbSplit10.Name = "tsbSplit10"
        Me.tsbSplit10.Size = New System.Drawing.Size(6, 25)
        '
        'tsbExecute
        '
        Me.tsbExecute.Image = CType(resources.GetObject("tsbExecute.Image"), System.Drawing.Image)
        Me.tsbExecute.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExecute.Name = "tsbExecute"
        Me.tsbExecute.Size = New System.Drawing.Size(67, 22)
        Me.tsbExecute.Text = "Execute"
        '
        'tsbStopQuery
        '
        Me.tsbStopQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStopQuery.Enabled = False
        Me.tsbStopQuery.Image = CType(resources.GetObject("tsbStopQuery.Image"), System.Drawing.Image)
        Me.tsbStopQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStopQuery.Name = "tsbStopQuery"
        Me.tsbStopQuery.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbComment
        '
        Me.tsbComment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbComment.Image = CType(resources.GetObject("tsbComment.Image"), System.Drawing.Image)
        Me.tsbComment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbComment.Name = "tsbComment"
        Me.tsbComment.Size = New System.Drawing.Size(23, 22)
        Me.tsbComment.Text = "ToolStripButton2"
        Me.tsbComment.ToolTipText = "Comment"
        '
        'tsbUncomment
        '
        Me.tsbUncomment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUncomment.Image = CType(resources.GetObject("tsbUncomment.Image"), System.Drawing.Image)
        Me.tsbUncomment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUncomment.Name = "tsbUncomment"
        Me.tsbUncomment.Size = New System.Drawing.Size(23, 22)
        Me.tsbUncomment.ToolTipText = "Uncomment"
        '
        'tsbIndent
        '
        Me.tsbIndent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbIndent.Image = CType(resources.GetObject("tsbIndent.Image"), System.Drawing.Image)
        Me.tsbIndent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbIndent.Name = "tsbIndent"
        Me.tsbIndent.Size = New System.Drawing.Size(23, 22)
        Me.tsbIndent.ToolTipText = "Indent"
        '
        'tsbOutdent
        '
        Me.tsbOutdent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOutdent.Image = CType(resources.GetObject("tsbOutdent.Image"), System.Drawing.Image)
        Me.tsbOutdent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOutdent.Name = "tsbOutdent"
        Me.tsbOutdent.Size = New System.Drawing.Size(23, 20)
        Me.tsbOutdent.ToolTipText = "Outdent"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbNewQuery
        '
        Me.tsbNewQuery.Image = My.Resources.Resources.NewQuery
        Me.tsbNewQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewQuery.Name = "tsbNewQuery"
        Me.tsbNewQuery.Size = New System.Drawing.Size(86, 20)
        Me.tsbNewQuery.Text = "New Query"
        '
        'txtQuery
        '
        Me.txtQuery.AllowDrop = True
        Me.txtQuery.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuery.IsReadOnly = False
        Me.txtQuery.Location = New System.Drawing.Point(0, 28)
        Me.txtQuery.Name = "txtQuery"
        Me.txtQuery.ShowVRuler = False
        Me.txtQuery.Size = New System.Drawing.Size(528, 137)
        Me.txtQuery.TabIndex = 0
        '
        'QueryStatus
        '
        Me.QueryStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tssProgress, Me.tssConnectionStatus, Me.tssStopWatch})
        Me.QueryStatus.Location = New System.Drawing.Point(0, 139)
        Me.QueryStatus.Name = "QueryStatus"
        Me.QueryStatus.Size = New System.Drawing.Size(528, 22)
        Me.QueryStatus.TabIndex = 1
        Me.QueryStatus.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(232, 17)
        Me.tssProgress.Spring = True
        Me.tssProgress.Text = "Ready"
        Me.tssProgress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssConnectionStatus
        '
        Me.tssConnectionStatus.Name = "tssConnectionStatus"
        Me.tssConnectionStatus.Size = New System.Drawing.Size(232, 17)
        Me.tssConnectionStatus.Spring = True
        Me.tssConnectionStatus.Text = "No Connection"
        '
        'tssStopWatch
        '
        Me.tssStopWatch.Name = "tssStopWatch"
        Me.tssStopWatch.Size = New System.Drawing.Size(49, 17)
        Me.tssStopWatch.Text = "00:00:00"
        '
        'tabQueryResults
        '
        Me.tabQueryResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabQueryResults.Controls.Add(Me.tabMessages)
        Me.tabQueryResults.Location = New System.Drawing.Point(0, 0)
        Me.tabQueryResults.Name = "tabQueryResults"
        Me.tabQueryResults.Renderer = New TD.SandDock.Rendering.Office2003Renderer()
        Me.tabQueryResults.Size = New System.Drawing.Size(528, 140)
        Me.tabQueryResults.TabIndex = 0
        '
        'tabMessages
        '
        Me.tabMessages.Controls.Add(Me.lstMessages)
        Me.tabMessages.Location = New System.Drawing.Point(4, 32)
        Me.tabMessages.Name = "tabMessages"
        Me.tabMessages.Size = New System.Drawing.Size(520, 104)
        Me.tabMessages.TabIndex = 0
        Me.tabMessages.Text = "Messages"
        '
        'lstMessages
        '
        Me.lstMessages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMessages.FormattingEnabled = True
        Me.lstMessages.Location = New System.Drawing.Point(0, 0)
        Me.lstMessages.Name = "lstMessages"
        Me.lstMessages.Size = New System.Drawing.Size(520, 104)
        Me.lstMessages.TabIndex = 0
        '
        'FQuery
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ClientSize = New System.Drawing.Size(528, 330)
        Me.Controls.Add(Me.SplitQueryResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FQuery"
        Me.Text = "New Query"
        Me.SplitQueryResult.Panel1.ResumeLayout(False)
        Me.SplitQueryResult.Panel1.PerformLayout()
        Me.SplitQueryResult.Panel2.ResumeLayout(False)
        Me.SplitQueryResult.Panel2.PerformLayout()
        CType(Me.SplitQueryResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitQueryResult.ResumeLayout(False)
        Me.tsQuery.ResumeLayout(False)
        Me.tsQuery.PerformLayout()
        Me.QueryStatus.ResumeLayout(False)
        Me.QueryStatus.PerformLayout()
        Me.tabQueryResults.ResumeLayout(False)
        Me.tabMessages.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtQuery As ICSharpCode.TextEditor.TextEditorControl
    Friend WithEvents SplitQueryResult As System.Windows.Forms.SplitContainer
    Friend WithEvents tabQueryResults As TD.SandDock.TabControl
    Friend WithEvents tsQuery As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSplit11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNewQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOpenQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSplit10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExecute As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbComment As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUncomment As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbIndent As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOutdent As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbQueryDBRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDatasource As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents QueryStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssConnectionStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssStopWatch As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbStopQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabMessages As TD.SandDock.TabPage
    Friend WithEvents lstMessages As System.Windows.Forms.ListBox

End Class
