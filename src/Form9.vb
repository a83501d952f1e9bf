''' <summary>
''' Runs an update-check dialog in English or German. German is chosen when Form2.Lang.Text is "1".
''' Continue (Button2) saves an encoded timestamp to the registry, downloads a version file, checks
''' its last two characters, and then either reports that the program is current or opens a download
''' page in the browser. encpats encodes the current date and time into pats, and decpats reverses
''' that layout into pats_chk. While a check runs, both buttons are disabled, and FormClosing uses
''' Button1's disabled state to refuse closing.
''' </summary>
Public Class Form9
    ''' <summary>
    ''' Counts double-clicks on PictureBox1 and returns to 0 after every seventh.
    ''' </summary>
    Dim ccnt
    ''' <summary>
    ''' pats receives the output of encpats, and pats_chk receives the output of decpats.
    ''' </summary>
    Dim pats, pats_chk As String

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        ' Disabling the timer on its first tick makes the focus move happen only once.
        Timer1.Enabled = False
        Button2.Focus()
    End Sub
    Private Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ccnt = 0
        If Form2.Lang.Text = "1" Then
            Me.Text = "Auf Aktualisierungen prüfen"
            Label1.Text = "Wählen Sie ""Weiter"", um nach Aktualisierungen zu suchen."
            Label2.Text = "Mit dem Klick auf ""Weiter"" akzeptieren Sie unsere"
            Button1.Text = "Abbrechen"
            Button2.Text = "Weiter"
            LinkLabel1.Text = "Datenschutzerklärung"
        Else
            Label1.Text = "Choose ""Continue"" to check for updates."
        End If

        ' Places the link directly after Label2's text so the two read as one sentence in either
        ' language.
        LinkLabel1.Left = Label2.Left + Label2.Width - LinkLabel1.Margin.Left * 2

        Label2.Visible = True
        LinkLabel1.Visible = True

        ' When Form18.isOn is "1", the form copies Form18's background and uses a pale link colour
        ' for all link states.
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
            LinkLabel1.ActiveLinkColor = Color.FromArgb(224, 224, 255)
            LinkLabel1.DisabledLinkColor = Color.FromArgb(224, 224, 255)
            LinkLabel1.LinkColor = Color.FromArgb(224, 224, 255)
        End If
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        If Form2.Lang.Text = "1" Then
            Shell("explorer.exe ""https://www.vendor.example/datenschutz.php""", AppWinStyle.NormalFocus)
        Else
            Shell("explorer.exe ""https://www.vendor.example/privacy.php""", AppWinStyle.NormalFocus)
        End If
        Me.Cursor = Cursors.Arrow
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        Close()
    End Sub

    Sub encpats()
        On Error Resume Next
        Dim lpats, inp As String
        Dim j, mlt
        Dim cc As Integer
        inp = Now.ToLongDateString() + " " + Now.ToLongTimeString()
        cc = 0
        ' Each character is shifted down by one and the next one up by one, alternating, starting
        ' with a downward shift.
        For ltps = 1 To Len(inp)
            If cc = 1 Then
                lpats = lpats + Chr(Asc(Strings.Right(Strings.Left(inp, ltps), 1)) + 1)
            Else
                lpats = lpats + Chr(Asc(Strings.Right(Strings.Left(inp, ltps), 1)) - 1)
            End If
            If cc = 0 Then
                cc = 1
            Else
                cc = 0
            End If
            ' j stays unset for the first four characters, so it adds nothing there. It becomes 7
            ' from character 5 and 12 from character 9.
            If ltps > 4 Then
                j = 7
            End If
            If ltps > 8 Then
                j = 12
            End If
            ' Each character is followed by ltps + j random filler characters. For example,
            ' character 1 gets 1 filler, character 5 gets 5 + 7 = 12, and character 9 gets 9 + 12
            ' = 21.
            For mlt = 1 To ltps + j
                ' Fillers have character codes 65 to 122.
                lpats = lpats + Chr(65 + Fix(Rnd() * 58))
            Next
        Next
        pats = lpats
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        encpats()
        ' Prot_0 is written only on the first check, while Prot_1 is overwritten on every check.
        If GetSetting("SELRINO Text File Editor gen1", "Boot", "Prot_0", "") = "" Then
            SaveSetting("SELRINO Text File Editor gen1", "Boot", "Prot_0", pats)
        End If
        SaveSetting("SELRINO Text File Editor gen1", "Boot", "Prot_1", pats)

        If Form2.Lang.Text = "1" Then
            Label1.Text = "Bitte warten Sie einen Augenblick..."
        Else
            Label1.Text = "Please wait a moment..."
        End If
        Label2.Visible = False
        LinkLabel1.Visible = False

        Label1.Refresh()
        Button1.Enabled = False
        Button2.Enabled = False
        Me.Refresh()
        ' DownloadFile blocks, and this loop then keeps the UI responsive until Timer2's first
        ' tick turns the timer off.
        Timer2.Enabled = True
        ' Uses a 10-second timeout, shows the progress UI, and does not overwrite an existing
        ' file.
        My.Computer.Network.DownloadFile("http://www.vendor.example/data/version_data", FileIO.SpecialDirectories.Temp + "\jmmgtfe_data.tmp", "", "", False, 10000, True)
        Do
            Application.DoEvents()
        Loop While Timer2.Enabled
        FileOpen(1, FileIO.SpecialDirectories.Temp + "\jmmgtfe_data.tmp", OpenMode.Input)
        Dim line As String
        ' Only the first line is read. Under On Error Resume Next, a missing file leaves line
        ' empty, which leads to the failure branch.
        line = LineInput(1)
        FileClose(1)
        System.IO.File.Delete(FileIO.SpecialDirectories.Temp + "\jmmgtfe_data.tmp")
        If Strings.Left(line, 20) = "#JMMGTFE_Latest_Ver:" Then
            ' The reply counts as current only when its last two characters are "16". Any other
            ' suffix opens the download page.
            If Strings.Right(line, 2) = "16" Then
                If Form2.Lang.Text = "1" Then
                    MsgBox("Diese Version ist auf dem neuesten Stand.", MsgBoxStyle.Information, "Auf Aktualisierungen prüfen")
                Else
                    MsgBox("This is the latest version.", MsgBoxStyle.Information, "Check for Updates")
                End If
            Else
                Me.Cursor = Cursors.WaitCursor
                If Form2.Lang.Text = "1" Then
                    Shell("explorer.exe ""http://goto.vendor.example/129.html""", AppWinStyle.NormalFocus)
                Else
                    Shell("explorer.exe ""http://goto.vendor.example/128.html""", AppWinStyle.NormalFocus)
                End If
                Me.Cursor = Cursors.Arrow
            End If
        Else
            If Form2.Lang.Text = "1" Then
                MsgBox("Die Update-Informationen konnten nicht abgerufen werden. Bitte prüfen Sie Ihre Internetverbindung.", MsgBoxStyle.Critical, "Auf Aktualisierungen prüfen")
            Else
                MsgBox("The update information could not be retrieved. Please check your internet connection. ", MsgBoxStyle.Critical, "Check for Updates")
            End If

            ' Restores the start-up prompt and re-enables the buttons so the user can try again.
            If Form2.Lang.Text = "1" Then
                Label1.Text = "Wählen Sie ""Weiter"", um nach Aktualisierungen zu suchen."
            Else
                Label1.Text = "Choose ""Continue"" to check for updates."
            End If

            Label2.Visible = True
            LinkLabel1.Visible = True

            Me.Cursor = Cursors.Arrow
            Button1.Enabled = True
            Button2.Enabled = True

            Exit Sub
        End If

        Me.Cursor = Cursors.Arrow
        ' Button1 must be enabled before Close, because FormClosing cancels any close while it is
        ' disabled.
        Button1.Enabled = True
        Button2.Enabled = True
        Close()
    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        On Error Resume Next
        Timer2.Enabled = False
    End Sub
    Private Sub Form9_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Stops the dialog from closing while a check is running.
        If Button1.Enabled = False Then e.Cancel = True
    End Sub
    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        On Error Resume Next
        ' Nothing happens until at least one check has stored Prot_0.
        If GetSetting("SELRINO Text File Editor gen1", "Boot", "Prot_0", "") = "" Then Exit Sub
        ccnt = ccnt + 1
        If ccnt = 7 Then
            decpats(GetSetting("SELRINO Text File Editor gen1", "Boot", "Prot_0", ""))
            MsgBox(pats_chk, MsgBoxStyle.Information, "Prot_0")
            decpats(GetSetting("SELRINO Text File Editor gen1", "Boot", "Prot_1", ""))
            MsgBox(pats_chk, MsgBoxStyle.Information, "Prot_1")
            ccnt = 0
        End If
    End Sub
    Sub decpats(ipats As String)
        On Error Resume Next
        Dim ccn, mat, mcnt As Integer
        Dim nrez As String
        ccn = 0
        nrez = ""
        mcnt = 0
        ' Changing ij inside the loop skips the fillers that encpats added. For example, ij=1
        ' reads a character, mcnt=1 moves ij to 2, and Next brings it to 3, the second encoded
        ' character.
        For ij = 1 To Len(ipats)
            mat = 0
            If ccn = 1 Then
                nrez = nrez + Chr(Asc(Strings.Right(Strings.Left(ipats, ij), 1)) - 1)
                mcnt = mcnt + 1
                ij = ij + mcnt
                ' Uses the same 7 and 12 thresholds as j in encpats, so from the fifth character
                ' on the skip length matches the inserted filler count.
                If mcnt > 4 Then mat = 7
                If mcnt > 8 Then mat = 12
                ij = ij + mat
                ccn = 0
            Else
                ' The first character gets +1, undoing the -1 shift from encpats, and the shift
                ' direction alternates after that.
                nrez = nrez + Chr(Asc(Strings.Right(Strings.Left(ipats, ij), 1)) + 1)
                mcnt = mcnt + 1
                ij = ij + mcnt
                If mcnt > 4 Then mat = 7
                If mcnt > 8 Then mat = 12
                ij = ij + mat
                ccn = 1
            End If
        Next
        pats_chk = nrez
    End Sub
End Class
