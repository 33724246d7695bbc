Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO

''' <summary>
''' Writes one iTextSharp document to a file: the constructor creates and opens it, the Add methods
''' append content in call order, and Close must come last.
''' </summary>
Public Class PDFHelper
    Private document As Document
    Private gurmukhiBaseFont As BaseFont
    Private Font As iTextSharp.text.Font
    Private writer As PdfWriter
    Private stream As FileStream

    Public Sub New(ByVal FileName As String, ByVal FooterText As String, ByVal Portrait As Boolean)

        If Not Portrait Then
            ' Landscape is A4 turned sideways; portrait uses the library's default page size.
            document = New Document(PageSize.A4.Rotate)
        Else
            document = New Document()
        End If
        stream = New FileStream(FileName, FileMode.Create)
        writer = PdfWriter.GetInstance(document, stream)

        ' The footer is attached before document.Open, so the first page already has it; an empty
        ' FooterText gives no footer.
        If FooterText.Length > 0 Then
            Dim FooterPhrase As New Phrase(FooterText)
            FooterPhrase.Font.Size = 5
            Dim Footer As New HeaderFooter(FooterPhrase, False)
            Footer.Alignment = Element.ALIGN_RIGHT
            Footer.Border = 0
            document.Footer = Footer
        End If

        document.Open()
        ' The font file is named by a relative path, so it is looked up from the current
        ' directory, and the True flag embeds the font in the PDF.
        gurmukhiBaseFont = BaseFont.CreateFont("gurakh_h.ttf", "Cp1252", True)
        Font = New iTextSharp.text.Font(gurmukhiBaseFont, 12)
    End Sub

    Public Sub AddParagraph(ByVal ParaText As String, ByVal Gurmukhi As Boolean)
        Dim l As Paragraph
        If Gurmukhi Then
            l = New Paragraph(ParaText, Font)
        Else
            l = New Paragraph(ParaText)
        End If
        l.Alignment = Element.ALIGN_CENTER
        document.Add(l)
    End Sub

    Public Sub AddParagraph(ByVal Grmkhi As String, ByVal Translit As String, ByVal Eng As String, ByVal Punj As String)
        Dim l As Paragraph
        ' Builds one centred block: Gurmukhi first, then transliteration and English in Helvetica,
        ' then Punjabi in the Gurmukhi font; an empty transliteration or Punjabi line is skipped,
        ' but English is always added.
        l = New Paragraph(Grmkhi & vbNewLine, Font)
        If Translit.Length > 0 Then
            l.Add(New Paragraph(Translit, FontFactory.GetFont(FontFactory.HELVETICA)))
        End If
        l.Add(New Paragraph(Eng, FontFactory.GetFont(FontFactory.HELVETICA)))
        If Punj.Length > 0 Then
            l.Add(New Paragraph(Punj, Font))
        End If
        ' The empty paragraph at the end separates this block from the next one.
        l.Add(New Paragraph(""))

        l.Alignment = Element.ALIGN_CENTER
        document.Add(l)
    End Sub
    Public Sub AddPhrase(ByVal PhraseText As String, ByVal Gurmukhi As Boolean)
        Dim l As Phrase
        If Gurmukhi Then
            l = New Phrase(PhraseText, Font)
        Else
            ' Plain text is built as a Paragraph, a kind of Phrase, so it starts on its own line
            ' instead of running on after earlier text.
            l = New Paragraph(PhraseText)
        End If
        document.Add(l)
    End Sub
    Public Sub AddAnnotation(ByVal Title As String, ByVal AnnotationText As String)
        Dim l As Annotation
        l = New Annotation(Title, AnnotationText)
        document.Add(l)
    End Sub
    Public Sub AddAnchor()
        Dim l As Anchor
        l = New Anchor("STTM")
        l.Reference = "http://www.bbc.co.uk"
        l.Name = "Sttm"
        document.Add(l)
    End Sub
    ''' <summary>
    ''' The document is closed first so that its last page is written through the writer before the
    ''' file stream closes.
    ''' </summary>
    Public Sub Close()
        Me.document.Close()
        Me.stream.Close()
    End Sub
End Class
