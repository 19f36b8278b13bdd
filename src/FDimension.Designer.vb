<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDimension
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
        Me.TabAttributes = New System.Windows.Forms.TabPage()
        Me.grdAttributes = New System.Windows.Forms.DataGridView()
        Me.AttributeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttributeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttributeDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttributeKey = New System.Windows.Forms.DataGridViewCheckBoxColumn()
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
        CType(Me.grdAttributes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabAttributes)
        Me.TabControl1.Controls.Add(Me.TabColumns)
        Me.TabControl1.Controls.Add(Me.TabNotes)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabIndex = 0
        '
        'TabAttributes
        '
        Me.TabAttributes.Controls.Add(Me.grdAttributes)
        Me.TabAttributes.Name = "TabAttributes"
        Me.TabAttributes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAttributes.TabIndex = 0
        Me.TabAttributes.Text = "Attributes"
        Me.TabAttributes.UseVisualStyleBackColor = True
        '
        'grdAttributes
        '
        Me.grdAttributes.AllowUserToResizeRows = False
        Me.grdAttributes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AttributeID, Me.AttributeName, Me.AttributeDescription, Me.AttributeKey})
        Me.grdAttributes.ContextMenuStrip = Me.mnuGrid
        Me.grdAttributes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAttributes.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grdAttributes.Name = "grdAttributes"
        Me.grdAttributes.RowHeadersVisible = False
        Me.grdAttributes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdAttributes.TabIndex = 0
        '
        'AttributeID
        '
        Me.AttributeID.HeaderText = "ID"
        Me.AttributeID.Name = "AttributeID"
        Me.AttributeID.ReadOnly = True
        Me.AttributeID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AttributeName
        '
        Me.AttributeName.HeaderText = "Attribute Name"
        Me.AttributeName.Name = "AttributeName"
        Me.AttributeName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AttributeName.Width = 200
        '
        'AttributeDescription
        '
        Me.AttributeDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.AttributeDescription.HeaderText = "Description"
        Me.AttributeDescription.Name = "AttributeDescription"
        Me.AttributeDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AttributeKey
        '
        Me.AttributeKey.HeaderText = "Key"
        Me.AttributeKey.Name = "AttributeKey"
        Me.AttributeKey.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AttributeKey.Width = 60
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
        'FDimension
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(878, 443)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FDimension"
        Me.Text = "Dimension"
        Me.TabControl1.ResumeLayout(False)
        CType(Me.grdAttributes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabAttributes As System.Windows.Forms.TabPage
    Friend WithEvents grdAttributes As System.Windows.Forms.DataGridView
    Friend WithEvents AttributeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttributeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttributeDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttributeKey As System.Windows.Forms.DataGridViewCheckBoxColumn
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
