' Shows one measure group of MyModel as a diagram: a yellow box listing its facts, a blue box for
' each dimension it uses listing that dimension's attributes, and a line from the measure group's
' centre to each dimension's centre. LoadFromModel tears down the previous diagram, rebuilds the
' boxes, then calls DrawLines. Box positions come from the DiagramLocation stored on the model;
' when none exists, a default position is chosen and written back, so the next load restores it.
Imports Microsoft.VisualBasic.PowerPacks


Public Class FDiagram
    ''' <summary>
    ''' One line per entry of Dimensions, in the same order, filled by DrawLines.
    ''' </summary>
    Public ConnectorsExit As New List(Of LineShape)
    Public ConnectorsCross As New List(Of LineShape)
    Public ConnectorsEnter As New List(Of LineShape)
    ''' <summary>
    ''' One box per matched dimension usage, rebuilt on every LoadFromModel.
    ''' </summary>
    Public Dimensions As New List(Of Entity)
    Public MeasureGroup As New Entity
    ''' <summary>
    ''' Holds the connector lines; replaced by a fresh container on each load.
    ''' </summary>
    Dim canvas As New ShapeContainer
    ''' <summary>
    ''' Index into MyModel.MeasureGroups of the group on show. It keeps its previous value when no
    ''' ID matches.
    ''' </summary>
    Public iMeasure As Integer

    ''' <summary>
    ''' Reads the boxes through FModeller.frmDiagram. AutoScrollPosition is zero or negative, so
    ''' subtracting it adds the scroll offset: scrolled 100 pixels down, Y grows by 100.
    ''' </summary>
    Sub DrawLines()
        canvas.Parent = DiagramCanvas
        canvas.Dock = DockStyle.Fill

        Dim connector As LineShape
        ' Appends to ConnectorsExit, so callers clear that list first.
        For i = 0 To FModeller.frmDiagram.Dimensions.Count - 1
            connector = New LineShape
            connector.Parent = canvas
            connector.StartPoint = New Point(FModeller.frmDiagram.MeasureGroup.Left + FModeller.frmDiagram.MeasureGroup.Width / 2 - DiagramCanvas.AutoScrollPosition.X, _
                FModeller.frmDiagram.MeasureGroup.Top + FModeller.frmDiagram.MeasureGroup.Height / 2 - DiagramCanvas.AutoScrollPosition.Y)
            connector.EndPoint = New Point(FModeller.frmDiagram.Dimensions(i).Left + FModeller.frmDiagram.Dimensions(i).Width / 2 - DiagramCanvas.AutoScrollPosition.X, _
             FModeller.frmDiagram.Dimensions(i).Top + FModeller.frmDiagram.Dimensions(i).Height / 2 - DiagramCanvas.AutoScrollPosition.Y)
            ConnectorsExit.Add(connector)
        Next i
    End Sub

    Private Sub FDiagram_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Public Sub LoadFromModel(ByVal MeasureGroupGUID As Guid)
        'clear everything
        canvas.Dispose()
        canvas = New ShapeContainer
        ' Indexes ConnectorsExit by the dimension count, relying on DrawLines having added exactly
        ' one line per dimension on the last load.
        For j = 0 To Dimensions.Count - 1
            Dimensions(j).Dispose()
            ConnectorsExit(j).Dispose()
        Next j

        MeasureGroup.ListBox1.Items.Clear()

        'find selected measure group id
        For i = 0 To MyModel.MeasureGroups.Count - 1
            If MyModel.MeasureGroups(i).ID = MeasureGroupGUID Then
                iMeasure = i
                Exit For
            End If
        Next i

        'load measures from measure group
        For ifact = 0 To MyModel.MeasureGroups(iMeasure).Facts.Count - 1
            MeasureGroup.ListBox1.Items.Add(MyModel.MeasureGroups(iMeasure).Facts(ifact).Name)
        Next ifact
        ' Sizes the first column to its longest fact name.
        MeasureGroup.ListBox1.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)

        'load measure group

        MeasureGroup.Panel1.BackColor = ColorTranslator.FromOle(RGB(255, 255, 128))

        MeasureGroup.Parent = DiagramCanvas
        MeasureGroup.Label1.Text = MyModel.MeasureGroups(iMeasure).MeasureGroupName

        ' A form 600 high with a box 200 high puts Top at 300 - 100 = 200.
        If MyModel.MeasureGroups(iMeasure).MeasureGroupLocation Is Nothing Then
            MeasureGroup.Top = (Me.Height / 2) - (MeasureGroup.Height / 2)
            MeasureGroup.Left = (Me.Width / 2) - (MeasureGroup.Width / 2)
            ' Saves the chosen default, so later loads take the Else branch.
            MyModel.MeasureGroups(iMeasure).MeasureGroupLocation = New CModel.DiagramLocation
            MyModel.MeasureGroups(iMeasure).MeasureGroupLocation.DiagramY = MeasureGroup.Top
            MyModel.MeasureGroups(iMeasure).MeasureGroupLocation.DiagramX = MeasureGroup.Left
            MyModel.MeasureGroups(iMeasure).MeasureGroupLocation.DiagramWidth = MeasureGroup.Width
            MyModel.MeasureGroups(iMeasure).MeasureGroupLocation.DiagramHeight = MeasureGroup.Height
        Else
            MeasureGroup.Top = MyModel.MeasureGroups(iMeasure).MeasureGroupLocation.DiagramY
            MeasureGroup.Left = MyModel.MeasureGroups(iMeasure).MeasureGroupLocation.DiagramX
            MeasureGroup.Width = MyModel.MeasureGroups(iMeasure).MeasureGroupLocation.DiagramWidth
            MeasureGroup.Height = MyModel.MeasureGroups(iMeasure).MeasureGroupLocation.DiagramHeight
        End If


        MeasureGroup.Visible = True
        Dimensions.Clear()
        'draw dimensions

        For idim = 0 To MyModel.MeasureGroups(iMeasure).DimensionUsages.Count - 1
            ' A usage whose DimensionID matches no dimension adds no box; every dimension sharing
            ' that ID adds one.
            For jdim = 0 To MyModel.Dimensions.Count - 1
                If MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionID = MyModel.Dimensions(jdim).ID Then

                    Dim DimensionNew As New Entity
                    DimensionNew.Parent = DiagramCanvas
                    DimensionNew.Label1.Text = MyModel.Dimensions(jdim).DimensionName

                    DimensionNew.Panel1.BackColor = Color.RoyalBlue
                    DimensionNew.Panel1.ForeColor = Color.White

                    For i = 0 To MyModel.Dimensions(jdim).Attributes.Count - 1
                        DimensionNew.ListBox1.Items.Add(MyModel.Dimensions(jdim).Attributes(i).Name)
                    Next i
                    ' Drops the blank item that Entity's designer puts first, so the list holds
                    ' the attribute names alone, and is empty for a dimension without attributes.
                    DimensionNew.ListBox1.Items.RemoveAt(0)

                    If MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionLocation Is Nothing Then
                        ' The default cascades by the dimension's index in the model, so index 2
                        ' lands at (50, 50).
                        DimensionNew.Top = jdim * 25
                        DimensionNew.Left = jdim * 25
                        MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionLocation = New CModel.DiagramLocation
                        MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionLocation.DiagramY = DimensionNew.Top
                        MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionLocation.DiagramX = DimensionNew.Left
                        MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionLocation.DiagramWidth = DimensionNew.Width
                        MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionLocation.DiagramHeight = DimensionNew.Height
                    Else
                        DimensionNew.Top = MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionLocation.DiagramY
                        DimensionNew.Left = MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionLocation.DiagramX
                        DimensionNew.Width = MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionLocation.DiagramWidth
                        DimensionNew.Height = MyModel.MeasureGroups(iMeasure).DimensionUsages(idim).DimensionLocation.DiagramHeight
                    End If

                    ' Sizes the column after the list is filled, so it fits the attribute names.
                    DimensionNew.ListBox1.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                    DimensionNew.Visible = True
                    Dimensions.Add(DimensionNew)
                End If
            Next jdim
        Next idim
        'draw connectors

        ConnectorsExit.Clear()
        DrawLines()
    End Sub

    
End Class
