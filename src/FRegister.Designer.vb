<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRegister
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
        Me.License = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UnlockKey = New System.Windows.Forms.TextBox()
        Me.evaluationState = New System.Windows.Forms.TextBox()
        Me.txtAvailableWhenUnlocked = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkProxy = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'License
        '
        Me.License.Location = New System.Drawing.Point(90, 82)
        Me.License.Name = "License"
        Me.License.Size = New System.Drawing.Size(443, 20)
        Me.License.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "License"
        '
        'UnlockKey
        '
        Me.UnlockKey.Location = New System.Drawing.Point(90, 131)
        Me.UnlockKey.Name = "UnlockKey"
        Me.UnlockKey.Size = New System.Drawing.Size(443, 20)
        Me.UnlockKey.TabIndex = 2
        '
        'evaluationState
        '
        Me.evaluationState.Location = New System.Drawing.Point(90, 183)
        Me.evaluationState.Name = "evaluationState"
        Me.evaluationState.Size = New System.Drawing.Size(443, 20)
        Me.evaluationState.TabIndex = 3
        '
        'txtAvailableWhenUnlocked
        '
        Me.txtAvailableWhenUnlocked.Location = New System.Drawing.Point(90, 209)
        Me.txtAvailableWhenUnlocked.Name = "txtAvailableWhenUnlocked"
        Me.txtAvailableWhenUnlocked.Size = New System.Drawing.Size(443, 20)
        Me.txtAvailableWhenUnlocked.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(558, 204)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(132, 25)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Continue Evalution"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkProxy
        '
        Me.chkProxy.AutoSize = True
        Me.chkProxy.Location = New System.Drawing.Point(90, 236)
        Me.chkProxy.Name = "chkProxy"
        Me.chkProxy.Size = New System.Drawing.Size(170, 17)
        Me.chkProxy.TabIndex = 6
        Me.chkProxy.Text = "Connect through a proxy server"
        Me.chkProxy.UseVisualStyleBackColor = True
        '
        'FRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 262)
        Me.Controls.Add(Me.chkProxy)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtAvailableWhenUnlocked)
        Me.Controls.Add(Me.evaluationState)
        Me.Controls.Add(Me.UnlockKey)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.License)
        Me.Name = "FRegister"
        Me.Text = "Register for Community Edition License:"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents License As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UnlockKey As System.Windows.Forms.TextBox
    Friend WithEvents evaluationState As System.Windows.Forms.TextBox
    Friend WithEvents txtAvailableWhenUnlocked As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkProxy As System.Windows.Forms.CheckBox
End Class
