''' <summary>J1, J2: the first start behind the licence dialog.</summary>
Module StartTests
    <Test>
    Sub J01_FirstStartAcceptsLicenceAndShowsOptionsOnce()
        ' Starting the editor goes through the licence dialog, so afterwards the Boot section must
        ' hold the accepted licence and the chosen language.
        StartEditor()
        Equal("1", Setting("Boot", "EULA_Acc"), "EULA_Acc")
        Equal("EN", Setting("Boot", "Language"), "Language")
        Equal("Untitled – SELRINO Text File Editor", F1.Text, "title")
        Check(Messages.Any(Function(m) m.StartsWith("Options|")), "the one-time Options dialog appeared")
        ' The shortcut files are read as plain text here, so the checks look for the target and
        ' argument lines inside them rather than resolving a real link.
        Dim desktop = File.ReadAllText(Path.Combine(Home, "Desktop", "Open File.lnk"))
        Check(desktop.Contains("TargetPath=" & AppDir & "\Editor.exe") AndAlso desktop.Contains("Arguments=/o"), "Open File shortcut: " & desktop)
        Check(File.Exists(Path.Combine(Home, "Desktop", "SELRINO Text File Editor.lnk")), "program shortcut")
        Dim menu = Path.Combine(Home, "AppData", "Roaming", "Microsoft", "Windows", "Start Menu", "Programs", "SELRINO Text File Editor")
        Check(File.ReadAllText(Path.Combine(menu, "Uninstall SELRINO Text File Editor.lnk")).Contains("Arguments=/uninst"), "uninstall shortcut")
        Check(File.Exists(Path.Combine(menu, "Open File.lnk")) AndAlso File.Exists(Path.Combine(menu, "SELRINO Text File Editor.lnk")), "start menu shortcuts")
        ' The test expects exactly two recorded dialog messages across both starts, so any dialog
        ' shown by the second start would make the count fail.
        Restart()
        Equal(2, Messages.Count, "a second start shows no dialog")
    End Sub

    <Test>
    Sub J01b_TheGermanVersionOfTheAgreement()
        ' These locals are written from inside the dialog handlers and checked only after
        ' StartAgain returns.
        Dim english = "", german = "", stillAccepted = True
        Answer("Setup", Sub(f)
                            Dim d = DirectCast(f, Editor.Form10)
                            d.ComboBox1.SelectedItem = "English"
                            d.Button2.PerformClick()
                            d.CheckBox1.Checked = True
                            english = d.RichTextBox1.Text
                            ' Character 370 falls inside the link text, which the later check
                            ' places at 365 to 388 ("German version - Deutsch" is 24 characters).
                            ' The +2 and +4 pixel offsets move the click off the glyph's corner
                            ' and into the character.
                            Dim p = d.RichTextBox1.PointToScreen(d.RichTextBox1.GetPositionFromCharIndex(370))
                            Process.Start("xdotool", "mousemove " & (p.X + 2) & " " & (p.Y + 4) & " click 1").WaitForExit()
                            ' The German text arrives only after the real mouse click is handled,
                            ' so a 50 ms timer on the UI thread polls for it instead of reading
                            ' the box right away.
                            Dim poll As New System.Windows.Forms.Timer With {.Interval = 50}
                            AddHandler poll.Tick, Sub()
                                                      If Not d.RichTextBox1.Text.Contains("Endbenutzer") Then Return
                                                      poll.Stop()
                                                      german = d.RichTextBox1.Text
                                                      ' The checkbox state is read before it is ticked
                                                      ' again, so this records whether changing the text
                                                      ' cleared the earlier acceptance.
                                                      stillAccepted = d.CheckBox1.Checked
                                                      d.CheckBox1.Checked = True
                                                      d.Button2.PerformClick()
                                                  End Sub
                            poll.Start()
                        End Sub)
        ' The one-time Options dialog that follows the accepted licence is closed with Button2 so
        ' that start-up can finish.
        Answer("Option", Sub(f) DirectCast(f, Editor.Form4).Button2.PerformClick())
        StartAgain()
        Equal("German version - Deutsch", english.Substring(365, 24), "the link to the German version")
        Check(german.StartsWith("SELRINO Text File Editor – Endbenutzer-Lizenzvereinbarung"), "German agreement shown")
        Check(Not stillAccepted, "the acceptance is cleared when the text changes")
    End Sub

    <Test>
    Sub J02_DecliningEndsTheProgramAndCleansUp()
        Answer("Setup", Sub(f)
                            Dim d = DirectCast(f, Editor.Form10)
                            d.ComboBox1.SelectedItem = "English"
                            d.Button2.PerformClick()
                            ' Button2 moves past the language page and Button1 declines the
                            ' agreement.
                            d.Button1.PerformClick()
                        End Sub)
        Dim window = F1
        window.Show()
        ' Declining may either dispose the window or only hide it, so both count as the program
        ' ending.
        WaitFor("the program to end", Function() window.IsDisposed OrElse Not window.Visible)
        Equal("", Setting("Boot", "EULA_Acc"), "EULA_Acc")
        ' The program starts itself again with /cancel_setup, which cleans up and hands the
        ' uninstall batch to Explorer.
        WaitFor("the clean-up", Function() ExplorerLog().Contains("~jmmgtfe_uninst.bat"), 60)
    End Sub

    <Test>
    Sub J03_UninstallRemovesShortcutsAndSettings()
        StartEditor()
        ' The /uninst process reads the settings from disk, so the accepted licence must be stored
        ' there first.
        SettingsOnDisk("Boot", "EULA_Acc")
        Dim p = StartProgram("/uninst")
        ' Return confirms the window titled exactly "Uninstall"; the 30-second wait below fails
        ' the test if no confirmation ends the process.
        PressInWindow("^Uninstall$", "Return")
        Check(p.WaitForExit(30000), "the program ends")
        Check(Not File.Exists(Path.Combine(Home, "Desktop", "Open File.lnk")), "desktop shortcut removed")
        Dim menu = Path.Combine(Home, "AppData", "Roaming", "Microsoft", "Windows", "Start Menu", "Programs", "SELRINO Text File Editor")
        Check(Not Directory.Exists(menu), "start menu folder removed: " & If(Directory.Exists(menu), String.Join(",", Directory.GetFileSystemEntries(menu)), ""))
        ' This directory is where the runtime stores VB program settings for the current user, so
        ' its absence means the settings were deleted.
        Check(Not Directory.Exists(Path.Combine(Home, ".mono", "registry", "CurrentUser", "software", "vb and vba program settings", "selrino text file editor gen1")), "settings removed")
        ' The whole log must equal one path and one line feed, so the batch is handed over exactly
        ' once.
        Equal(Home & "\~jmmgtfe_uninst.bat" & vbLf, ExplorerLog(), "batch handed to Explorer")
        Check(File.ReadAllText(Path.Combine(Home, "~jmmgtfe_uninst.bat")).Contains("echo Uninstallation complete."), "uninstall batch")
    End Sub

    <Test>
    Sub J04_OpenTheFileOfTheCommandLine()
        StartEditor()
        SettingsOnDisk("Boot", "1st_run")
        Dim p = MakeFile("given.txt", "from the command line")
        ' The path is quoted so that it stays one argument even if it contains spaces.
        Dim program = StartProgram("""" & p & """")
        WaitFor("the file's window", Function() WindowCount("^given\.txt .* SELRINO Text File Editor$") = 1, 60)
        program.Kill()
        ' Opening a missing file raises the Open dialog, and Return accepts it.
        program = StartProgram("""" & Path.Combine(Home, "missing.txt") & """")
        PressInWindow("^Open$", "Return")
        ' The count of 2 covers the untitled window already open in the test and the new process's
        ' window.
        WaitFor("the untitled window", Function() WindowCount("^Untitled .* SELRINO Text File Editor$") = 2, 30)
        program.Kill()
    End Sub

    <Test>
    Sub J05_OpenDialogAtStartAndCancel()
        StartEditor()
        SettingsOnDisk("Boot", "1st_run")
        Dim program = StartProgram("/o")
        PressInWindow("^Open$", "Escape")
        ' Escape cancels the Open dialog shown at start-up, and the whole process must then exit.
        Check(program.WaitForExit(30000), "cancelling the Open dialog closes the window")
    End Sub

    <Test>
    Sub J06_NewWindowFadesInBehindItsCover()
        StartEditor()
        SettingsOnDisk("Boot", "1st_run")
        SetText("first window")
        ' The depth limit of 1 counts only top-level windows, which is where a cover would appear.
        Dim before = WindowCount("", "--maxdepth 1")
        Menu(F1.WindowToolStripMenuItem, F1.NewWindowToolStripMenuItem)
        WaitFor("a second untitled window", Function() WindowCount("^Untitled .* SELRINO Text File Editor$") = 2, 60)
        ' The new window, and no cover, is added to the screen.
        Pump(1000)
        Equal(before + 1, WindowCount("", "--maxdepth 1"), "top-level windows")
        Equal("first window", F1.TextBox1.Text, "the first window stays as it was")
    End Sub
End Module
