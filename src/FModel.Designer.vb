<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FModel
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tabModel = New System.Windows.Forms.TabControl()
        Me.tabMetadata = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grdModel = New System.Windows.Forms.DataGridView()
        Me.MetadataType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModelMetadata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.RichTextBox()
        Me.tabDWSettings = New System.Windows.Forms.TabPage()
        Me.Panel2.SuspendLayout()
        Me.tabModel.SuspendLayout()
        Me.tabMetadata.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.grdModel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tabModel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(798, 393)
        Me.Panel2.TabIndex = 2
        '
        'tabModel
        '
        Me.tabModel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabModel.Controls.Add(Me.tabMetadata)
        Me.tabModel.Controls.Add(Me.tabDWSettings)
        Me.tabModel.Location = New System.Drawing.Point(0, 3)
        Me.tabModel.Name = "tabModel"
        Me.tabModel.SelectedIndex = 0
        Me.tabModel.Size = New System.Drawing.Size(798, 388)
        Me.tabModel.TabIndex = 7
        '
        'tabMetadata
        '
        Me.tabMetadata.Controls.Add(Me.SplitContainer1)
        Me.tabMetadata.Location = New System.Drawing.Point(4, 22)
        Me.tabMetadata.Name = "tabMetadata"
        Me.tabMetadata.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMetadata.Size = New System.Drawing.Size(790, 362)
        Me.tabMetadata.TabIndex = 0
        Me.tabMetadata.Text = "Model Settings"
        Me.tabMetadata.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grdModel)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtNotes)
        Me.SplitContainer1.Size = New System.Drawing.Size(784, 356)
        Me.SplitContainer1.SplitterDistance = 147
        Me.SplitContainer1.TabIndex = 9
        '
        'grdModel
        '
        Me.grdModel.AllowUserToAddRows = False
        Me.grdModel.AllowUserToDeleteRows = False
        Me.grdModel.AllowUserToResizeColumns = False
        Me.grdModel.AllowUserToResizeRows = False
        Me.grdModel.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdModel.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdModel.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdModel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdModel.ColumnHeadersVisible = False
        Me.grdModel.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MetadataType, Me.ModelMetadata})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdModel.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdModel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdModel.Location = New System.Drawing.Point(0, 0)
        Me.grdModel.MultiSelect = False
        Me.grdModel.Name = "grdModel"
        Me.grdModel.RowHeadersVisible = False
        Me.grdModel.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdModel.Size = New System.Drawing.Size(784, 147)
        Me.grdModel.TabIndex = 8
        '
        'MetadataType
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.MetadataType.DefaultCellStyle = DataGridViewCellStyle2
        Me.MetadataType.HeaderText = "Metadata Type"
        Me.MetadataType.Name = "MetadataType"
        Me.MetadataType.ReadOnly = True
        Me.MetadataType.Width = 5
        '
        'ModelMetadata
        '
        Me.ModelMetadata.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ModelMetadata.DefaultCellStyle = DataGridViewCellStyle3
        Me.ModelMetadata.HeaderText = "Model Metadata"
        Me.ModelMetadata.MaxInputLength = 4000
        Me.ModelMetadata.Name = "ModelMetadata"
        Me.ModelMetadata.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(0, 20)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(784, 186)
        Me.txtNotes.TabIndex = 9
        Me.txtNotes.Text = ""
        '
        'tabDWSettings
        '
        Me.tabDWSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabDWSettings.Name = "tabDWSettings"
        Me.tabDWSettings.Size = New System.Drawing.Size(790, 362)
        Me.tabDWSettings.TabIndex = 1
        Me.tabDWSettings.Text = "DW Settings"
        Me.tabDWSettings.UseVisualStyleBackColor = True
        '
        'FModel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(798, 393)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FModel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Model"
        Me.Panel2.ResumeLayout(False)
        Me.tabModel.ResumeLayout(False)
        Me.tabMetadata.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.grdModel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tabModel As System.Windows.Forms.TabControl
    Friend WithEvents tabMetadata As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grdModel As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.RichTextBox
    Friend WithEvents MetadataType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModelMetadata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tabDWSettings As System.Windows.Forms.TabPage
End Class
