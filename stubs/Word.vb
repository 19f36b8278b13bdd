Imports System.Runtime.InteropServices
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing

' Stand-in for Microsoft.Office.Interop.Word, through which the model report is written. Word is a
' host program and is not rebuilt: this stand-in holds only the members the report calls, keeps
' the paragraphs in order and, when the document is saved, hands them to the DocumentFormat.OpenXml
' package, so the file is a real .docx. CreateObject("Word.Application") makes it by its ProgId.
Namespace Microsoft.Office.Interop.Word

    <ProgId("Word.Application"), ComVisible(True)>
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents

        ''' <summary>
        ''' There is no Word process to end.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Documents
        Public Function Add() As Document
            Return New Document
        End Function
    End Class

    Public Class Document
        Friend ReadOnly Items As New List(Of Paragraph)

        Public ReadOnly Property Content As Range
            Get
                Return New Range(Me, Nothing)
            End Get
        End Property

        ''' <summary>
        ''' Writes the paragraphs, in order, as the body of a new .docx file.
        ''' </summary>
        Public Sub SaveAs(ByVal FileName As String)
            Using package As WordprocessingDocument = WordprocessingDocument.Create(FileName, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
                Dim body As New W.Body()
                For Each item As Paragraph In Items
                    Dim run As New W.Run(New W.Text(item.Text) With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve})
                    If item.Font.Bold Then run.RunProperties = New W.RunProperties(New W.Bold())
                    body.AppendChild(New W.Paragraph(run))
                Next
                package.AddMainDocumentPart().Document = New W.Document(body)
            End Using
        End Sub

        ''' <summary>
        ''' The document lives only until it is saved; there is nothing to release.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class Paragraphs
        Private ReadOnly owner As Document

        Friend Sub New(ByVal document As Document)
            owner = document
        End Sub

        ''' <summary>
        ''' Adds an empty paragraph at the end of the document.
        ''' </summary>
        Public Function Add() As Paragraph
            Dim item As New Paragraph(owner)
            owner.Items.Add(item)
            Return item
        End Function
    End Class

    Public Class Paragraph
        Private ReadOnly owner As Document
        Friend Text As String = ""
        Friend ReadOnly Font As New Font

        Friend Sub New(ByVal document As Document)
            owner = document
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range(owner, Me)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A paragraph's range, or with no paragraph the whole content of the document.
    ''' </summary>
    Public Class Range
        Private ReadOnly owner As Document
        Private ReadOnly item As Paragraph

        Friend Sub New(ByVal document As Document, ByVal paragraph As Paragraph)
            owner = document
            item = paragraph
        End Sub

        Public Property Text As String
            Get
                If item IsNot Nothing Then Return item.Text
                Return String.Join(vbCr, owner.Items.ConvertAll(Function(p) p.Text))
            End Get
            Set(ByVal value As String)
                item.Text = value
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return item.Font
            End Get
        End Property

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return New Paragraphs(owner)
            End Get
        End Property

        ''' <summary>
        ''' Puts an empty paragraph right after this range.
        ''' </summary>
        Public Sub InsertParagraphAfter()
            Dim index As Integer = If(item Is Nothing, owner.Items.Count, owner.Items.IndexOf(item) + 1)
            owner.Items.Insert(index, New Paragraph(owner))
        End Sub
    End Class

    Public Class Font
        Public Property Bold As Boolean
    End Class

End Namespace
