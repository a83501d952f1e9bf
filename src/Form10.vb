' Runs a two-step setup wizard: the first step picks English or German, and the second shows the
' matching license agreement, which must be accepted before Continue finishes setup. Load checks
' that both agreement files are present and large enough, unless a `_is_ws` marker file sits next
' to the program. On acceptance, default settings and the language code are saved with
' `SaveSetting`. Unless `_is_ws` exists, desktop and Start Menu shortcuts to Editor.exe are then
' created. Every handler uses On Error Resume Next, so any failing statement is skipped and the
' rest still runs.
Imports System.IO

Public Class Form10
    ''' <summary>
    ''' Set to 1 after a click in the agreement reloads the German text, so that reload happens at
    ''' most once per form instance.
    ''' </summary>
    Dim langSwitched = 0

    ''' <summary>
    ''' Continue is usable only while the acceptance box is ticked; unticking it from code also
    ''' disables Continue through this handler.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        On Error Resume Next

        If CheckBox1.Checked = True Then
            Button2.Enabled = True
        Else
            Button2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Continue moves the wizard from Step0 to Step1 on the first press, and finishes setup on a
    ''' later press, but only if the agreement is accepted.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next

        ' The English button captions are already set by the ComboBox1 handler, so only the German
        ' branch replaces the captions here.
        If Step0.Visible = True Then
            If ComboBox1.Text = "Deutsch" Then
                Label2.Text = "Lesen Sie die folgende Vereinbarung aufmerksam. Sie müssen sie akzeptieren, um fortfahren zu können:"
                CheckBox1.Text = "Ich akzeptiere die Vereinbarung"
                Button1.Text = "Abbrechen"
                Button2.Text = "Weiter"
                RichTextBox1.LoadFile(My.Application.Info.DirectoryPath & "\EULA_DE.rtf")
            Else
                RichTextBox1.LoadFile(My.Application.Info.DirectoryPath & "\EULA_EN.rtf")
            End If
            Step0.Visible = False
            Step1.Visible = True
            ' Continue stays off until CheckBox1 is ticked, because this handler only finishes
            ' setup when the box is checked.
            Button2.Enabled = False
            RichTextBox1.Focus()
        Else
            If CheckBox1.Checked = True Then
                ' These values are stored with `SaveSetting` under the application's settings key;
                ' the language is saved as DE or EN from the ComboBox text.
                SaveSetting("SELRINO Text File Editor gen1", "Settings", "Line_Break", 1)
                SaveSetting("SELRINO Text File Editor gen1", "Settings", "Status_Bar", 1)
                SaveSetting("SELRINO Text File Editor gen1", "Boot", "EULA_Acc", 1)
                If ComboBox1.Text = "Deutsch" Then
                    SaveSetting("SELRINO Text File Editor gen1", "Boot", "Language", "DE")
                Else
                    SaveSetting("SELRINO Text File Editor gen1", "Boot", "Language", "EN")
                End If
                ' When `_is_ws` exists, shortcut creation is skipped entirely and the form just
                ' closes.
                If IO.File.Exists(My.Application.Info.DirectoryPath & "\_is_ws") = False Then
                    Dim WshShell
                    WshShell = CreateObject("WScript.Shell")
                    Dim MyShortcut
                    ' Shortcuts go through the WScript.Shell COM object; WindowStyle 1 opens a
                    ' normal window, and the icon is taken from Editor.exe itself.
                    MyShortcut = WshShell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop & "\SELRINO Text File Editor.lnk")
                    MyShortcut.TargetPath = My.Application.Info.DirectoryPath & "\Editor.exe"
                    MyShortcut.WindowStyle = 1
                    MyShortcut.IconLocation = My.Application.Info.DirectoryPath & "\Editor.exe"
                    MyShortcut.Save()
                    ' The link name follows the chosen language; this shortcut passes `/o` to
                    ' Editor.exe.
                    Dim Translated = "Open File"
                    If ComboBox1.Text = "Deutsch" Then
                        Translated = "Datei öffnen"
                    End If
                    Dim MyShortcut2
                    MyShortcut2 = WshShell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop & "\" & Translated & ".lnk")
                    MyShortcut2.TargetPath = My.Application.Info.DirectoryPath & "\Editor.exe"
                    MyShortcut2.Arguments = "/o"
                    MyShortcut2.WindowStyle = 1
                    MyShortcut2.IconLocation = My.Application.Info.DirectoryPath & "\Editor.exe"
                    MyShortcut2.Save()
                    Dim path = ""
                    For LenDoc = Len(My.Computer.FileSystem.SpecialDirectories.MyDocuments) To 1 Step -1
                        If Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(My.Computer.FileSystem.SpecialDirectories.MyDocuments, LenDoc), 1) = "\" Then
                            path = Microsoft.VisualBasic.Left(My.Computer.FileSystem.SpecialDirectories.MyDocuments, LenDoc)
                            Exit For
                        End If
                    Next
                    ' The Start Menu folder is created before its shortcuts are saved into it.
                    My.Computer.FileSystem.CreateDirectory(path & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\")
                    Dim MyShortcut3
                    MyShortcut3 = WshShell.CreateShortcut(path & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\" & Translated & ".lnk")
                    MyShortcut3.TargetPath = My.Application.Info.DirectoryPath & "\Editor.exe"
                    MyShortcut3.Arguments = "/o"
                    MyShortcut3.WindowStyle = 1
                    MyShortcut3.IconLocation = My.Application.Info.DirectoryPath & "\Editor.exe"
                    MyShortcut3.Save()
                    Dim MyShortcut4
                    MyShortcut4 = WshShell.CreateShortcut(path & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\SELRINO Text File Editor.lnk")
                    MyShortcut4.TargetPath = My.Application.Info.DirectoryPath & "\Editor.exe"
                    MyShortcut4.WindowStyle = 1
                    MyShortcut4.IconLocation = My.Application.Info.DirectoryPath & "\Editor.exe"
                    MyShortcut4.Save()
                    ' The uninstall link passes `/uninst` and uses a translated name.
                    Translated = "Uninstall SELRINO Text File Editor"
                    If ComboBox1.Text = "Deutsch" Then
                        Translated = "Deinstallieren – SELRINO Text File Editor"
                    End If
                    Dim MyShortcut5
                    MyShortcut5 = WshShell.CreateShortcut(path & "AppData\Roaming\Microsoft\Windows\Start Menu\Programs\SELRINO Text File Editor\" & Translated & ".lnk")
                    MyShortcut5.TargetPath = My.Application.Info.DirectoryPath & "\Editor.exe"
                    MyShortcut5.Arguments = "/uninst"
                    MyShortcut5.WindowStyle = 1
                    MyShortcut5.IconLocation = My.Application.Info.DirectoryPath & "\Editor.exe"
                    MyShortcut5.Save()
                End If
                ' The form only closes after acceptance; if the box is unticked, pressing Continue
                ' does nothing.
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Form10_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        Dim crp_failure = 0

        ' If a file is missing, FileLen raises an error that is skipped, leaving crp_failure
        ' unchanged; the `Exists` checks below cover that case.
        If FileLen(My.Application.Info.DirectoryPath & "\EULA_DE.rtf") < 8000 Then
            crp_failure = 1
        End If

        If FileLen(My.Application.Info.DirectoryPath & "\EULA_EN.rtf") < 7000 Then
            crp_failure = 1
        End If

        If IO.File.Exists(My.Application.Info.DirectoryPath & "\EULA_DE.rtf") = False Then
            crp_failure = 1
        End If

        If IO.File.Exists(My.Application.Info.DirectoryPath & "\EULA_EN.rtf") = False Then
            crp_failure = 1
        End If

        ' The `_is_ws` marker overrides every failure found above.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\_is_ws") = True Then
            crp_failure = 0
        End If

        ' `End` terminates the whole application, not just this form.
        If crp_failure = 1 Then
            MsgBox("The installation package is damaged. Setup will exit." & vbCrLf & "Das Installationspaket ist beschädigt. Setup wird beendet.", MsgBoxStyle.Critical, "Error")
            End
        End If


        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("English")
        ComboBox1.Items.Add("Deutsch")

        Dim String_b3 = ""
        ' The first three characters of the installed UI culture are taken in lower case, so de-DE
        ' or de-AT gives `de-`.
        String_b3 = LCase(Microsoft.VisualBasic.Left(System.Globalization.CultureInfo.InstalledUICulture.ToString, 3))

        ' An empty culture string (the invariant culture) also selects German.
        If String_b3 = "" Or String_b3 = "de-" Then
            ComboBox1.Text = "Deutsch"
        Else
            ComboBox1.Text = "English"
        End If

        ' The background colour is copied from Form18 when its isOn text is 1.
        If Form18.isOn.Text = "1" Then Me.BackColor = Form18.BackColor

        ' The timer moves focus to the language box once the form is shown, since setting focus
        ' during Load may not take effect.
        Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        Me.Close()
    End Sub


    ''' <summary>
    ''' Only the button captions follow the selection here; the agreement text is loaded later by
    ''' Button2.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error Resume Next

        If ComboBox1.Text = "Deutsch" Then
            Button1.Text = "Abbrechen"
            Button2.Text = "Weiter"
        Else
            Button1.Text = "Cancel"
            Button2.Text = "Continue"
        End If
    End Sub


    Private Sub RichTextBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles RichTextBox1.MouseDown
        On Error Resume Next

        ' Nothing happens when Form2.Lang reads 1, or after one reload has already happened.
        If Form2.Lang.Text = "1" Then Exit Sub
        If langSwitched = 1 Then Exit Sub

        'DE
        If RichTextBox1.SelectionStart >= 365 And RichTextBox1.SelectionStart <= 390 Then
            GoTo 10
        End If
        ' A click whose caret position falls in 365–390 or 537–567 jumps to label 10; any other
        ' position exits.
        If RichTextBox1.SelectionStart >= 537 And RichTextBox1.SelectionStart <= 567 Then
            GoTo 10
        End If

        Exit Sub

10:
        ' Clearing the tick forces renewed acceptance after the German text is loaded, and also
        ' disables Continue.
        CheckBox1.Checked = False
        RichTextBox1.LoadFile(My.Application.Info.DirectoryPath & "\EULA_DE.rtf")
        RichTextBox1.ScrollToCaret()
        langSwitched = 1
        Exit Sub

    End Sub

    ''' <summary>
    ''' The timer runs once: it disables itself on the first tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Timer1.Enabled = False
        ComboBox1.Focus()
    End Sub

    Private Sub RichTextBox1_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        ' Quotes are removed from the link text and the text is wrapped in a single pair of
        ' quotes, so explorer receives it as one argument.
        Shell("explorer.exe """ & e.LinkText.ToString.Replace("""", "") & """", AppWinStyle.NormalFocus)
        Cursor = Cursors.Arrow
    End Sub
End Class
