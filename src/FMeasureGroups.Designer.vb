<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMeasureGroups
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdMeasureGroups = New System.Windows.Forms.DataGridView()
        Me.MeasureGroupID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MeasureGroupName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MeasureGroupType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dimensions = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuMeasureGroup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        CType(Me.grdMeasureGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMeasureGroup.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdMeasureGroups
        '
        Me.grdMeasureGroups.AllowDrop = True
        Me.grdMeasureGroups.AllowUserToResizeRows = False
        Me.grdMeasureGroups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMeasureGroups.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdMeasureGroups.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.grdMeasureGroups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdMeasureGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MeasureGroupID, Me.MeasureGroupName, Me.MeasureGroupType, Me.Description, Me.Dimensions})
        Me.grdMeasureGroups.ContextMenuStrip = Me.mnuMeasureGroup
        Me.grdMeasureGroups.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grdMeasureGroups.Location = New System.Drawing.Point(45, 6)
        Me.grdMeasureGroups.Name = "grdMeasureGroups"
        Me.grdMeasureGroups.RowHeadersVisible = False
        Me.grdMeasureGroups.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMeasureGroups.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMeasureGroups.Size = New System.Drawing.Size(817, 403)
        Me.grdMeasureGroups.TabIndex = 0
        '
        'MeasureGroupID
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MeasureGroupID.DefaultCellStyle = DataGridViewCellStyle1
        Me.MeasureGroupID.HeaderText = "ID"
        Me.MeasureGroupID.Name = "MeasureGroupID"
        Me.MeasureGroupID.ReadOnly = True
        Me.MeasureGroupID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MeasureGroupName
        '
        Me.MeasureGroupName.HeaderText = "Measure Group Name"
        Me.MeasureGroupName.MaxInputLength = 100
        Me.MeasureGroupName.Name = "MeasureGroupName"
        Me.MeasureGroupName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MeasureGroupName.Width = 200
        '
        'MeasureGroupType
        '
        Me.MeasureGroupType.HeaderText = "Type"
        Me.MeasureGroupType.Items.AddRange(New Object() {"Standard", "Aggregate"})
        Me.MeasureGroupType.Name = "MeasureGroupType"
        Me.MeasureGroupType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MeasureGroupType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Description
        '
        Me.Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Description.HeaderText = "Description of Grain"
        Me.Description.MaxInputLength = 255
        Me.Description.Name = "Description"
        Me.Description.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Dimensions
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dimensions.DefaultCellStyle = DataGridViewCellStyle2
        Me.Dimensions.HeaderText = "Dimensions"
        Me.Dimensions.Name = "Dimensions"
        Me.Dimensions.ReadOnly = True
        Me.Dimensions.Width = 250
        '
        'mnuMeasureGroup
        '
        Me.mnuMeasureGroup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.mnuMeasureGroup.Name = "ContextMenuStrip1"
        Me.mnuMeasureGroup.Size = New System.Drawing.Size(188, 48)
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.InsertToolStripMenuItem.Text = "Insert Measure Group"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(6, 115)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(33, 23)
        Me.btnDelete.TabIndex = 13
        Me.btnDelete.Text = "-"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(6, 86)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(33, 23)
        Me.btnInsert.TabIndex = 12
        Me.btnInsert.Text = "+"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(6, 57)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(33, 23)
        Me.btnDown.TabIndex = 11
        Me.btnDown.Text = "Dn"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(6, 28)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(33, 23)
        Me.btnUp.TabIndex = 10
        Me.btnUp.Text = "Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(878, 443)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grdMeasureGroups)
        Me.TabPage1.Controls.Add(Me.btnDelete)
        Me.TabPage1.Controls.Add(Me.btnInsert)
        Me.TabPage1.Controls.Add(Me.btnUp)
        Me.TabPage1.Controls.Add(Me.btnDown)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(870, 417)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Measure Groups"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'FMeasureGroups
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(878, 443)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FMeasureGroups"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Measure Groups"
        CType(Me.grdMeasureGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMeasureGroup.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdMeasureGroups As System.Windows.Forms.DataGridView
    Friend WithEvents mnuMeasureGroup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeasureGroupID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MeasureGroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MeasureGroupType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dimensions As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
End Class
