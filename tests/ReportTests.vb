Imports DModeller
Imports DocumentFormat.OpenXml.Packaging

''' <summary>
''' Tests the report feature: the menu item and toolbar button depend on a model being open, Finish
''' writes an Open XML word-processing document, and Cancel writes nothing. ReportModel builds a
''' small model through MGlobals.MyModel, and the Finish test reads the written paragraphs back.
''' </summary>
Public Class ReportTests

    Private Shared Function ReportModel() As FModeller
        Dim f As FModeller = App.Restart()
        App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
        MGlobals.MyModel.SubjectAreas.Add(New CModel.SubjectArea With {.ID = Guid.NewGuid, .SubjectAreaName = "Retail", .AnalysisArea = "Shops"})
        Dim customer As New CModel.Dimension With {.ID = Guid.NewGuid, .DimensionName = "Customer"}
        customer.Attributes.Add(New CModel.Attribute With {.Name = "City"})
        MGlobals.MyModel.Dimensions.Add(customer)
        Dim orders As New CModel.MeasureGroup With {.ID = Guid.NewGuid, .MeasureGroupName = "Orders"}
        orders.Facts.Add(New CModel.Fact With {.Name = "Amount"})
        ' The usage points at the dimension by ID as well as by name, so a later rename of the
        ' dimension can be reflected through it.
        orders.DimensionUsages.Add(New CModel.DimensionUsage With {.DimensionID = customer.ID, .DimensionName = "Customer"})
        MGlobals.MyModel.MeasureGroups.Add(orders)
        Return f
    End Function

    <Fact>
    Public Sub ReportMenuAndButtonWorkOnlyWithAModel()
        UI.Run(Sub()
                   Dim f As FModeller = App.Restart()
                   Assert.False(f.GenerateReportMenuItem.Enabled)
                   Assert.False(f.tsbPrint.Enabled)
                   App.NewModel(f, "Sales", IO.Path.Combine(App.NewFolder(), "Sales.kimball"))
                   Assert.True(f.GenerateReportMenuItem.Enabled)
                   Assert.True(f.tsbPrint.Enabled)
                   f.CloseMenuItem.PerformClick()
                   Assert.False(f.GenerateReportMenuItem.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub FinishWritesWordDocumentOfTheModel()
        Dim path As String = IO.Path.Combine(App.NewFolder(), "Report.docx")
        Dim suggested As String = Nothing
        UI.Run(Sub()
                   ' Because the project path is "/models", the suggested output becomes
                   ' "/models\Sales.docx": the folder, a backslash and the model name with .docx.
                   ' Reload afterwards discards this setting.
                   App.Settings.ProjectPath = "/models"
                   Dim f As FModeller = ReportModel()
                   App.SelectNode(f, "Sales", "Dimensions")
                   ' Cell (1, 0) renames the only dimension to Client before the report runs, so
                   ' the report must show "Dimension: Client" rather than Customer.
                   CType(App.ActiveEditor(f), FDimensions).grdDimensions(1, 0).Value = "Client"
                   UI.Answer(Sub(d)
                                 Dim r As FGenerateReport = CType(d, FGenerateReport)
                                 suggested = r.txtOutput.Text
                                 ' This nested answer serves the file chooser that btnFolder
                                 ' opens, and it is registered before that click.
                                 UI.Answer(UI.ChooseFile(path))
                                 r.btnFolder.PerformClick()
                                 r.btnFinish.PerformClick()
                             End Sub)
                   f.GenerateReportMenuItem.PerformClick()
                   App.Settings.Reload()
               End Sub)
        Assert.Equal("/models\Sales.docx", suggested)
        Dim text As String
        Using doc As WordprocessingDocument = WordprocessingDocument.Open(path, False)
            ' Paragraph texts are joined with "|", so each expected line can be found by a
            ' substring check.
            text = String.Join("|", doc.MainDocumentPart.Document.Body.Elements(Of DocumentFormat.OpenXml.Wordprocessing.Paragraph)().Select(Function(p) p.InnerText))
        End Using
        For Each expected As String In {"Model: Sales", "Retail (Shops)", "Orders", "Fact: Amount", "Dimension: Client", "Attribute: City"}
            Assert.Contains(expected, text)
        Next
    End Sub

    <Fact>
    Public Sub CancelClosesWithoutWriting()
        Dim closed As Boolean
        UI.Run(Sub()
                   Dim f As FModeller = ReportModel()
                   UI.Answer(Sub(d)
                                 CType(d, FGenerateReport).Button4.PerformClick()
                                 closed = Not d.Visible
                             End Sub)
                   f.tsbPrint.PerformClick()
               End Sub)
        Assert.True(closed)
        ' An empty Unanswered list shows that cancelling raised no further dialog.
        Assert.Empty(UI.Unanswered)
    End Sub
End Class
