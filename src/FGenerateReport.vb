''' <summary>
''' Builds a Word summary of the open model through Office automation. The output path starts in the
''' project folder and can be changed through a save dialog. Clicking Finish reads the path and runs
''' the report. Word and its document are held in fields so the paragraph helpers can append to the
''' document that GenerateReport created, so those helpers work only after it exists.
''' </summary>
Public Class FGenerateReport

    Dim ReportOutputFile As String

    Private RTB As New RichTextBox
    Private oWord As Microsoft.Office.Interop.Word.Application
    Private oDoc As Microsoft.Office.Interop.Word.Document

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The default path is the project folder plus the model name, so a model named Sales gives
        ' ProjectPath\Sales.docx.
        txtOutput.Text = My.Settings.ProjectPath & "\" & MyModel.Name & ".docx"

    End Sub

    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click
        ' The dialog opens in the process's current directory, not in the project folder shown in
        ' the text box.
        SaveFileDialog1.InitialDirectory = Environment.CurrentDirectory
        SaveFileDialog1.FileName = MyModel.Name & ".docx"

        ' On cancel the text box keeps its previous path.
        If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtOutput.Text = SaveFileDialog1.FileName
        End If

        SaveFileDialog1.Dispose()
    End Sub

    Private Sub AddLine()
        Dim oPara As Microsoft.Office.Interop.Word.Paragraph

        ' Appends a paragraph and clears its text so it shows as a blank separator between
        ' sections.
        oPara = oDoc.Content.Paragraphs.Add

        oPara.Range.InsertParagraphAfter()
        oPara.Range.Text = ""
    End Sub

    ''' <summary>
    ''' Writes the summary document of the open model through Word: its name, description and
    ''' notes, its subject areas, its measure groups with their facts and the dimensions they use,
    ''' and its dimensions with their attributes. The document is saved to OutputFile, Word is
    ''' closed and so is this form.
    ''' </summary>
    Private Sub GenerateReport(ByVal OutputFile As String)
        Me.Cursor = Cursors.WaitCursor
        Try
            lblProgress.Text = "Starting Word.."
            ' Starts a hidden, late-bound Word instance. The new document receives every AddText
            ' and AddLine call below.
            oWord = CreateObject("Word.Application")
            oWord.Visible = False
            oDoc = oWord.Documents.Add

            lblProgress.Text = "Writing model.."
            AddText("Model: " & MyModel.Name, True)
            AddText(MyModel.Description)
            AddText(MyModel.Notes)
            AddLine()

            lblProgress.Text = "Writing subject areas.."
            AddText("Subject Areas", True)
            For Each sa As CModel.SubjectArea In MyModel.SubjectAreas
                AddText(sa.SubjectAreaName & " (" & sa.AnalysisArea & ")")
            Next
            AddLine()

            lblProgress.Text = "Writing measure groups.."
            AddText("Measure Groups", True)
            For Each mg As CModel.MeasureGroup In MyModel.MeasureGroups
                AddText(mg.MeasureGroupName, True)
                For Each f As CModel.Fact In mg.Facts
                    AddText("Fact: " & f.Name)
                Next
                ' Named by the dimension's current name, found by ID as the diagram does.
                For Each du As CModel.DimensionUsage In mg.DimensionUsages
                    ' A usage whose lookup returns -1 is skipped, so an unknown dimension adds no
                    ' line.
                    Dim iDim As Integer = FindDimensionIndexFromID(MyModel.Dimensions, du.DimensionID.ToString)
                    If iDim <> -1 Then AddText("Dimension: " & MyModel.Dimensions(iDim).DimensionName)
                Next
            Next
            AddLine()

            lblProgress.Text = "Writing dimensions.."
            AddText("Dimensions", True)
            For Each d As CModel.Dimension In MyModel.Dimensions
                AddText(d.DimensionName, True)
                For Each a As CModel.Attribute In d.Attributes
                    AddText("Attribute: " & a.Name)
                Next
            Next

            lblProgress.Text = "Saving.."
            ' Save, close and quit run only if every section was written. Any exception jumps to
            ' the message box, and the form stays open.
            oDoc.SaveAs(OutputFile)
            oDoc.Close()
            oWord.Quit()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The cursor is reset on both the success and error paths.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AddText(ByVal Text As String, Optional ByVal Bold As Boolean = False)
        Dim oPara As Microsoft.Office.Interop.Word.Paragraph

        ' Each call adds one paragraph at the end of the content, and Bold applies to its whole
        ' range, so headings pass True.
        oPara = oDoc.Content.Paragraphs.Add
        oPara.Range.Text = Text
        oPara.Range.Font.Bold = Bold
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        ' The path is used as it stands, whether it came from the default, the dialog or manual
        ' editing.
        ReportOutputFile = txtOutput.Text
        GenerateReport(ReportOutputFile)
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
