Imports System.Diagnostics
Imports System.Text.RegularExpressions

''' <summary>J13, J14: printing through Form11's print field to the cups-pdf stand-in printer.</summary>
Module PrintTests
    ReadOnly started As DateTime = DateTime.Now

    ''' <summary>cups-pdf writes to ~/PDF of the user's home in /etc/passwd, whatever HOME says.</summary>
    Function PdfFolder() As String
        Dim p = Process.Start(New ProcessStartInfo("sh", "-c ""getent passwd $(id -u) | cut -d: -f6""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim home = p.StandardOutput.ReadToEnd().Trim()
        p.WaitForExit()
        Return Path.Combine(home, "PDF")
    End Function

    ''' <summary>Waits for count new PDF files and returns them, oldest first.</summary>
    Function NewPdfs(count As Integer) As List(Of String)
        Dim found As List(Of String) = Nothing
        WaitFor(count & " printed PDF files", Function()
                                                  found = If(Directory.Exists(PdfFolder()), Directory.GetFiles(PdfFolder(), "*.pdf").Where(Function(f) File.GetLastWriteTime(f) >= started).OrderBy(Function(f) File.GetLastWriteTime(f)).ToList(), New List(Of String))
                                                  Return found.Count >= count
                                              End Function, 60)
        Pump(1000)
        Return found
    End Function

    Function Tool(name As String, pdf As String, Optional options As String = "") As String
        Dim p = Process.Start(New ProcessStartInfo(name, options & """" & pdf & """" & If(name = "pdftotext", " -", "")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    ''' <summary>The printed words with their boxes in points, as pdftotext -bbox gives them.</summary>
    Function Words(pdf As String) As List(Of KeyValuePair(Of String, RectangleF))
        Return Regex.Matches(Tool("pdftotext", pdf, "-bbox "), "xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)"" yMax=""([\d.]+)"">([^<]*)<").Cast(Of Match)() _
            .Select(Function(m) New KeyValuePair(Of String, RectangleF)(m.Groups(5).Value, RectangleF.FromLTRB(CSng(Val(m.Groups(1).Value)), CSng(Val(m.Groups(2).Value)), CSng(Val(m.Groups(3).Value)), CSng(Val(m.Groups(4).Value))))).ToList()
    End Function

    ''' <summary>Whether the first page has ink inside the box, in points.</summary>
    Function Ink(pdf As String, box As RectangleF) As Boolean
        Dim p = Process.Start(New ProcessStartInfo("pdftoppm", String.Format("-gray -r 288 -f 1 -l 1 -x {0} -y {1} -W {2} -H {3} ""{4}""", CInt(box.X * 4), CInt(box.Y * 4), CInt(box.Width * 4), CInt(box.Height * 4), pdf)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim image As New MemoryStream()
        p.StandardOutput.BaseStream.CopyTo(image)
        p.WaitForExit()
        ' The grey map's header ends with its third line break.
        Dim bytes = image.ToArray(), start = 0
        For i = 1 To 3
            start = Array.IndexOf(bytes, CByte(10), start) + 1
        Next
        Return bytes.Skip(start).Any(Function(b) b < 128)
    End Function

    ''' <summary>A field of pdfinfo, such as "Pages" or "Page size".</summary>
    Function PdfInfo(pdf As String, field As String) As String
        Return Tool("pdfinfo", pdf).Split({vbLf}, StringSplitOptions.None).First(Function(x) x.StartsWith(field & ":")).Substring(field.Length + 1).Trim()
    End Function

    Sub Print()
        Answer("Print", "OK")
        Menu(F1.FileToolStripMenuItem, F1.PrintToolStripMenuItem)
        Answered()
    End Sub

    ''' <summary>File > Page Settings answered: the orientation and the margins in mm.</summary>
    Sub PageSetup(orientation As String, left As String, right As String, top As String, bottom As String)
        Answer("Page Setup", Sub(f)
                                 FindAll(Of RadioButton)(f).First(Function(r) r.Text.Replace("&", "") = orientation).Checked = True
                                 Dim margins = FindAll(Of TextBox)(f).OrderBy(Function(t) t.Left).ThenBy(Function(t) t.Top).ToList()
                                 margins(0).Text = left
                                 margins(1).Text = top
                                 margins(2).Text = right
                                 margins(3).Text = bottom
                                 Click(f, "OK")
                             End Sub)
        Menu(F1.FileToolStripMenuItem, F1.PageSettingsToolStripMenuItem)
        Answered()
    End Sub

    <Test>
    Sub J13_PrintALongTextOnSeveralPages()
        StartEditor()
        Dim lines = Enumerable.Range(1, 90).Select(Function(i) "Line " & i.ToString("000") & " of the printed text").ToList()
        ' A line wider than the page breaks at the margin.
        lines.Insert(0, String.Join(" ", Enumerable.Range(1, 40).Select(Function(i) "word" & i.ToString("000"))))
        SetText(String.Join(vbCrLf, lines))
        Print()
        Dim pdf = NewPdfs(1).Single()
        Dim text = Tool("pdftotext", pdf)
        Dim at = 0
        For Each l In lines(0).Split(" "c).Concat(lines.Skip(1))
            Dim found = text.IndexOf(l, at, StringComparison.Ordinal)
            Check(found >= 0, "printed in order: " & l)
            at = found
        Next
        Dim pages = CInt(PdfInfo(pdf, "Pages"))
        Check(pages >= 2, "two or more pages: " & pages)
        ' The monospaced font advances 0.6 of its size a character.
        Dim size = Words(pdf).First(Function(w) w.Key = "word001").Value.Width / 7 / 0.6
        Check(size > 9.5 AndAlso size < 10.5, "Normal prints at 10 pt: " & size)
        ' The descender of the p of "printed" is drawn down to the bottom of the word's box.
        Dim printed = Words(pdf).First(Function(w) w.Key = "printed").Value
        Check(Ink(pdf, RectangleF.FromLTRB(printed.Left, printed.Bottom - 1.5F, printed.Left + printed.Width / 7, printed.Bottom)), "the descender of p is whole")
    End Sub

    <Test>
    Sub J13b_APageBreakStartsAnotherJob()
        StartEditor()
        SetText("one[Page Break]two")
        Print()
        Dim pdfs = NewPdfs(2)
        Equal("one|two", Tool("pdftotext", pdfs(0)).Trim() & "|" & Tool("pdftotext", pdfs(1)).Trim(), "two jobs")
    End Sub

    <Test>
    Sub J14_PageSettingsAreStoredAndUsed()
        StartEditor()
        PageSetup("Landscape", "20", "20", "50", "50")
        Equal("1", Setting("Settings", "Print_Orientation"), "landscape stored")
        Equal("78|78|196|196", String.Join("|", {"left", "right", "top", "bottom"}.Select(Function(m) Setting("Settings", "Printing_Margin_" & m))), "margins in hundredths of an inch")
        Dim lines = Enumerable.Range(1, 30).Select(Function(i) String.Join(" ", Enumerable.Range(1, 30).Select(Function(j) "w" & i.ToString("00") & j.ToString("00")))).ToList()
        SetText(String.Join(vbCrLf, lines))
        Print()
        Dim pdf = NewPdfs(1).Single()
        Dim wh = PdfInfo(pdf, "Page size").Split(" "c)
        Check(CDbl(wh(0)) > CDbl(wh(2)), "landscape page")
        ' The text area is the landscape page less the margins: 56.7 pt left and right, 141.7 pt
        ' above and below.
        Dim printedWords = Words(pdf)
        Equal("w0101", printedWords.First().Key, "the first word")
        Check(printedWords.All(Function(w) w.Value.Left >= 56 AndAlso w.Value.Right <= 785 AndAlso w.Value.Top >= 141 AndAlso w.Value.Bottom <= 454), "every word inside the margins")
        Check(printedWords.Max(Function(w) w.Value.Right) > 740, "lines run up to the right margin")
    End Sub

    <Test>
    Sub J14b_MarginsWithNoRoomForALineEndThePrint()
        StartEditor()
        PageSetup("Landscape", "200", "200", "10", "10")
        SetText(String.Join(vbCrLf, Enumerable.Repeat("no room", 100)))
        Print()
        Equal("1", PdfInfo(NewPdfs(1).Single(), "Pages"), "one empty page")
    End Sub
End Module
