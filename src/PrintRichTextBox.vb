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
        printFormat = New StringFormat()
        If SelectionAlignment = HorizontalAlignment.Center Then printFormat.Alignment = StringAlignment.Center
        printPos = 0
        document.Print()
    End Sub

    Private Sub document_PrintPage(sender As Object, e As PrintPageEventArgs) Handles document.PrintPage
        ' The page is drawn in points, the unit in which Mono draws on a printer whatever PageUnit
        ' says; the margin bounds, in hundredths of an inch, are converted.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim area As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        Dim lineHeight = printFont.GetHeight(e.Graphics)
        Dim top = area.Top
        Do While printPos < printText.Length AndAlso top + lineHeight <= area.Bottom
            Dim lineEnd = printText.IndexOf(vbCrLf, printPos, StringComparison.Ordinal)
            If lineEnd < 0 Then lineEnd = printText.Length
            Dim part = printText.Substring(printPos, lineEnd - printPos)
            ' Of a line longer than the margins allow, what fits on one printed line comes now.
            Dim line As New RectangleF(area.Left, top, area.Width, lineHeight)
            Dim fitted, lines As Integer
            e.Graphics.MeasureString(part, printFont, line.Size, printFormat, fitted, lines)
            If fitted = 0 Then fitted = Math.Min(1, part.Length)
            e.Graphics.DrawString(part.Substring(0, fitted), printFont, Brushes.Black, line, printFormat)
            printPos += fitted
            If printPos = lineEnd Then printPos += 2
            top += lineHeight
        Loop
        e.HasMorePages = printPos < printText.Length
    End Sub
End Class
