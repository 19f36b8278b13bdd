' Stand-in for ICSharpCode.TextEditor, the SQL editor of the query window; the library is not to
' be had. It holds only what FQuery and its designer use: a multi-line text box that reads and
' writes files. Highlighting is drawing: the stand-in keeps the mode's name and shows plain text.
Namespace ICSharpCode.TextEditor

    Public Class TextEditorControl
        Inherits TextBox

        Private highlightingName As String
        Public Property ShowVRuler As Boolean

        Public Sub New()
            Multiline = True
            AcceptsTab = True
            WordWrap = False
            ScrollBars = ScrollBars.Both
            Font = New Font(FontFamily.GenericMonospace, 9.0!)
        End Sub

        Public Property IsReadOnly As Boolean
            Get
                Return [ReadOnly]
            End Get
            Set(ByVal value As Boolean)
                [ReadOnly] = value
            End Set
        End Property

        Public Sub LoadFile(ByVal fileName As String)
            Text = System.IO.File.ReadAllText(fileName)
        End Sub

        Public Sub SaveFile(ByVal fileName As String)
            System.IO.File.WriteAllText(fileName, Text)
        End Sub

        Public Sub SetHighlighting(ByVal name As String)
            highlightingName = name
        End Sub
    End Class

End Namespace

Namespace ICSharpCode.TextEditor.Document

    Public Class FileSyntaxModeProvider
        Public ReadOnly Directory As String

        Public Sub New(ByVal syntaxModeDirectory As String)
            Directory = syntaxModeDirectory
        End Sub
    End Class

    Public Class HighlightingManager
        Public Shared ReadOnly Manager As New HighlightingManager
        Private ReadOnly providers As New List(Of FileSyntaxModeProvider)

        Public Sub AddSyntaxModeFileProvider(ByVal provider As FileSyntaxModeProvider)
            providers.Add(provider)
        End Sub
    End Class

End Namespace
