<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSubjectArea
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblAnalysisArea = New System.Windows.Forms.Label()
        Me.txtAnalysisArea = New System.Windows.Forms.TextBox()
        Me.lblMeasureGroups = New System.Windows.Forms.Label()
        Me.grdMeasureGroups = New System.Windows.Forms.DataGridView()
        Me.Used = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MeasureGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.RichTextBox()
        CType(Me.grdMeasureGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(68, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Subject Area"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(110, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(300, 20)
        Me.txtName.TabIndex = 1
        '
        'lblAnalysisArea
        '
        Me.lblAnalysisArea.AutoSize = True
        Me.lblAnalysisArea.Location = New System.Drawing.Point(12, 41)
        Me.lblAnalysisArea.Name = "lblAnalysisArea"
        Me.lblAnalysisArea.Size = New System.Drawing.Size(70, 13)
        Me.lblAnalysisArea.TabIndex = 2
        Me.lblAnalysisArea.Text = "Analysis Area"
        '
        'txtAnalysisArea
        '
        Me.txtAnalysisArea.Location = New System.Drawing.Point(110, 38)
        Me.txtAnalysisArea.Name = "txtAnalysisArea"
        Me.txtAnalysisArea.Size = New System.Drawing.Size(300, 20)
        Me.txtAnalysisArea.TabIndex = 3
        '
        'lblMeasureGroups
        '
        Me.lblMeasureGroups.AutoSize = True
        Me.lblMeasureGroups.Location = New System.Drawing.Point(12, 67)
        Me.lblMeasureGroups.Name = "lblMeasureGroups"
        Me.lblMeasureGroups.Size = New System.Drawing.Size(85, 13)
        Me.lblMeasureGroups.TabIndex = 4
        Me.lblMeasureGroups.Text = "Measure Groups"
        '
        'grdMeasureGroups
        '
        Me.grdMeasureGroups.AllowUserToAddRows = False
        Me.grdMeasureGroups.AllowUserToDeleteRows = False
        Me.grdMeasureGroups.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMeasureGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Used, Me.MeasureGroup})
        Me.grdMeasureGroups.Location = New System.Drawing.Point(110, 64)
        Me.grdMeasureGroups.Name = "grdMeasureGroups"
        Me.grdMeasureGroups.RowHeadersVisible = False
        Me.grdMeasureGroups.Size = New System.Drawing.Size(500, 200)
        Me.grdMeasureGroups.TabIndex = 5
        '
        'Used
        '
        Me.Used.HeaderText = "Used"
        Me.Used.Name = "Used"
        Me.Used.Width = 50
        '
        'MeasureGroup
        '
        Me.MeasureGroup.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MeasureGroup.HeaderText = "Measure Group"
        Me.MeasureGroup.Name = "MeasureGroup"
        Me.MeasureGroup.ReadOnly = True
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Location = New System.Drawing.Point(12, 273)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(35, 13)
        Me.lblNotes.TabIndex = 6
        Me.lblNotes.Text = "Notes"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(110, 270)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(500, 120)
        Me.txtNotes.TabIndex = 7
        Me.txtNotes.Text = ""
        '
        'FSubjectArea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.grdMeasureGroups)
        Me.Controls.Add(Me.lblMeasureGroups)
        Me.Controls.Add(Me.txtAnalysisArea)
        Me.Controls.Add(Me.lblAnalysisArea)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FSubjectArea"
        Me.Text = "Subject Area"
        CType(Me.grdMeasureGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblAnalysisArea As System.Windows.Forms.Label
    Friend WithEvents txtAnalysisArea As System.Windows.Forms.TextBox
    Friend WithEvents lblMeasureGroups As System.Windows.Forms.Label
    Friend WithEvents grdMeasureGroups As System.Windows.Forms.DataGridView
    Friend WithEvents Used As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MeasureGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.RichTextBox
End Class
