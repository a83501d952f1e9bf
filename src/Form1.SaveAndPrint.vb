' Saves the main text, prints either text box, serves the custom window buttons and keeps a few
' pieces of editor state. Saving decides whether a real target exists, can write a .bak copy
' first, writes in UTF-8 without a byte order mark or in the default code page, then updates the
' labels and either reports failure or clears the change flag. Printing copies the chosen text
' into Form11.printField and cuts it at page-break markers, printing each section as its own job.
' The methods share form fields such as changes, notNow and isUTF8, and Form2's hidden text boxes
' serve as buffers.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Under On Error Resume Next a failing statement is skipped, so failures are caught only by
    ''' clearing Err before a step and reading Err.Number after it; serr collects the result.
    ''' </summary>
    Public Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        On Error Resume Next
        ' An empty FileName or the placeholder title in either language means there is no target
        ' yet, so Save As takes over.
        If SaveFileDialog1.FileName = "" Or Dateiname.Text = "Untitled" Or Dateiname.Text = "Unbenannt" Then
            SaveAsToolStripMenuItem_Click(Me, e)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        Dim serr As Integer
        serr = 0

        'Create backup file
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Create_Bak_File", 0) = 1 Then
            ' The help files in the application folder never get a backup; GoTo 10 jumps to the
            ' label just before End If, so the file is still saved.
            If SaveFileDialog1.FileName = My.Application.Info.DirectoryPath & "\Help.txt" Or SaveFileDialog1.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" Then GoTo 10
            If System.IO.File.Exists(SaveFileDialog1.FileName) Then
                ' Resets the attributes of an old .bak so the overwriting copy can replace it;
                ' when no .bak exists, the error raised here is cleared on the next line.
                SetAttr(SaveFileDialog1.FileName & ".bak", vbNormal)
                Err.Clear()
                System.IO.File.Copy(SaveFileDialog1.FileName, SaveFileDialog1.FileName & ".bak", True)
                ' Without the backup that was asked for, the file is not overwritten.
                If Err.Number > 0 Then serr = 1 : GoTo 30
            End If
10:
        End If
        'Save the file
        Err.Clear()
        ' The encoding of the last save is kept in isUTF8, so the next save writes the same way.
        If isUTF8 = 1 Then
            Dim encoding_utf8_nobom As New UTF8Encoding(False)
            Dim utfWriter As New StreamWriter(SaveFileDialog1.FileName, False, encoding_utf8_nobom)
            utfWriter.Write(TextBox1.Text)
            utfWriter.Close()
            ' Err is read only after Close, so an error in the constructor, in Write or in Close
            ' all count.
            If Err.Number > 0 Then serr = 1
            isUTF8 = 1
        Else
            ' The bytes of the default code page, without a byte order mark.
            File.WriteAllBytes(SaveFileDialog1.FileName, Encoding.Default.GetBytes(TextBox1.Text))
            If Err.Number > 0 Then serr = 1
            isUTF8 = 0
        End If

