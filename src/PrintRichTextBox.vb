Imports System.Drawing.Printing

''' <summary>
''' The print field of Form11. StartPrinting prints the current text as one job through the
''' control's own PrintDocument, the one the print and page setup dialogs work on, in the font and
''' alignment the caller gave the whole text. Long lines break at the margin and the text runs on
''' over as many pages as it needs.
''' </summary>
Public Class PrintRichTextBox
    Inherits RichTextBox

    Private WithEvents document As New PrintDocument()
    Private printText As String
    Private printFont As Font
    Private glyphFont As Font
    Private printFormat As StringFormat
    Private printPos As Integer

    Public ReadOnly Property PrintDocument As PrintDocument
        Get
            Return document
        End Get
    End Property

    Public Sub StartPrinting()
        SelectAll()
        printText = Text
        printFont = SelectionFont
        If printFont Is Nothing Then printFont = Font
        ' Mono draws a font on a printer a third larger than its size in points, and a font sized
        ' in pixels at that many points.
        glyphFont = New Font(printFont.FontFamily, printFont.SizeInPoints, printFont.Style, GraphicsUnit.Pixel)
        printFormat = New StringFormat()
        If SelectionAlignment = HorizontalAlignment.Center Then printFormat.Alignment = StringAlignment.Center
        printPos = 0
        document.Print()
    End Sub

    Private Sub document_PrintPage(sender As Object, e As PrintPageEventArgs) Handles document.PrintPage
        ' The page is drawn in points, the unit in which Mono draws on a printer whatever PageUnit
        ' says. The text area is the page less the margins, in hundredths of an inch: Mono works
        ' MarginBounds out on the portrait page in landscape too.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim paper = e.PageSettings.PaperSize, m = e.PageSettings.Margins
        Dim page = If(e.PageSettings.Landscape, New SizeF(paper.Height, paper.Width), New SizeF(paper.Width, paper.Height))
        Dim area As New RectangleF(m.Left * 0.72F, m.Top * 0.72F, (page.Width - m.Left - m.Right) * 0.72F, (page.Height - m.Top - m.Bottom) * 0.72F)
        Dim lineHeight = printFont.GetHeight(e.Graphics)
        Dim top = area.Top
        Do While printPos < printText.Length AndAlso top + lineHeight <= area.Bottom AndAlso area.Width > 0
            Dim lineEnd = printText.IndexOf(vbCrLf, printPos, StringComparison.Ordinal)
            If lineEnd < 0 Then lineEnd = printText.Length
            Dim part = printText.Substring(printPos, lineEnd - printPos)
            ' Of a line longer than the margins allow, what fits on one printed line comes now.
            Dim line As New RectangleF(area.Left, top, area.Width, lineHeight)
            Dim fitted, lines As Integer
            e.Graphics.MeasureString(part, glyphFont, line.Size, printFormat, fitted, lines)
            If fitted = 0 Then fitted = Math.Min(1, part.Length)
            e.Graphics.DrawString(part.Substring(0, fitted), glyphFont, Brushes.Black, line, printFormat)
            printPos += fitted
            If printPos = lineEnd Then printPos += 2
            top += lineHeight
        Loop
        ' A page on which nothing could be printed ends the print, as every next page would too.
        e.HasMorePages = printPos < printText.Length AndAlso top > area.Top
    End Sub
End Class
