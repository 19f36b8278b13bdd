Public Class FGenerateReport

    Dim ReportOutputFile As String

    Private RTB As New RichTextBox
    Private oWord As Microsoft.Office.Interop.Word.Application
    Private oDoc As Microsoft.Office.Interop.Word.Document

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtOutput.Text = My.Settings.ProjectPath & "\" & MyModel.Name & ".docx"

    End Sub

    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click
        SaveFileDialog1.InitialDirectory = Environment.CurrentDirectory
        SaveFileDialog1.FileName = MyModel.Name & ".docx"

        ' Cancelling leaves the previous path, including the load-time default, in place.
        If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtOutput.Text = SaveFileDialog1.FileName
        End If

        SaveFileDialog1.Dispose()
    End Sub

    Private Sub AddLine()
        Dim oPara As Microsoft.Office.Interop.Word.Paragraph

        oPara = oDoc.Content.Paragraphs.Add

        ' Clearing the text after inserting the mark leaves one empty paragraph at the end for
        ' each call.
        oPara.Range.InsertParagraphAfter()
        oPara.Range.Text = ""
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        ' The text box is used as typed; only the dialog adds the .docx extension.
        ReportOutputFile = txtOutput.Text
        GenerateReport(ReportOutputFile)
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