30:
        ' Label 30 is also reached after a failed backup, so the labels refresh even when nothing
        ' was written. Dir with attributes 7 (read-only, hidden, system) returns only the file
        ' name part of the path.
        Form2.dnShortener2.Text = Dir(SaveFileDialog1.FileName, 7)
        dnShorten()
        fileLabel.Text = Dir(SaveFileDialog1.FileName, 7)
        Me.Text = Dateiname.Text & " – SELRINO Text File Editor"
        Cursor = Cursors.Arrow

        ' On failure the change flag stays set and a pending quit is cancelled, so unsaved text is
        ' not lost by exiting.
        If serr = 1 Then
            If Form2.Lang.Text = "1" Then
                MsgBox("Beim Speichern trat ein Fehler auf. Bitte speichern Sie diese Datei an einem anderen Ort, um Datenverlust zu vermeiden.", MsgBoxStyle.Critical, "Speichern")
            Else
                MsgBox("An error occurred while saving. Please save this file in a different location to avoid data loss.", MsgBoxStyle.Critical, "Save")
            End If
            quitAfterSaving = 0
        Else
            changes = 0
            ' Exit happens only after changes was reset to 0.
            If quitAfterSaving = 1 Then Application.Exit()
            quitAfterSaving = 0
            updateStatus()
            Me.TextBox1.Focus()
            Form2.FocusOn.Text = "0"
        End If
    End Sub

    Public Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        On Error Resume Next
        ' FocusOn "1" means the second file has focus; everything below then prints TextBox2
        ' instead of TextBox1.
        If Form2.FocusOn.Text = "1" Then
            If Form2.Lang.Text = "1" Then
                MsgBox("Sie befinden sich im Fenster der zweiten Datei. Wenn Sie fortfahren, wird ihr Inhalt gedruckt.", MsgBoxStyle.Information, "Drucken")
            Else
                MsgBox("You are in the window of the second file. If you continue, its content will be printed.", MsgBoxStyle.Information, "Print")
            End If
        End If

        ' Both dialogs get printField's PrintDocument, so orientation and margins set here apply
        ' to the pages it prints.
        PrintDialog1.Document = Form11.printField.PrintDocument
        PageSetupDialog1.Document = Form11.printField.PrintDocument

        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Print_Orientation", 0) = 1 Then
            PageSetupDialog1.PageSettings.Landscape = True
        Else
            PageSetupDialog1.PageSettings.Landscape = False
        End If

        PageSetupDialog1.AllowMargins = True
        ' Margins are in hundredths of an inch, in the order left, right, top, bottom; the stored
        ' strings become integers by implicit conversion, 79 each by default.
        PageSetupDialog1.PageSettings.Margins = _
            New Printing.Margins(GetSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_left", 79), GetSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_right", 79), GetSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_top", 79), GetSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_bottom", 79))
        If PrintDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub

        Cursor = Cursors.WaitCursor
        ' Print_Size 0 gives 8 points, 2 gives 12, any other value (default 1) gives 10.
        Dim c As Integer
        c = 10
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 1) = 0 Then c = 8
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 1) = 2 Then c = 12

        Dim pbrk As Integer
        pbrk = 0
        Dim hasPageb As Integer
        hasPageb = 0
        ' The English marker is searched first; the German one only when no English marker is
        ' present.
        If Form2.FocusOn.Text = "1" Then
            pbrk = InStr(1, TextBox2.Text, "[Page Break]")
            If pbrk = 0 Then pbrk = InStr(1, TextBox2.Text, "[Seitenumbruch]")
        Else
            pbrk = InStr(1, TextBox1.Text, "[Page Break]")
            If pbrk = 0 Then pbrk = InStr(1, TextBox1.Text, "[Seitenumbruch]")
        End If
        If pbrk > 0 Then hasPageb = 1

        ' The source text is copied into Form2.pgBrkPrint, and the loop at label 10 consumes that
        ' buffer one section per print job.
        If hasPageb = 1 Then
            If Form2.FocusOn.Text = "1" Then
                Form2.pgBrkPrint.Text = TextBox2.Text
            Else
                Form2.pgBrkPrint.Text = TextBox1.Text
            End If
