' Handles the File menu and related form events for a two-pane text editor whose panes are
' TextBox1 and TextBox2. Preferences such as word wrap, print margins, orientation and the last
' opened file are read and written with GetSetting and SaveSetting under one application name.
' Form2 acts as shared state: FocusOn is "0" when TextBox1 last received the focus, Lang "1"
' selects the German texts, and workCopy and coUndo carry text between forms. Several one-shot
' timers defer work until after startup, and every handler uses On Error Resume Next, so failing
' steps are skipped instead of stopping the handler.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub LineBreakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LineBreakToolStripMenuItem.Click
        On Error Resume Next
        ' Toggles word wrap for both panes at once. With wrap on, only a vertical scroll bar is
        ' kept, because wrapped lines never need horizontal scrolling. The Line_Break setting is
        ' deleted rather than set to 0 when wrap is turned off. Resizing runs in both branches so
        ' the layout adapts to the changed scroll bars.
        If LineBreakToolStripMenuItem.Checked = True Then
            LineBreakToolStripMenuItem.Checked = False
            DeleteSetting("SELRINO Text File Editor gen1", "Settings", "Line_Break")
            TextBox1.WordWrap = False
            TextBox1.ScrollBars = ScrollBars.Both
            TextBox2.WordWrap = False
            TextBox2.ScrollBars = ScrollBars.Both
            Resizing()
        Else
            LineBreakToolStripMenuItem.Checked = True
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Line_Break", 1)
            TextBox1.WordWrap = True
            TextBox1.ScrollBars = ScrollBars.Vertical
            TextBox2.WordWrap = True
            TextBox2.ScrollBars = ScrollBars.Vertical
            Resizing()
        End If
    End Sub

    Private Sub NewWindowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewWindowToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        ' The presence of the "_is_ws" marker file in the program folder decides which executable
        ' name is started. The "/n" argument is checked in Timer3_Tick, where it hides Form12 in
        ' the new instance.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\_is_ws") Then
            Shell("""" & My.Application.Info.DirectoryPath & "\SELRINO Text File Editor.exe"" /n", AppWinStyle.NormalFocus)
        Else
            Shell("""" & My.Application.Info.DirectoryPath & "\Editor.exe"" /n", AppWinStyle.NormalFocus)
        End If
        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub PageSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PageSettingsToolStripMenuItem.Click
        On Error Resume Next
        ' The dialog edits the print document of Form11's printField, so the choices apply to
        ' later printing from there.
        PageSetupDialog1.Document = Form11.printField.PrintDocument
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Print_Orientation", 0) = 1 Then
            PageSetupDialog1.PageSettings.Landscape = True
        Else
            PageSetupDialog1.PageSettings.Landscape = False
        End If
        PageSetupDialog1.AllowMargins = True
        ' Each margin falls back to 79 when it has never been saved. The Margins constructor takes
        ' left, right, top, bottom, which is not the order used when saving below. The string
        ' returned by GetSetting is converted to Integer implicitly.
        PageSetupDialog1.PageSettings.Margins = New System.Drawing.Printing.Margins(GetSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_left", 79), GetSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_right", 79), GetSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_top", 79), GetSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_bottom", 79))
        ' Settings are stored only when the dialog is confirmed, so Cancel leaves the saved
        ' margins and orientation unchanged.
        If PageSetupDialog1.ShowDialog() = DialogResult.OK Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_left", PageSetupDialog1.PageSettings.Margins.Left)
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_top", PageSetupDialog1.PageSettings.Margins.Top)
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_right", PageSetupDialog1.PageSettings.Margins.Right)
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Printing_Margin_bottom", PageSetupDialog1.PageSettings.Margins.Bottom)
            If PageSetupDialog1.PageSettings.Landscape Then
                SaveSetting("SELRINO Text File Editor gen1", "Settings", "Print_Orientation", 1)
            Else
                SaveSetting("SELRINO Text File Editor gen1", "Settings", "Print_Orientation", 0)
            End If
        End If
    End Sub

    Private Sub ConvertFirstLetterToUpperCaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertFirstLetterToUpperCaseToolStripMenuItem.Click
        On Error Resume Next
        ' The command works only on TextBox1, so it just beeps when the other pane has the focus.
        If Form2.FocusOn.Text = "1" Then
            Beep()
        Else
            If TextBox1.SelectionLength = 0 Then
                If Form2.Lang.Text = "1" Then
                    If MsgBox("Möchten Sie diese Änderung auf den gesamten Text anwenden?", vbQuestion + vbYesNo, "Den Ersten Buchstaben großschreiben") = vbNo Then Exit Sub
                Else
                    If MsgBox("Do you want to apply this change to the complete text?", vbQuestion + vbYesNo, "Convert First Letter to Upper Case") = vbNo Then Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            ' notNow is held at 1 for the whole conversion and reset before updateStatus.
            notNow = 1
            ' Keeps the text and selection from before the change in coUndo, coUndoSelStart and
            ' coUndoSelLength for a later undo.
            Form2.coUndo.Text = TextBox1.Text
            coUndoSelStart = TextBox1.SelectionStart
            coUndoSelLength = TextBox1.SelectionLength

            Dim nowCur, nowLen, selAll, nowNowCur, nowNowLen, hadChanges As Integer
            nowCur = TextBox1.SelectionStart
            nowLen = TextBox1.SelectionLength
            selAll = 0
            ' With no selection, the whole text is selected and selAll records this. The text is
            ' then handed to Form14 through Form2.workCopy.
            If TextBox1.SelectionLength = 0 Then TextBox1.SelectAll() : selAll = 1
            Form2.workCopy.Text = TextBox1.SelectedText
            nowNowCur = TextBox1.SelectionStart
            nowNowLen = TextBox1.SelectionLength
            ' Form14 is shown modally in mode 0 with its Timer1 already running, and the code
            ' continues only after it closes. The result is read back from workCopy.
            Form14.setMode(0)
            Form14.Timer1.Enabled = True
            Form14.ShowDialog()
            ' Restores the range that was handed over, since the modal dialog can change
            ' TextBox1's selection.
            TextBox1.SelectionStart = nowNowCur
            TextBox1.SelectionLength = nowNowLen
            hadChanges = 0
            ' hadChanges marks the case where the document had no unsaved edits and the text came
            ' back identical. In that case changes is reset to 0 after the replacement.
            If changes = 0 And TextBox1.SelectedText = Form2.workCopy.Text Then hadChanges = 1
            ' Both branches write workCopy back over the selection. The branch for text ending
            ' without a line feed also selects all of workCopy first and clears it afterwards.
            If Asc(Microsoft.VisualBasic.Right(Form2.workCopy.Text, 1)) = 10 Then
                TextBox1.SelectedText = Form2.workCopy.Text
            Else
                Form2.workCopy.SelectAll()
                TextBox1.SelectedText = Form2.workCopy.Text
                TextBox1.SelectionStart = nowCur
                TextBox1.SelectionLength = nowLen
                Form2.workCopy.Clear()
            End If
            TextBox1.SelectionStart = nowCur
            TextBox1.SelectionLength = nowLen
            Form2.workCopy.Text = ""
            ' After a whole-text run, the caret is collapsed to its old position and Timer1_Tick
            ' is called directly. DoEvents then lets pending messages run before the original
            ' caret and selection length are restored.
            If selAll = 1 Then
                TextBox1.SelectionStart = nowCur
                TextBox1.SelectionLength = 0
                Timer1_Tick(Me, e)
                Application.DoEvents()
                TextBox1.SelectionStart = nowCur
                TextBox1.SelectionLength = nowLen
            End If
            If hadChanges = 1 Then changes = 0
            notNow = 0
            updateStatus()
            Me.Cursor = Cursors.Arrow
        End If
    End Sub
    Private Sub DiscardChangesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiscardChangesToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Beep()
        Else
            Dim mr
            If Form2.Lang.Text = "1" Then
                mr = MsgBox("Möchten Sie Änderungen an dieser Datei verwerfen?", vbQuestion + vbYesNo, "Änderungen verwerfen")
            Else
                mr = MsgBox("Do you want to discard changes to this file?", vbQuestion + vbYesNo, "Discard Changes")
            End If
            If mr = vbYes Then
                ' discardU8 takes the current isUTF8 value before openProcedure(0) reloads the
                ' file.
                If isUTF8 = 1 Then
                    discardU8 = 1
                Else
                    discardU8 = 0
                End If
                openProcedure(0)
            End If
        End If
    End Sub

    Private Sub OpenFolderOfTheFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenFolderOfTheFileToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        Dim fd As String = ""
        If Form2.FocusOn.Text = "1" Then
            ' Scans backward for the last path separator, so fd keeps the trailing separator. For
            ' example, "C:\Docs\a.txt" becomes "C:\Docs\".
            For i = Len(OpenFileDialog2.FileName) To 1 Step -1
                If Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(OpenFileDialog2.FileName, i), 1) = IO.Path.DirectorySeparatorChar Then
                    fd = Microsoft.VisualBasic.Left(OpenFileDialog2.FileName, i)
                    Exit For
                End If
            Next
        Else
            ' Untitled documents, in either language, and an empty file name have no folder to
            ' show, so the handler exits and restores the cursor.
            If OpenFileDialog1.FileName = "" Or Dateiname.Text = "Untitled" Or Dateiname.Text = "Unbenannt" Then
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
            For i = Len(OpenFileDialog1.FileName) To 1 Step -1
                If Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(OpenFileDialog1.FileName, i), 1) = IO.Path.DirectorySeparatorChar Then
                    fd = Microsoft.VisualBasic.Left(OpenFileDialog1.FileName, i)
                    Exit For
                End If
            Next
        End If
        ' fd keeps its trailing separator, and the quotes keep folders whose names contain spaces
        ' as one argument.
        Shell("explorer.exe """ & fd & """", AppWinStyle.NormalFocus)
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        On Error Resume Next
        ' Discard Changes starts disabled on every opening. It is enabled only when TextBox1 has
        ' the focus, the file is named and changes is 1.
        DiscardChangesToolStripMenuItem.Enabled = False
        If Form2.FocusOn.Text = "1" Then
            ' When the other pane has the focus but the second file is not shown, the Open Folder
            ' entry keeps whatever state it had before.
            If ShowSecondFileToolStripMenuItem.Checked Then
                If OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Help.txt" Or OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" Then
                    OpenFolderOfTheFileToolStripMenuItem.Enabled = False
                Else
                    OpenFolderOfTheFileToolStripMenuItem.Enabled = True
                End If
            End If
        Else
            If OpenFileDialog1.FileName = "" Or Dateiname.Text = "Untitled" Or Dateiname.Text = "Unbenannt" Then
                OpenFolderOfTheFileToolStripMenuItem.Enabled = False
            Else
                If changes = 1 Then DiscardChangesToolStripMenuItem.Enabled = True
                ' The bundled help files are never offered for Open Folder.
                If OpenFileDialog1.FileName = My.Application.Info.DirectoryPath & "\Help.txt" Or OpenFileDialog1.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" Then
                    OpenFolderOfTheFileToolStripMenuItem.Enabled = False
                Else
                    OpenFolderOfTheFileToolStripMenuItem.Enabled = True
                End If
            End If
        End If
        Dim inc = 0
        If Form2.Lang.Text = "1" Then
            ' The default path of the help file for the active language is used whenever no
            ' Last_File has been saved.
            If IO.File.Exists(GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_File", My.Application.Info.DirectoryPath & "\Hilfe.txt")) Then
                ' Dir returns only the file name, and the attribute flags let it also match
                ' read-only, hidden and system files.
                Form2.dnShortener.Text = Dir(GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_File", My.Application.Info.DirectoryPath & "\Hilfe.txt"), FileAttribute.ReadOnly Or FileAttribute.Hidden Or FileAttribute.System)
                Form2.dnShortener.Font = LastDNToolStripMenuItem.Font
5:
                ' Removes one trailing character per pass until dnShortener is no wider than 1.5
                ' times Label1's width. For example, with Label1 100 pixels wide, text is cut
                ' until it fits 150 pixels. When anything was removed, "..." is appended
                ' afterwards, so the final text can be slightly wider than that limit.
                If Form2.dnShortener.Width > Fix(Label1.Width * 1.5) Then
                    Form2.dnShortener.Text = Microsoft.VisualBasic.Left(Form2.dnShortener.Text, Len(Form2.dnShortener.Text) - 1)
                    inc = 1
                    GoTo 5
                End If
                If inc = 1 Then Form2.dnShortener.Text = Form2.dnShortener.Text & "..."
                ' "&1" makes 1 the access key of the menu entry.
                LastDNToolStripMenuItem.Text = "&1: " & Form2.dnShortener.Text
                LastDNToolStripMenuItem.Enabled = True
            Else
                LastDNToolStripMenuItem.Text = "&1: (keine)"
                LastDNToolStripMenuItem.Enabled = False
            End If
        Else
            ' Same check and shortening as the German branch, using the English help file as the
            ' default path.
            If IO.File.Exists(GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_File", My.Application.Info.DirectoryPath & "\Help.txt")) Then
                Form2.dnShortener.Text = Dir(GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_File", My.Application.Info.DirectoryPath & "\Help.txt"), FileAttribute.ReadOnly Or FileAttribute.Hidden Or FileAttribute.System)
                Form2.dnShortener.Font = LastDNToolStripMenuItem.Font
6:
                If Form2.dnShortener.Width > Fix(Label1.Width * 1.5) Then
                    Form2.dnShortener.Text = Microsoft.VisualBasic.Left(Form2.dnShortener.Text, Len(Form2.dnShortener.Text) - 1)
                    inc = 1
                    GoTo 6
                End If
                If inc = 1 Then Form2.dnShortener.Text = Form2.dnShortener.Text & "..."
                LastDNToolStripMenuItem.Text = "&1: " & Form2.dnShortener.Text
                LastDNToolStripMenuItem.Enabled = True
            Else
                LastDNToolStripMenuItem.Text = "&1: (none)"
                LastDNToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        On Error Resume Next
        ' Runs once per enabling. It shows again each search, replace or go-to window whose flag
        ' marks it as open.
        Timer2.Enabled = False
        If searchIsOpen = 1 Then Form5.Show()
        If replaceIsOpen = 1 Then Form6.Show()
        If gotoIsOpen = 1 Then Form7.Show()
    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        On Error Resume Next
        ' Raises Opacity by 0.1 per tick, so the form reaches full opacity after 10 ticks. Only
        ' then does the timer stop and the startup steps run.
        fadeInStep += 1
        Opacity = fadeInStep / 10
        If fadeInStep = 10 Then
            Timer3.Enabled = False
            If Command() = "/n" Then
                Form12.Hide()
                Activate()
            End If
            ' On the first run the flag is saved as 0 before Form4 is shown. Clearing the example
            ' text restores changes, so the cleared text does not count as an edit. On that run
            ' the "/o" and file arguments do not start Timer8 or Timer7.
            If GetSetting("SELRINO Text File Editor gen1", "Boot", "1st_run", 1) = 1 Then
                SaveSetting("SELRINO Text File Editor gen1", "Boot", "1st_run", 0)
                Dim thisC = changes
                Form4.ShowDialog()
                If TextBox1.Text = "Beispieltext" Or TextBox1.Text = "Example Text" Then TextBox1.Text = ""
                changes = thisC
            Else
                ' "/n" needs nothing further here, "/o" defers its work to Timer8, and any other
                ' non-empty command line is handed to Timer7.
                If Command() = "/n" Then
                ElseIf Command() = "/o" Then
                    Timer8.Enabled = True
                ElseIf Len(Command()) > 0 Then
                    Timer7.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TextBox1.GotFocus
        On Error Resume Next
        ' Restores the selection saved when TextBox1 or the form lost the focus or by setPos, then
        ' marks TextBox1 as the focused box.
        TextBox1.SelectionStart = lastSelStart
        TextBox1.SelectionLength = lastSelLength
        Form2.FocusOn.Text = "0"
    End Sub

    Private Sub Form1_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus, TextBox1.LostFocus
        On Error Resume Next
        ' Fires when either the form or TextBox1 loses the focus, so TextBox1_GotFocus can restore
        ' this selection later.
        lastSelStart = TextBox1.SelectionStart
        lastSelLength = TextBox1.SelectionLength
    End Sub

    Sub setPos()
        On Error Resume Next
        ' Takes the same snapshot on demand, for code that changes TextBox1's selection outside
        ' the focus events.
        lastSelStart = TextBox1.SelectionStart
        lastSelLength = TextBox1.SelectionLength
    End Sub

    Private Sub FullScreenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FullScreenToolStripMenuItem1.Click
        On Error Resume Next
        ' Delegates to the other full-screen item, so both menu entries behave the same way.
        FullScreenToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub Label1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label1.MouseDown
        On Error Resume Next
        ' Right clicks are ignored. Other buttons open the project web page in the browser, in
        ' German or English to match Lang.
        If e.Button = MouseButtons.Right Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        If Form2.Lang.Text = "1" Then
            Shell("explorer.exe ""https://www.texteditor-home.example/editor/""", AppWinStyle.NormalFocus)
        Else
            Shell("explorer.exe ""https://www.texteditor-home.example/editor/en.php""", AppWinStyle.NormalFocus)
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub LastDNToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LastDNToolStripMenuItem.Click
        On Error Resume Next
        Dim myStr As String
        If changes = 1 Then
            Dim md
            If Form2.Lang.Text = "1" Then
                ' OkCancel plus AbortRetryIgnore is 1 + 2 = 3, which equals
                ' MsgBoxStyle.YesNoCancel. The reply is therefore Yes, No or Cancel.
                md = MsgBox("Das Dokument wurde seit dem letzten Speichern geändert." & vbCrLf & "Möchten Sie die Änderungen jetzt speichern?", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, "Text File Editor")
            Else
                md = MsgBox("The document has been modified since last saving." & vbCrLf & "Do you want to save changes now?", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, "Text File Editor")
            End If
            If md = vbCancel Then Exit Sub
            ' Yes saves and then stops, so the last file is not opened in the same click. No goes
            ' on and drops the unsaved edits.
            If md = vbYes Then SaveToolStripMenuItem_Click(Me, e) : Exit Sub
        End If
        ' myStr remembers the file being left, and the stored last file becomes the one to open.
        myStr = OpenFileDialog1.FileName
        If Form2.Lang.Text = "1" Then
            OpenFileDialog1.FileName = GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_File", My.Application.Info.DirectoryPath & "\Hilfe.txt")
        Else
            OpenFileDialog1.FileName = GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_File", My.Application.Info.DirectoryPath & "\Help.txt")
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_File_UTF8", 0) = 1 Then
            discardU8 = 1
        Else
            discardU8 = 0
        End If
        ' The file being left is stored as the new last file together with its isUTF8 flag.
        ' Untitled documents, an empty save name and the help files are skipped. Opening the last
        ' file therefore swaps it with the current one.
        If Dateiname.Text = "Untitled" Or Dateiname.Text = "Unbenannt" Or SaveFileDialog1.FileName = "" Then GoTo 10
        If myStr = My.Application.Info.DirectoryPath & "\Help.txt" Then GoTo 10
        If myStr = My.Application.Info.DirectoryPath & "\Hilfe.txt" Then GoTo 10
        SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_File", SaveFileDialog1.FileName)
        SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_File_UTF8", isUTF8)
10:
        ' Every path that gets this far, stored or skipped, reaches openProcedure(1).
        openProcedure(1)
    End Sub

    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        On Error Resume Next
        ' Runs once per enabling. It refreshes the status of the second pane only while the second
        ' file is shown.
        Timer4.Enabled = False
        updateStatus()
        If ShowSecondFileToolStripMenuItem.Checked Then updateStatus2()
    End Sub
End Class
