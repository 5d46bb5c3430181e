' Stand-in for Microsoft Word, a host program that can't be had here. CreateObject("Word.Application")
' makes it. It has only the members that cmdStart_Click calls and keeps what is typed at the end of
' the document last added; made visible, it prints its documents to standard output, a line a
' paragraph, a hyperlink as its text and its address.
Imports System.Runtime.InteropServices

<ProgId("Word.Application")>
Public Class WordApplication
    Inherits OfficeApplication

    Public ReadOnly Documents As New OfficeCollection(Of WordDocument)

    ' The insertion point, at the end of the document last added.
    Public ReadOnly Property Selection As WordSelection
        Get
            Return New WordSelection(Documents.Added(Documents.Added.Count - 1))
        End Get
    End Property

    Protected Overrides Sub Print()
        For Each Document As WordDocument In Documents.Added
            For Each Paragraph As String In Split(Document.Text.ToString().TrimEnd(vbCr), vbCr)
                Console.WriteLine(Paragraph)
            Next
        Next
    End Sub

End Class

Public Class WordDocument

    ' The document's text; paragraphs end in vbCr, as in Word.
    Friend ReadOnly Text As New System.Text.StringBuilder

    Public ReadOnly Hyperlinks As New WordHyperlinks

End Class

Public Class WordSelection

    Private ReadOnly Document As WordDocument

    Friend Sub New(ByVal Document As WordDocument)
        Me.Document = Document
    End Sub

    ' The selection is collapsed to the insertion point, and so is its range.
    Public ReadOnly Property Range As WordSelection
        Get
            Return Me
        End Get
    End Property

    Public Sub TypeText(ByVal Text As String)
        Document.Text.Append(Text)
    End Sub

    Public Sub TypeParagraph()
        Document.Text.Append(vbCr)
    End Sub

End Class

Public Class WordHyperlinks

    ' Inserts the text at the anchor, and its address beside it in angle brackets.
    Public Sub Add(ByVal Anchor As WordSelection, ByVal Address As String, ByVal SubAddress As String, ByVal ScreenTip As String, ByVal TextToDisplay As String)
        Anchor.TypeText(TextToDisplay & " <" & Address & ">")
    End Sub

End Class
