' Collects a name and a description for a new model, then asks where to save it through a
' save-file dialog. The caller reads ModelName, Path and Description after the form closes with
' OK. Those fields are set only on that path.
Imports System.IO
Public Class FNewWizard

    Public ModelName As String
    Public Description As String
    Public Path As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A blank or whitespace-only name leaves the wizard open without a message.
        If Trim(txtName.Text) = "" Then Exit Sub

        SaveFileDialog1.FileName = txtName.Text
        ' With no stored project path, the dialog starts in the process's current directory.
        If My.Settings.ProjectPath = "" Then
            SaveFileDialog1.InitialDirectory = Environment.CurrentDirectory
        Else
            SaveFileDialog1.InitialDirectory = My.Settings.ProjectPath
        End If
        ' A cancelled file dialog keeps the wizard open, as a blank name does.
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' ModelName keeps the name untrimmed while Description is trimmed. Path is the file chosen
        ' in the dialog, which the user may have renamed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.ModelName = txtName.Text
        Me.Path = SaveFileDialog1.FileName
        Me.Description = Trim(txtDescription.Text)
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FNewWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.txtName.CanFocus Then Me.txtName.Focus()

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