10:
            pbrk = 0
            pbrk = InStr(1, Form2.pgBrkPrint.Text, "[Page Break]")
            If pbrk = 0 Then pbrk = InStr(1, Form2.pgBrkPrint.Text, "[Seitenumbruch]")
            If pbrk > 0 Then
                Form2.pgBrkPrint.SelectionStart = 0
                ' InStr is 1-based, so pbrk - 1 characters come before the marker; for "ab[Page
                ' Break]cd", pbrk is 3 and "ab" is selected.
                Form2.pgBrkPrint.SelectionLength = pbrk - 1
                Form11.printField.Text = Form2.pgBrkPrint.SelectedText
                Form11.printField.SelectAll()
                If Form2.FocusOn.Text = "1" Then
                    Form11.printField.SelectionFont = _
                    New System.Drawing.Font(TextBox2.Font.Name, c)
                Else
                    Form11.printField.SelectionFont = _
                    New System.Drawing.Font(TextBox1.Font.Name, c)
                End If
                If (CenterTextToolStripMenuItem.Checked) = True Then
                    Form11.printField.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
                Else
                    Form11.printField.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Left
                End If
                ' Each section gets its own StartPrinting call, so sections start on separate
                ' pages.
                Form11.printField.StartPrinting()
                Form11.printField.Text = ""

                Form11.printField.Text = Form2.pgBrkPrint.SelectedText
                ' Removing the printed section leaves the marker at the start, which the next two
                ' checks strip by its length; "ab[Page Break]cd" becomes "[Page Break]cd" and then
                ' "cd".
                Form2.pgBrkPrint.SelectedText = ""
                If Strings.Left(Form2.pgBrkPrint.Text, 12) = "[Page Break]" Then
                    Form2.pgBrkPrint.SelectionStart = 0
                    Form2.pgBrkPrint.SelectionLength = 12
                    Form2.pgBrkPrint.SelectedText = ""
                End If
                If Strings.Left(Form2.pgBrkPrint.Text, 15) = "[Seitenumbruch]" Then
                    Form2.pgBrkPrint.SelectionStart = 0
                    Form2.pgBrkPrint.SelectionLength = 15
                    Form2.pgBrkPrint.SelectedText = ""
                End If
            Else
                GoTo 20
            End If
            ' The loop ends once no marker is left; label 20 then prints what remains, "cd" in the
            ' example, as the last job.
            GoTo 10
