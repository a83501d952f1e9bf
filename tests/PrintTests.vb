Imports System.Diagnostics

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

    Function Tool(name As String, pdf As String) As String
        Dim p = Process.Start(New ProcessStartInfo(name, """" & pdf & """" & If(name = "pdftotext", " -", "")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    Sub Print()
        Answer("Print", "OK")
        Menu(F1.FileToolStripMenuItem, F1.PrintToolStripMenuItem)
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
        Dim pages = CInt(Tool("pdfinfo", pdf).Split({vbLf}, StringSplitOptions.None).First(Function(x) x.StartsWith("Pages:")).Substring(6).Trim())
        Check(pages >= 2, "two or more pages: " & pages)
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
        Answer("Page Setup", Sub(f)
                                 FindAll(Of RadioButton)(f).First(Function(r) r.Text.Replace("&", "") = "Landscape").Checked = True
                                 Dim margins = FindAll(Of TextBox)(f).OrderBy(Function(t) t.Left).ThenBy(Function(t) t.Top).ToList()
                                 margins(0).Text = "30"
                                 Click(f, "OK")
                             End Sub)
        Menu(F1.FileToolStripMenuItem, F1.PageSettingsToolStripMenuItem)
        Answered()
        Equal("1", Setting("Settings", "Print_Orientation"), "landscape stored")
        Equal("118", Setting("Settings", "Printing_Margin_left"), "left margin of 30 mm in hundredths of an inch")
        Check(Setting("Settings", "Printing_Margin_right") <> "", "right margin stored")
        SetText("landscape")
        Print()
        Dim size = Tool("pdfinfo", NewPdfs(1).Single()).Split({vbLf}, StringSplitOptions.None).First(Function(x) x.StartsWith("Page size:"))
        Dim wh = size.Substring(10).Trim().Split(" "c)
        Check(CDbl(wh(0)) > CDbl(wh(2)), "landscape page: " & size)
    End Sub
End Module
