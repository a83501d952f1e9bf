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
        printFormat = New StringFormat(StringFormatFlags.LineLimit)
        If SelectionAlignment = HorizontalAlignment.Center Then printFormat.Alignment = StringAlignment.Center
        printPos = 0
        document.Print()
    End Sub

    Private Sub document_PrintPage(sender As Object, e As PrintPageEventArgs) Handles document.PrintPage
        Dim rest As String = printText.Substring(printPos)
        Dim fitted, lines As Integer
        e.Graphics.MeasureString(rest, printFont, e.MarginBounds.Size, printFormat, fitted, lines)
        ' A line that fits nowhere is printed cut off rather than holding up the job.
        If fitted = 0 Then fitted = rest.Length
        e.Graphics.DrawString(rest.Substring(0, fitted), printFont, Brushes.Black, e.MarginBounds, printFormat)
        printPos += fitted
        e.HasMorePages = printPos < printText.Length
    End Sub
End Class
