<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDiagram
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
        Me.DiagramCanvas = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'DiagramCanvas
        '
        Me.DiagramCanvas.AutoScroll = True
        Me.DiagramCanvas.AutoScrollMinSize = New System.Drawing.Size(200, 200)
        Me.DiagramCanvas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DiagramCanvas.Location = New System.Drawing.Point(0, 0)
        Me.DiagramCanvas.Name = "DiagramCanvas"
        Me.DiagramCanvas.Size = New System.Drawing.Size(717, 433)
        Me.DiagramCanvas.TabIndex = 0
        '
        'FDiagram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(717, 433)
        Me.ControlBox = False
        Me.Controls.Add(Me.DiagramCanvas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FDiagram"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Diagram"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DiagramCanvas As System.Windows.Forms.Panel
End Class
