<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FOptions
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Environment")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logical Model")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dimension Audit Columns")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Fact Audit Columns")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Physical Model", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4})
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Appearance")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.treeOptions = New System.Windows.Forms.TreeView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtProjectPath = New System.Windows.Forms.TextBox()
        Me.btnProjectPath = New System.Windows.Forms.Button()
        Me.chkOpenLastModel = New System.Windows.Forms.CheckBox()
        Me.chkAutosave = New System.Windows.Forms.CheckBox()
        Me.chkShowGUID = New System.Windows.Forms.CheckBox()
        Me.chkAutoExpand = New System.Windows.Forms.CheckBox()
        Me.chkShowColumnMetadata = New System.Windows.Forms.CheckBox()
        Me.pnlDimAudit = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnDimAuditReset = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdDimensionColumns = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlEnvironment = New System.Windows.Forms.Panel()
        Me.pnlFactAudit = New System.Windows.Forms.Panel()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnFactAuditReset = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grdColumnFacts = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlAppearance = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cboRenderer = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlDimAudit.SuspendLayout()
        CType(Me.grdDimensionColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEnvironment.SuspendLayout()
        Me.pnlFactAudit.SuspendLayout()
        CType(Me.grdColumnFacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAppearance.SuspendLayout()
        Me.SuspendLayout()
        '
        'treeOptions
        '
        Me.treeOptions.Location = New System.Drawing.Point(3, 3)
        Me.treeOptions.Name = "treeOptions"
        TreeNode1.Name = "Environment"
        TreeNode1.Text = "Environment"
        TreeNode2.Name = "Logical"
        TreeNode2.Text = "Logical Model"
        TreeNode3.Name = "DimAudit"
        TreeNode3.Text = "Dimension Audit Columns"
        TreeNode4.Name = "FactAudit"
        TreeNode4.Text = "Fact Audit Columns"
        TreeNode5.Name = "Physical"
        TreeNode5.Text = "Physical Model"
        TreeNode6.Name = "Appearance"
        TreeNode6.Text = "Appearance"
        Me.treeOptions.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode5, TreeNode6})
        Me.treeOptions.Size = New System.Drawing.Size(181, 302)
        Me.treeOptions.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(443, 316)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Projects location:"
        '
        'txtProjectPath
        '
        Me.txtProjectPath.Location = New System.Drawing.Point(8, 23)
        Me.txtProjectPath.Multiline = True
        Me.txtProjectPath.Name = "txtProjectPath"
        Me.txtProjectPath.Size = New System.Drawing.Size(317, 36)
        Me.txtProjectPath.TabIndex = 3
        '
        'btnProjectPath
        '
        Me.btnProjectPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProjectPath.Location = New System.Drawing.Point(331, 23)
        Me.btnProjectPath.Name = "btnProjectPath"
        Me.btnProjectPath.Size = New System.Drawing.Size(25, 20)
        Me.btnProjectPath.TabIndex = 4
        Me.btnProjectPath.Text = "..."
        Me.btnProjectPath.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnProjectPath.UseVisualStyleBackColor = True
        '
        'chkOpenLastModel
        '
        Me.chkOpenLastModel.AutoSize = True
        Me.chkOpenLastModel.Location = New System.Drawing.Point(8, 88)
        Me.chkOpenLastModel.Name = "chkOpenLastModel"
        Me.chkOpenLastModel.Size = New System.Drawing.Size(149, 17)
        Me.chkOpenLastModel.TabIndex = 5
        Me.chkOpenLastModel.Text = "Open last model at startup"
        Me.chkOpenLastModel.UseVisualStyleBackColor = True
        '
        'chkAutosave
        '
        Me.chkAutosave.AutoSize = True
        Me.chkAutosave.Location = New System.Drawing.Point(8, 65)
        Me.chkAutosave.Name = "chkAutosave"
        Me.chkAutosave.Size = New System.Drawing.Size(176, 17)
        Me.chkAutosave.TabIndex = 6
        Me.chkAutosave.Text = "Autosave model on close or exit"
        Me.chkAutosave.UseVisualStyleBackColor = True
        '
        'chkShowGUID
        '
        Me.chkShowGUID.AutoSize = True
        Me.chkShowGUID.Checked = True
        Me.chkShowGUID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowGUID.Location = New System.Drawing.Point(8, 111)
        Me.chkShowGUID.Name = "chkShowGUID"
        Me.chkShowGUID.Size = New System.Drawing.Size(136, 17)
        Me.chkShowGUID.TabIndex = 7
        Me.chkShowGUID.Text = "Show item ID's on grids"
        Me.chkShowGUID.UseVisualStyleBackColor = True
        '
        'chkAutoExpand
        '
        Me.chkAutoExpand.AutoSize = True
        Me.chkAutoExpand.Checked = True
        Me.chkAutoExpand.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoExpand.Location = New System.Drawing.Point(8, 134)
        Me.chkAutoExpand.Name = "chkAutoExpand"
        Me.chkAutoExpand.Size = New System.Drawing.Size(158, 17)
        Me.chkAutoExpand.TabIndex = 8
        Me.chkAutoExpand.Text = "Auto expand nodes on click"
        Me.chkAutoExpand.UseVisualStyleBackColor = True
        '
        'chkShowColumnMetadata
        '
        Me.chkShowColumnMetadata.AutoSize = True
        Me.chkShowColumnMetadata.Enabled = False
        Me.chkShowColumnMetadata.Location = New System.Drawing.Point(8, 157)
        Me.chkShowColumnMetadata.Name = "chkShowColumnMetadata"
        Me.chkShowColumnMetadata.Size = New System.Drawing.Size(235, 17)
        Me.chkShowColumnMetadata.TabIndex = 9
        Me.chkShowColumnMetadata.Text = "Show column metadata in database explorer"
        Me.chkShowColumnMetadata.UseVisualStyleBackColor = True
        '
        'pnlDimAudit
        '
        Me.pnlDimAudit.Controls.Add(Me.CheckBox1)
        Me.pnlDimAudit.Controls.Add(Me.Label5)
        Me.pnlDimAudit.Controls.Add(Me.btnDimAuditReset)
        Me.pnlDimAudit.Controls.Add(Me.Label2)
        Me.pnlDimAudit.Controls.Add(Me.grdDimensionColumns)
        Me.pnlDimAudit.Location = New System.Drawing.Point(187, 5)
        Me.pnlDimAudit.Name = "pnlDimAudit"
        Me.pnlDimAudit.Size = New System.Drawing.Size(392, 302)
        Me.pnlDimAudit.TabIndex = 10
        Me.pnlDimAudit.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(8, 238)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(204, 17)
        Me.CheckBox1.TabIndex = 18
        Me.CheckBox1.Text = "Surrogate keys will be auto-generated"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 206)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(287, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Note: audit columns will be appended to tables in this order."
        '
        'btnDimAuditReset
        '
        Me.btnDimAuditReset.Location = New System.Drawing.Point(331, 206)
        Me.btnDimAuditReset.Name = "btnDimAuditReset"
        Me.btnDimAuditReset.Size = New System.Drawing.Size(51, 23)
        Me.btnDimAuditReset.TabIndex = 13
        Me.btnDimAuditReset.Text = "Reset"
        Me.btnDimAuditReset.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(230, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Default DW audit columns for dimension tables:"
        '
        'grdDimensionColumns
        '
        Me.grdDimensionColumns.AllowDrop = True
        Me.grdDimensionColumns.AllowUserToResizeRows = False
        Me.grdDimensionColumns.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDimensionColumns.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdDimensionColumns.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.grdDimensionColumns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDimensionColumns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataType})
        ' Set once the columns are in: Mono's grid fails to size an empty new row while they are added.
        Me.grdDimensionColumns.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdDimensionColumns.Location = New System.Drawing.Point(8, 29)
        Me.grdDimensionColumns.Name = "grdDimensionColumns"
        Me.grdDimensionColumns.RowHeadersVisible = False
        Me.grdDimensionColumns.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDimensionColumns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDimensionColumns.Size = New System.Drawing.Size(374, 171)
        Me.grdDimensionColumns.TabIndex = 9
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn2.HeaderText = "Column Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataType
        '
        Me.DataType.HeaderText = "DataType"
        Me.DataType.Name = "DataType"
        Me.DataType.Width = 79
        '
        'pnlEnvironment
        '
        Me.pnlEnvironment.Controls.Add(Me.Label1)
        Me.pnlEnvironment.Controls.Add(Me.txtProjectPath)
        Me.pnlEnvironment.Controls.Add(Me.chkShowColumnMetadata)
        Me.pnlEnvironment.Controls.Add(Me.btnProjectPath)
        Me.pnlEnvironment.Controls.Add(Me.chkAutoExpand)
        Me.pnlEnvironment.Controls.Add(Me.chkOpenLastModel)
        Me.pnlEnvironment.Controls.Add(Me.chkShowGUID)
        Me.pnlEnvironment.Controls.Add(Me.chkAutosave)
        Me.pnlEnvironment.Location = New System.Drawing.Point(187, 3)
        Me.pnlEnvironment.Name = "pnlEnvironment"
        Me.pnlEnvironment.Size = New System.Drawing.Size(392, 302)
        Me.pnlEnvironment.TabIndex = 11
        '
        'pnlFactAudit
        '
        Me.pnlFactAudit.Controls.Add(Me.CheckBox2)
        Me.pnlFactAudit.Controls.Add(Me.Label4)
        Me.pnlFactAudit.Controls.Add(Me.btnFactAuditReset)
        Me.pnlFactAudit.Controls.Add(Me.Label3)
        Me.pnlFactAudit.Controls.Add(Me.grdColumnFacts)
        Me.pnlFactAudit.Location = New System.Drawing.Point(189, 5)
        Me.pnlFactAudit.Name = "pnlFactAudit"
        Me.pnlFactAudit.Size = New System.Drawing.Size(390, 305)
        Me.pnlFactAudit.TabIndex = 12
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(6, 238)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(204, 17)
        Me.CheckBox2.TabIndex = 19
        Me.CheckBox2.Text = "Surrogate keys will be auto-generated"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 206)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(308, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Note: audit columns will be appended to fact tables in this order."
        '
        'btnFactAuditReset
        '
        Me.btnFactAuditReset.Location = New System.Drawing.Point(329, 206)
        Me.btnFactAuditReset.Name = "btnFactAuditReset"
        Me.btnFactAuditReset.Size = New System.Drawing.Size(51, 23)
        Me.btnFactAuditReset.TabIndex = 15
        Me.btnFactAuditReset.Text = "Reset"
        Me.btnFactAuditReset.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(201, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Default DW audit columns for fact tables:"
        '
        'grdColumnFacts
        '
        Me.grdColumnFacts.AllowDrop = True
        Me.grdColumnFacts.AllowUserToResizeRows = False
        Me.grdColumnFacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdColumnFacts.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdColumnFacts.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.grdColumnFacts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdColumnFacts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        ' Set once the columns are in: Mono's grid fails to size an empty new row while they are added.
        Me.grdColumnFacts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdColumnFacts.Location = New System.Drawing.Point(6, 28)
        Me.grdColumnFacts.Name = "grdColumnFacts"
        Me.grdColumnFacts.RowHeadersVisible = False
        Me.grdColumnFacts.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdColumnFacts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdColumnFacts.Size = New System.Drawing.Size(374, 172)
        Me.grdColumnFacts.TabIndex = 13
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn4.HeaderText = "Column Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "DataType"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 79
        '
        'pnlAppearance
        '
        Me.pnlAppearance.Controls.Add(Me.cboRenderer)
        Me.pnlAppearance.Controls.Add(Me.Button1)
        Me.pnlAppearance.Controls.Add(Me.Label6)
        Me.pnlAppearance.Location = New System.Drawing.Point(185, 6)
        Me.pnlAppearance.Name = "pnlAppearance"
        Me.pnlAppearance.Size = New System.Drawing.Size(392, 302)
        Me.pnlAppearance.TabIndex = 21
        Me.pnlAppearance.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(177, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Select layout renderer look and feel:"
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button1.Location = New System.Drawing.Point(275, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Apply"
        '
        'cboRenderer
        '
        Me.cboRenderer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRenderer.FormattingEnabled = True
        Me.cboRenderer.Items.AddRange(New Object() {"Visual Studio 2003", "Office 2003 - Luna Blue", "Office 2003 -Luna Silver", "Office 2003 -Luna Olive", "Office 2003 - Classic", "Visual Studio 2005 - Luna Blue", "Visual Studio 2005 - Luna Silver", "Visual Studio 2005 - Luna Olive", "Visual Studio 2005 - Classic", "Office 2007 - Blue", "Office 2007 - Black", "Office 2007 - Silver"})
        Me.cboRenderer.Location = New System.Drawing.Point(18, 28)
        Me.cboRenderer.Name = "cboRenderer"
        Me.cboRenderer.Size = New System.Drawing.Size(251, 21)
        Me.cboRenderer.TabIndex = 4
        '
        'FOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(591, 347)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlAppearance)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.treeOptions)
        Me.Controls.Add(Me.pnlDimAudit)
        Me.Controls.Add(Me.pnlFactAudit)
        Me.Controls.Add(Me.pnlEnvironment)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlDimAudit.ResumeLayout(False)
        Me.pnlDimAudit.PerformLayout()
        CType(Me.grdDimensionColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEnvironment.ResumeLayout(False)
        Me.pnlEnvironment.PerformLayout()
        Me.pnlFactAudit.ResumeLayout(False)
        Me.pnlFactAudit.PerformLayout()
        CType(Me.grdColumnFacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAppearance.ResumeLayout(False)
        Me.pnlAppearance.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents treeOptions As System.Windows.Forms.TreeView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProjectPath As System.Windows.Forms.TextBox
    Friend WithEvents btnProjectPath As System.Windows.Forms.Button
    Friend WithEvents chkOpenLastModel As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutosave As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowGUID As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoExpand As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowColumnMetadata As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDimAudit As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdDimensionColumns As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDimAuditReset As System.Windows.Forms.Button
    Friend WithEvents pnlEnvironment As System.Windows.Forms.Panel
    Friend WithEvents pnlFactAudit As System.Windows.Forms.Panel
    Friend WithEvents btnFactAuditReset As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grdColumnFacts As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents pnlAppearance As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cboRenderer As System.Windows.Forms.ComboBox

End Class