20:
            Form11.printField.Text = Form2.pgBrkPrint.Text
            Form11.printField.SelectAll()
            If Form2.FocusOn.Text = "1" Then
                Form11.printField.SelectionFont = _
                New System.Drawing.Font(TextBox2.Font.Name, c)
            Else
                Form11.printField.SelectionFont = _
                New System.Drawing.Font(TextBox1.Font.Name, c)
            End If
            If (CenterTextToolStripMenuItem.Checked) = True Then
                Form11.printField.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
            Else
                Form11.printField.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Left
            End If
            Form11.printField.StartPrinting()
            Form11.printField.Text = ""

            Cursor = Cursors.Arrow
            Exit Sub
        End If

        ' Without any marker the whole text goes out as a single job.
        If Form2.FocusOn.Text = "1" Then
            Form11.printField.Text = TextBox2.Text
        Else
            Form11.printField.Text = TextBox1.Text
        End If

        Form11.printField.SelectAll()
        If Form2.FocusOn.Text = "1" Then
            Form11.printField.SelectionFont = _
                New System.Drawing.Font(TextBox2.Font.Name, c)
        Else
            Form11.printField.SelectionFont = _
                New System.Drawing.Font(TextBox1.Font.Name, c)
        End If

        If (CenterTextToolStripMenuItem.Checked) = True Then
            Form11.printField.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Else
            Form11.printField.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        End If
        Form11.printField.StartPrinting()
        Form11.printField.Text = ""

        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' When the second pane shows a help file, this reopens the last second file with its selection
    ''' or, if there is none, toggles the pane; in that case it leaves without reaching the
    ''' full-screen check.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        If ShowSecondFileToolStripMenuItem.Checked = True Then
            If OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Help.txt" Or OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" Then
                If ShowSecondFileToolStripMenuItem.Checked = True Then
                    If Len(last2nd) > 0 Then
                        OpenFileDialog2.FileName = last2nd
                        open2nd()
                        ' The saved selection is restored only when both start and length are
                        ' positive.
                        If last2nd_SelStart > 0 And last2nd_SelLength > 0 Then
                            TextBox2.SelectionStart = last2nd_SelStart
                            TextBox2.SelectionLength = last2nd_SelLength
                        End If
                        Exit Sub
                    Else
                        ShowSecondFileToolStripMenuItem_Click(Me, e)
                    End If
                End If
                Exit Sub
            End If
        End If

        If FullScreenToolStripMenuItem.Checked = True Then
            FullScreenToolStripMenuItem_Click(Me, e)
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        On Error Resume Next
        ' Picture boxes act as title-bar buttons, answering the left mouse button only: this one
        ' minimizes, the next closes.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            WindowState = FormWindowState.Minimized
        End If
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' copyChanges and restoreChanges keep the change flag in oldChanges, so it can be put back
    ''' after an edit that should not count as a change.
    ''' </summary>
    Public Sub copyChanges()
        oldChanges = changes
    End Sub

    Public Sub restoreChanges()
        changes = oldChanges
    End Sub

    ''' <summary>
    ''' The text box's own undo is cleared and replaced by a snapshot of text and selection in
    ''' Form2.coUndo and the coUndoSel fields.
    ''' </summary>
    Public Sub createUndo()
        On Error Resume Next
        TextBox1.ClearUndo()
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength
    End Sub

    Public Sub setNotNow()
        notNow = 1
    End Sub

    Public Sub unsetNotNow()
        notNow = 0
    End Sub

    ''' <summary>
    ''' Sorts the lines of TextBox1 after taking the same undo snapshot as createUndo; notNow stays
    ''' 1 while the text is rewritten.
    ''' </summary>
    Public Sub sortieren()
        On Error Resume Next
        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0
        setPos()
        Dim ar() As String
        ' Splitting on CR and then removing CR and LF from each piece handles CRLF breaks; "b"
        ' CRLF "a" CRLF gives "b", LF "a" and an empty piece, and after trimming "b" and "a".
        ar = TextBox1.Text.Split(ControlChars.Cr)
        ' A text that ends with a line break leaves an empty piece after it, which is no line.
        If Strings.Right(TextBox1.Text, 2) = vbCrLf Then ReDim Preserve ar(ar.Length - 2)
        Dim ix As Integer
        For ix = 0 To ar.Length - 1
            ar(ix) = ar(ix).Replace(vbCr, "")
            ar(ix) = ar(ix).Replace(vbLf, "")
        Next ix
        ' RadioButton1 gives ascending order; otherwise the sorted array is read backwards. Every
        ' line of the result, the last one too, ends with CRLF.
        Array.Sort(ar)
        Dim tstr As String
        tstr = ""
        If Form13.RadioButton1.Checked = True Then
            For ix = 0 To ar.Length - 1
                tstr = tstr & ar(ix) & vbCrLf
            Next ix
        Else
            For ix = ar.Length - 1 To 0 Step -1
                tstr = tstr & ar(ix) & vbCrLf
            Next ix
        End If
        TextBox1.Text = tstr
        notNow = 0
    End Sub

    ''' <summary>
    ''' One-shot: the timer turns itself off, then sends a pair of arrow keys that leaves the caret
    ''' where it was. At the end of the text a Right key would do nothing, so Left goes first there.
    ''' </summary>
    Public Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Timer1.Enabled = False
        If Form2.FocusOn.Text = "1" Then
            If TextBox2.SelectionStart = (Len(TextBox2.Text)) Then
                SendKeys.Send("{Left}")
                SendKeys.Send("{Right}")
            Else
                SendKeys.Send("{Right}")
                SendKeys.Send("{Left}")
            End If
        Else
            If TextBox1.SelectionStart = (Len(TextBox1.Text)) Then
                SendKeys.Send("{Left}")
                SendKeys.Send("{Right}")
            Else
                SendKeys.Send("{Right}")
                SendKeys.Send("{Left}")
            End If
        End If
    End Sub

End Class
