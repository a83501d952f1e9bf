Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Globalization
Imports System.Threading
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once at startup and decides the path from the command line: "/cancel_setup" and a
    ''' confirmed "/uninst" fall through to the cleanup block at label 10, while any other argument,
    ''' or "/uninst" when the marker file exists, jumps to skipa for normal startup.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' With errors resumed, every failing statement is skipped and the next one runs, so
        ' missing shortcuts, a missing registry key or a folder that is not empty never stop the
        ' cleanup or the startup.
        On Error Resume Next

        'FW: Fehler formspezifisch unterdrücken!

        Dim Language As String

        'Uninstallation prüfen
        If VB.LCase(VB.Command()) = "/cancel_setup" Then
        ElseIf VB.LCase(VB.Command()) = "/uninst" Then

            ' A file named "_is_ws" in the application folder makes "/uninst" skip the question
            ' and the cleanup and start normally; the same marker also suppresses the region
            ' warning further down.
            If File.Exists(My.Application.Info.DirectoryPath & "\_is_ws") = False Then

                ' The language comes from the saved settings and defaults to "EN", so the question
                ' and the batch messages are in English unless "DE" was stored.
                Language = GetSetting("SELRINO Text File Editor gen1", "Boot", "Language", "EN")
                ' Declared as Object, so comparing it with MsgBoxResult.Yes relies on late-bound
                ' conversion of the dialog result.
                Dim uninstq As Object

                'guck mal hier: DE
                If Language = "DE" Then
                    uninstq = MsgBox("Möchten Sie den ""SELRINO Text File Editor"" jetzt deinstallieren?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Deinstallieren")
                Else
                    uninstq = MsgBox("Do you want to uninstall the ""SELRINO Text File Editor"" now?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Uninstall")
                End If

                ' Yes leaves the If block and continues at label 10 with the cleanup; only No ends
                ' the program here.
                If uninstq = MsgBoxResult.Yes Then


                Else

                    ' Declining ends the application with nothing removed.
                    Application.Exit()
                    Exit Sub

                End If

            Else

                GoTo skipa

            End If

        Else

            GoTo skipa

        End If

