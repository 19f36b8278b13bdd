<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMeasureGroup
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabFacts = New System.Windows.Forms.TabPage()
        Me.grdFacts = New System.Windows.Forms.DataGridView()
        Me.FactID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FactName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FactType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FactDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabColumns = New System.Windows.Forms.TabPage()
        Me.grdColumns = New System.Windows.Forms.DataGridView()
        Me.ColumnID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnNullable = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnAttribute = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabNotes = New System.Windows.Forms.TabPage()
        Me.txtNotes = New System.Windows.Forms.RichTextBox()
        Me.mnuGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        CType(Me.grdFacts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabFacts)
        Me.TabControl1.Controls.Add(Me.TabColumns)
        Me.TabControl1.Controls.Add(Me.TabNotes)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabIndex = 0
        '
        'TabFacts
        '
        Me.TabFacts.Controls.Add(Me.grdFacts)
        Me.TabFacts.Name = "TabFacts"
        Me.TabFacts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFacts.TabIndex = 0
        Me.TabFacts.Text = "Facts"
        Me.TabFacts.UseVisualStyleBackColor = True
        '
        'grdFacts
        '
        Me.grdFacts.AllowUserToResizeRows = False
        Me.grdFacts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FactID, Me.FactName, Me.FactType, Me.FactDescription})
        Me.grdFacts.ContextMenuStrip = Me.mnuGrid
        Me.grdFacts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdFacts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grdFacts.Name = "grdFacts"
        Me.grdFacts.RowHeadersVisible = False
        Me.grdFacts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdFacts.TabIndex = 0
        '
        'FactID
        '
        Me.FactID.HeaderText = "ID"
        Me.FactID.Name = "FactID"
        Me.FactID.ReadOnly = True
        Me.FactID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FactName
        '
        Me.FactName.HeaderText = "Fact Name"
        Me.FactName.Name = "FactName"
        Me.FactName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.FactName.Width = 200
        '
        'FactType
        '
        Me.FactType.HeaderText = "Type"
        Me.FactType.Name = "FactType"
        Me.FactType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.FactType.Width = 200
        '
        'FactDescription
        '
        Me.FactDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FactDescription.HeaderText = "Description"
        Me.FactDescription.Name = "FactDescription"
        Me.FactDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabColumns
        '
        Me.TabColumns.Controls.Add(Me.grdColumns)
        Me.TabColumns.Name = "TabColumns"
        Me.TabColumns.Padding = New System.Windows.Forms.Padding(3)
        Me.TabColumns.TabIndex = 1
        Me.TabColumns.Text = "Columns"
        Me.TabColumns.UseVisualStyleBackColor = True
        '
        'grdColumns
        '
        Me.grdColumns.AllowUserToResizeRows = False
        Me.grdColumns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnID, Me.ColumnName, Me.DataType, Me.ColumnNullable, Me.ColumnAttribute})
        Me.grdColumns.ContextMenuStrip = Me.mnuGrid
        Me.grdColumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdColumns.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grdColumns.Name = "grdColumns"
        Me.grdColumns.RowHeadersVisible = False
        Me.grdColumns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdColumns.TabIndex = 0
        '
        'ColumnID
        '
        Me.ColumnID.HeaderText = "ID"
        Me.ColumnID.Name = "ColumnID"
        Me.ColumnID.ReadOnly = True
        Me.ColumnID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnName
        '
        Me.ColumnName.HeaderText = "Column Name"
        Me.ColumnName.Name = "ColumnName"
        Me.ColumnName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnName.Width = 200
        '
        'DataType
        '
        Me.DataType.HeaderText = "Data Type"
        Me.DataType.Name = "DataType"
        Me.DataType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataType.Width = 200
        '
        'ColumnNullable
        '
        Me.ColumnNullable.HeaderText = "Nullable"
        Me.ColumnNullable.Name = "ColumnNullable"
        Me.ColumnNullable.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnNullable.Width = 60
        '
        'ColumnAttribute
        '
        Me.ColumnAttribute.HeaderText = "Attribute"
        Me.ColumnAttribute.Name = "ColumnAttribute"
        Me.ColumnAttribute.ReadOnly = True
        Me.ColumnAttribute.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabNotes
        '
        Me.TabNotes.Controls.Add(Me.txtNotes)
        Me.TabNotes.Name = "TabNotes"
        Me.TabNotes.TabIndex = 2
        Me.TabNotes.Text = "Notes"
        Me.TabNotes.UseVisualStyleBackColor = True
        '
        'txtNotes
        '
        Me.txtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.TabIndex = 0
        Me.txtNotes.Text = ""
        '
        'mnuGrid
        '
        Me.mnuGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.mnuGrid.Name = "mnuGrid"
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Text = "Insert"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'FMeasureGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(878, 443)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FMeasureGroup"
        Me.Text = "Measure Group"
        Me.TabControl1.ResumeLayout(False)
        CType(Me.grdFacts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabFacts As System.Windows.Forms.TabPage
    Friend WithEvents grdFacts As System.Windows.Forms.DataGridView
    Friend WithEvents FactID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FactName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FactType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FactDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabColumns As System.Windows.Forms.TabPage
    Friend WithEvents grdColumns As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnNullable As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnAttribute As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabNotes As System.Windows.Forms.TabPage
    Friend WithEvents txtNotes As System.Windows.Forms.RichTextBox
    Friend WithEvents mnuGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