10:
        ' The "/cancel_setup" path never read a saved language, so it is fixed to English here,
        ' and the batch script below takes its English branch.
        If VB.LCase(VB.Command()) = "/cancel_setup" Then

            Language = "EN"

        End If

        ' The current directory is the fallback when the Documents path contains no backslash, as
        ' the comment below explains.
        Dim userDir As String = CurDir() & "\"

        Dim i As Integer

        ' Walks back to the last backslash to get the parent of the Documents folder, with its
        ' trailing slash. For example, "C:\Users\Name\Documents" gives "C:\Users\Name\". If there
        ' is no backslash (Mono), userDir stays the current folder, the one that the licence
        ' dialog's relative path created the start menu folder in.
        For i = Len(My.Computer.FileSystem.SpecialDirectories.MyDocuments) To 1 Step -1

            If VB.Right(VB.Left(My.Computer.FileSystem.SpecialDirectories.MyDocuments, i), 1) = "\" Then

                userDir = VB.Left(My.Computer.FileSystem.SpecialDirectories.MyDocuments, i)

                Exit For

            End If

        Next

        ' Desktop shortcuts are removed under both the current and the older product names, in
        ' English and German, because any of them may exist.
        File.Delete(My.Computer.FileSystem.SpecialDirectories.Desktop & "\SELRINO Text File Editor.lnk")
        File.Delete(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Text File Editor.lnk")
        File.Delete(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Open File.lnk")
        File.Delete(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Datei öffnen.lnk")

        ' Each shortcut is deleted before the folder because Directory.Delete without the
        ' recursive flag only removes an empty folder.
        If Directory.Exists(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\") Then

            File.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\SELRINO Text File Editor.lnk")
            File.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\Open File.lnk")
            File.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\Datei öffnen.lnk")


            File.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\Uninstall SELRINO Text File Editor.lnk")


            File.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\Deinstallieren – SELRINO Text File Editor.lnk")

            Directory.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\")

        End If

        ' Same cleanup for the start menu folder under the older product name, again removing
        ' every shortcut before the folder itself.
        If Directory.Exists(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\Text File Editor\") Then

            File.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\Text File Editor\Text File Editor.lnk")
            File.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\Text File Editor\Open File.lnk")
            File.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\Text File Editor\Datei öffnen.lnk")

            File.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\Text File Editor\Uninstall Text File Editor.lnk")
            File.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\Text File Editor\Text File Editor deinstallieren.lnk")

            Directory.Delete(userDir & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\Text File Editor\")

        End If

        ' Removes the whole settings group from the registry, including every section such as Boot
        ' and Settings, so the next start counts as a first run and the licence must be accepted
        ' again.
        DeleteSetting("SELRINO Text File Editor gen1")

        ' The program cannot delete its own running executable, so it writes a batch script to the
        ' temp folder that does the file removal after the program has exited; file number 1 must
        ' be closed with FileClose before the script is launched.
        FileOpen(1, My.Computer.FileSystem.SpecialDirectories.Temp & "\~jmmgtfe_uninst.bat", OpenMode.Output)
        PrintLine(1, "@echo off")
        PrintLine(1, "color 3F")
        PrintLine(1, "cls")
        If Language = "EN" Then
            PrintLine(1, "echo Please wait...")
        Else
            PrintLine(1, "echo Bitte warten Sie...")
        End If
        ' The 4 second pause gives this process time to exit so Editor.exe is no longer locked
        ' when the script deletes it.
        PrintLine(1, "@timeout /t 4 /nobreak > NUL")

        PrintLine(1, "@del ""C:\ProgramData\SELRINO Communications\Editor\EULA_DE.rtf""")
        PrintLine(1, "@del ""C:\ProgramData\SELRINO Communications\Editor\EULA_EN.rtf""")
        PrintLine(1, "@del ""C:\ProgramData\SELRINO Communications\Editor\Hilfe.txt""")
        PrintLine(1, "@del ""C:\ProgramData\SELRINO Communications\Editor\Help.txt""")
        PrintLine(1, "@del ""C:\ProgramData\SELRINO Communications\Editor\Editor.exe""")
        ' rd without /s only removes an empty folder, so these two lines succeed only after all
        ' the files above are gone, and the parent goes only if nothing else is in it.
        PrintLine(1, "@rd ""C:\ProgramData\SELRINO Communications\Editor\""")
        PrintLine(1, "@rd ""C:\ProgramData\SELRINO Communications\""")

        PrintLine(1, "@cls")

        If Language = "EN" Then
            PrintLine(1, "echo Uninstallation complete.")
        Else
            PrintLine(1, "echo Deinstallation abgeschlossen.")
        End If

        PrintLine(1, "echo.")

        ' A further 3 second pause keeps the completion message on screen before the window is
        ' cleared.
        PrintLine(1, "@timeout /t 3 /nobreak > NUL") 'VISTA

        PrintLine(1, "@cls")

        FileClose(1)

        ' Resets the help files' attributes to normal before the script runs, because plain del,
        ' without /f or /a, does not remove read-only or hidden files.
        SetAttr("C:\ProgramData\SELRINO Communications\Editor\Help.txt", vbNormal)
        SetAttr("C:\ProgramData\SELRINO Communications\Editor\Hilfe.txt", vbNormal)

        ' The script is handed to explorer.exe so it runs as a separate process and this program
        ' can exit right away, which the 4 second pause in the script depends on.
        Shell("explorer.exe """ & My.Computer.FileSystem.SpecialDirectories.Temp & "\~jmmgtfe_uninst.bat""", AppWinStyle.NormalFocus)

        Application.Exit()
        Exit Sub
' Normal startup begins here; every path that does not uninstall or cancel arrives at this label.
skipa:

        Form18.checkContrast()

        ' A stored EULA_Acc of 0, or no value at all because of the default, means the licence has
        ' not been accepted yet, so the first-run steps below run.
        If GetSetting("SELRINO Text File Editor gen1", "Boot", "EULA_Acc", 0) = 0 Then
            Dim _USA_CA As Integer = 0
            If Not File.Exists(My.Application.Info.DirectoryPath & "\_is_ws") Then
                ' Matches the last three characters of the culture name, so "en-US" gives "-us"
                ' and "fr-CA" gives "-ca"; any one of the four checks, on either the formatting or
                ' the UI culture, sets the flag.
                If VB.LCase(VB.Right(CultureInfo.CurrentCulture.ToString, 3)) = "-us" Then
                    _USA_CA = 1
                End If
                If VB.LCase(VB.Right(CultureInfo.CurrentCulture.ToString, 3)) = "-ca" Then
                    _USA_CA = 1
                End If
                If VB.LCase(VB.Right(CultureInfo.CurrentUICulture.ToString, 3)) = "-us" Then
                    _USA_CA = 1
                End If
                If VB.LCase(VB.Right(CultureInfo.CurrentUICulture.ToString, 3)) = "-ca" Then
                    _USA_CA = 1
                End If
                If _USA_CA = 1 Then
                    MsgBox("This application is not available in the USA and Canada. Please make sure that your region is set correctly in Windows settings. By using this app, you confirm that you do not live in one of these countries.", MsgBoxStyle.Exclamation, "Setup")
                End If
            End If
            ' Shown modally, so execution waits here until the dialog closes and the setting is
            ' read again only afterwards.
            Form10.ShowDialog()
            ' If the dialog closed without storing an acceptance, the program restarts itself with
            ' "/cancel_setup", which runs the cleanup block above, and then this instance exits.
            If GetSetting("SELRINO Text File Editor gen1", "Boot", "EULA_Acc", 0) = 0 Then
                Shell(My.Application.Info.DirectoryPath & "\Editor.exe /cancel_setup", AppWinStyle.NormalFocus)
                Application.Exit()
                Exit Sub
            Else
                If _USA_CA = 1 Then
                    ' The confirmation is stored only after the licence was accepted and only when
                    ' the region flag was set.
                    SaveSetting("SELRINO Text File Editor gen1", "Boot", "Confirmed_not_USA_or_Canada", 1)
                End If
            End If
        End If

        ' Form2.Lang.Text = "1" serves as the German flag that the text block further down in this
        ' method checks.
        If GetSetting("SELRINO Text File Editor gen1", "Boot", "Language", "EN") = "DE" Then
            Form2.Lang.Text = "1"
        End If

        'First Step: Detect screen resolution
        oldRes = My.Computer.Screen.Bounds.Width.ToString & "x" & My.Computer.Screen.Bounds.Height.ToString

        'Text Input Limiting
        leftLimiter.Width = 1
        rightLimiter.Width = 1

        'Set File Properties

        OpenFileDialog1.FileName = ""
        SaveFileDialog1.FileName = ""

        ' Each saved option is applied by calling the same handler a menu click uses, so the menu
        ' state and the layout change together.
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Limit_Page_Width", 0) = 1 Then

            LimitPageWidthToolStripMenuItem_Click(Me, e)

        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Line_Break", 0) = 1 Then

            LineBreakToolStripMenuItem_Click(Me, e)

        End If


        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Status_Bar", 0) = 1 Then

            StatusBarToolStripMenuItem_Click(Me, e)

        End If

        ' The setting is read as text, and CBool turns "1" into True and "0" into False.
        If CBool(GetSetting("SELRINO Text File Editor gen1", "Settings", "Reserve_Space", 0)) = True Then

            oskSpace.Visible = True

        End If

        ' Resizing and the status update run after the status bar and the reserved space have been
        ' set, so the layout takes both into account.
        Resizing()

        updateStatus()

        Dim toolTip1 As New ToolTip()

        ' Only the German branch overwrites menu texts; in the English branch the menus keep their
        ' existing texts and only tooltips and the title are set.
        If Form2.Lang.Text = "1" Then

            FileToolStripMenuItem.Text = "&Datei"
            EditToolStripMenuItem.Text = "&Bearbeiten"
            ViewToolStripMenuItem.Text = "&Ansicht"
            SearchToolStripMenuItem.Text = "&Suchen"
            AdvancedToolStripMenuItem.Text = "&Erweitert"
            OptionsToolStripMenuItem.Text = "&Optionen"
            WindowToolStripMenuItem.Text = "&Fenster"

            NewToolStripMenuItem.Text = "&Neu"
            OpenToolStripMenuItem.Text = "Ö&ffnen..."
            SaveToolStripMenuItem.Text = "&Speichern"
            ' The trailing spaces are part of the text and affect how wide the menu item is drawn.
            SaveAsToolStripMenuItem.Text = "Speichern &unter...                    "
            DiscardChangesToolStripMenuItem.Text = "Änderungen &verwerfen"
            OpenFolderOfTheFileToolStripMenuItem.Text = "&Ordner der Datei öffnen"
            PrintToolStripMenuItem.Text = "&Drucken..."
            PageSettingsToolStripMenuItem.Text = "Sei&te einrichten..."
            PropertiesToolStripMenuItem.Text = "&Eigenschaften"
            CloseToolStripMenuItem.Text = "S&chließen"

            UndoToolStripMenuItem.Text = "&Rückgängig"
            CutToolStripMenuItem.Text = "&Ausschneiden"
            CopyToolStripMenuItem.Text = "&Kopieren"
            DeleteToolStripMenuItem.Text = "&Löschen"
            PasteToolStripMenuItem.Text = "&Einfügen"
            SelectAllToolStripMenuItem.Text = "Alles &markieren                         "
            InsertDateAndTimeToolStripMenuItem.Text = "&Datum und Uhrzeit einfügen"
            InsertBulletPointToolStripMenuItem.Text = "Auf&zählungszeichen einfügen"
            InsertSpecialCharacterToolStripMenuItem.Text = "&Sonderzeichen einfügen..."

            FindToolStripMenuItem.Text = "&Suchen..."
            ReplaceToolStripMenuItem.Text = "&Ersetzen...     "
            GoToToolStripMenuItem.Text = "&Gehe zu..."

            LimitPageWidthToolStripMenuItem.Text = "&Seitenbreite begrenzen          "
            LineBreakToolStripMenuItem.Text = "&Zeilenumbruch"
            StatusBarToolStripMenuItem.Text = "S&tatusleiste"
            SchriftVerkleinernToolStripMenuItem.Text = "Schrift ver&kleinern"
            SchriftVergrößernToolStripMenuItem.Text = "Schrift verg&rößern"
            CenterTextToolStripMenuItem.Text = "Text ze&ntrieren"
            ShowSecondFileToolStripMenuItem.Text = "Zweite &Datei anzeigen..."
            FullScreenToolStripMenuItem.Text = "&Ganzer Bildschirm"

            SortToolStripMenuItem.Text = "&Sortieren..."
            CheckForOpenBracketsToolStripMenuItem.Text = "Auf offene &Klammern prüfen"
            InsertPageBreakToolStripMenuItem.Text = "&Seitenumbruch einfügen"
            FormatCodeToolStripMenuItem.Text = "Code &formatieren"
            RemoveAnomaliesToolStripMenuItem.Text = "&Anomalien korrigieren"
            RemoveEmptyLinesToolStripMenuItem.Text = "Mehrfache &Leerzeilen entfernen"
            RemoveAllEmptyLinesToolStripMenuItem.Text = "&Alle Leerzeilen entfernen"
            RemoveMultipleSpaceCharactersToolStripMenuItem.Text = "&Mehrfache Leerzeichen entfernen"
            RemoveLeadingAndTrailingSpacesToolStripMenuItem.Text = "&Führende und nachgestellte Leerzeichen entf."

            RemoveAllLineBreaksToolStripMenuItem.Text = "Alle &Zeilenumbrüche entfernen"

            CreateHashToolStripMenuItem.Text = "&Hashwert erstellen"

            TextModulesToolStripMenuItem.Text = "&Textbausteine..."

            ' In menu text "&&" shows a literal ampersand, while a single "&" marks the access
            ' key.
            DrawLinesTablesToolStripMenuItem.Text = "Linien && Tabellen &zeichnen..."

            UpperAndLowerCaseToolStripMenuItem.Text = "&Groß- und Kleinschreibung"
            ConvertToLowerCaseToolStripMenuItem.Text = "In &Kleinschreibung umwandeln"
            ConvertToUpperCaseToolStripMenuItem.Text = "In &Großschreibung umwandeln"
            ConvertFirstLetterToUpperCaseToolStripMenuItem.Text =
                "Den &ersten Buchstaben eines Worts großschreiben"

            ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem.Text =
                "Den ersten Buchstaben eines &Satzes großschreiben"

            NewWindowToolStripMenuItem.Text = "&Neues Fenster"

            ReadmeToolStripMenuItem.Text = "&Hilfe"
            CheckForUpdatesToolStripMenuItem.Text = "&Auf Aktualisierungen prüfen..."
            MoreProductsToolStripMenuItem.Text = "Weitere &Produkte"
            SELRINOToolsOnlineToolCollectionToolStripMenuItem.Text = "&SELRINO Tools (Online-Toolsammlung)"
            OperationCenterFileManagerToolStripMenuItem.Text = "&Operation Center (Dateimanager)"
            WriteaDocumentWordProcessorToolStripMenuItem.Text = "&Write-a-Document (Textverarbeitung)"
            ÜberToolStripMenuItem.Text = "Ü&ber..."

            'edT popu
            UndoToolStripMenuItem1.Text = "&Rückgängig"
            ' These items belong to the text box context menu and get the same translations as
            ' their main menu counterparts.
            CutToolStripMenuItem1.Text = "&Ausschneiden"
            CopyToolStripMenuItem1.Text = "&Kopieren"
            DeleteToolStripMenuItem1.Text = "&Löschen"
            PasteToolStripMenuItem1.Text = "&Einfügen"
            SelectallToolStripMenuItem1.Text = "Alles &markieren"
            InsertDateAndTimeToolStripMenuItem1.Text = "&Datum und Uhrzeit einfügen"

            FindToolStripMenuItem1.Text = "&Suchen..."
            ReplaceToolStripMenuItem1.Text = "&Ersetzen...     "
            GoToToolStripMenuItem1.Text = "&Gehe zu..."

            ShowSecondFileToolStripMenuItem1.Text = "Zweite &Datei anzeigen..."
            FullScreenToolStripMenuItem1.Text = "Ganzer &Bildschirm"

            SelectThisWordToolStripMenuItem.Text = "Dieses &Wort markieren"
            SelectThisParagraphToolStripMenuItem.Text = "Diesen Absat&z markieren"

            CloseToolStripMenuItem1.Text = "S&chließen"
            FullScreenToolStripMenuItem2.Text = "Ganzer &Bildschirm"

            'edT popu - down

            'Tooltips
            toolTip1.SetToolTip(SaveSym, "Speichern")
            toolTip1.SetToolTip(PictureBox1, "Minimieren")
            toolTip1.SetToolTip(PictureBox2, "Schließen")

            'Title
            Dateiname.Text = "Unbenannt"
            Text = "Unbenannt – SELRINO Text File Editor"
        Else

            'Tooltips
            toolTip1.SetToolTip(SaveSym, "Save")
            toolTip1.SetToolTip(PictureBox1, "Minimise")
            toolTip1.SetToolTip(PictureBox2, "Close")

            'Title
            Dateiname.Text = "Untitled"
            Text = "Untitled – SELRINO Text File Editor"

        End If

        ' The file label starts with the same placeholder name that was just set for the language.
        fileLabel.Text = Dateiname.Text


        ' The save icon is shown by default; when it is hidden, the menu strip's left padding is
        ' replaced with Form2.paddingNoIcon.Width so the menus move into the space the icon used.
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Show_Save", 1) = 0 Then

            SaveSym.Visible = False
            MenuStrip1.Padding = New Padding(Form2.paddingNoIcon.Width, MenuStrip1.Padding.Top, MenuStrip1.Padding.Right, MenuStrip1.Padding.Bottom)

        End If


        'Center Text
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Center_Text", 0) = 1 Then

            ' Both text boxes get the same alignment so they stay consistent, and the menu check
            ' mark matches the saved state.
            TextBox1.TextAlign = HorizontalAlignment.Center
            TextBox2.TextAlign = HorizontalAlignment.Center
            CenterTextToolStripMenuItem.Checked = True

        End If

        'Font

        setFont()

        loadDesign()

        ' The fade effect is on by default; with "/n", Form12 is given exactly this form's
        ' position and size before it is shown.
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Fade_Effect", 1) = 1 Then

            If VB.Command$() = "/n" Then


                Form12.Top = Me.Top
                Form12.Left = Me.Left
                Form12.Width = Me.Width
                Form12.Height = Me.Height

                Form12.Show()

            End If


            ' With fading enabled only Timer3 starts here, so the "/o" and file argument timers in
            ' the other branch are not started on this path.
            Timer3.Enabled = True

        Else

            ' Without fading the window is made fully opaque at once, then "/o" starts Timer8 and
            ' any other non-empty argument except "/n" starts Timer7.
            Me.Opacity = 1

            If VB.Command$() = "/n" Then
            ElseIf VB.Command$() = "/o" Then
                Timer8.Enabled = True
            Else
                If VB.Len(VB.Command$()) > 0 Then

                    Timer7.Enabled = True


                End If
            End If

        End If


        ' UTF-8 is turned on only when the setting is 1; otherwise isUTF8 keeps its current value.
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "UTF-8_by_default", 0) = 1 Then

            isUTF8 = 1

        End If

        ' Timer6 is started at the end of every normal startup, whatever the fade and argument
        ' checks above decided.
        Timer6.Enabled = True

    End Sub

    ''' <summary>
    ''' Builds one font from the saved name and size, "Consolas" at 12 points by default, and gives
    ''' the same Font object to both text boxes; if the font cannot be created, the error is skipped
    ''' and both boxes keep their current font.
    ''' </summary>
    Public Sub setFont()

        On Error Resume Next

        TextBox1.Font = New Font(GetSetting("SELRINO Text File Editor gen1", "Settings", "Font", "Consolas"), CSng(GetSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12)), FontStyle.Regular)
        TextBox2.Font = TextBox1.Font

    End Sub


    ''' <summary>
    ''' Unlike the startup check, this sets the UTF-8 flag without reading any saved setting.
    ''' </summary>
    Public Sub setUTF8()

        On Error Resume Next

        isUTF8 = 1


    End Sub


End Class
