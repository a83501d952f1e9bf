' Presents an options dialog that reads the editor's stored preferences with GetSetting into its
' combo boxes and check boxes, and writes them back with SaveSetting when the user applies them.
' Form4_Load fills the lists in German or English depending on Form2.Lang.Text and selects the
' stored values. It then disables Button3, which from then on acts as a "changed since last apply"
' flag that every change handler sets. Apply runs from Button3, or from Button1 when that flag is
' set. It saves each control's value and updates Form1 by toggling its controls and calling
' loadDesign, Resizing and setFont. Button2 closes without saving anything.
Imports System.Drawing.Text
Public Class Form4
    ''' <summary>
    ''' Closes without calling Apply, so edits made since the last apply are never written to the
    ''' settings store.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves only while Button3 is still enabled, meaning something changed since the dialog loaded
    ''' or was last applied; otherwise it just closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        If Button3.Enabled = True Then
            Apply()
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes every control's value to the Settings section and updates Form1 to match. The old
    ''' Design and Reserve_Space values are read first, so the Form1 refresh calls for those two
    ''' settings run only when their stored values actually changed.
    ''' </summary>
    Sub Apply()
        On Error Resume Next
        ' Snapshot taken before any SaveSetting below, and compared with the re-read value further
        ' down.
        Dim myDesign As String = GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6)
        Dim myReserveSpace As String = GetSetting("SELRINO Text File Editor gen1", "Settings", "Reserve_Space", 0)
        ' Maps the displayed name to a stored number by its text, not by its list position,
        ' because the numbers do not follow the order in which Form4_Load adds the items. For
        ' example, "Golden" is the second item but is stored as 6, and "Rot"/"Red" is the eighth
        ' item but is stored as 10. Both German and English names are tested, so the mapping works
        ' whichever language filled the list. If the text matches no name, Design keeps its old
        ' value.
        If ComboBox1.Text = "Weiß" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 0)
        If ComboBox1.Text = "Golden" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6)
        If ComboBox1.Text = "Blau" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 1)
        If ComboBox1.Text = "Grau" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 2)
        If ComboBox1.Text = "Dunkel" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 3)
        If ComboBox1.Text = "Bernstein" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 4)
        If ComboBox1.Text = "Grün" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 5)
        If ComboBox1.Text = "Rot" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 10)
        If ComboBox1.Text = "Dunkelblau" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 9)
        If ComboBox1.Text = "Dunkelgrau" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 7)
        If ComboBox1.Text = "Schwarz" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 8)
        If ComboBox1.Text = "White" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 0)
        If ComboBox1.Text = "Golden" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6)
        If ComboBox1.Text = "Blue" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 1)
        If ComboBox1.Text = "Grey" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 2)
        If ComboBox1.Text = "Dark" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 3)
        If ComboBox1.Text = "Amber" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 4)
        If ComboBox1.Text = "Green" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 5)
        If ComboBox1.Text = "Red" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 10)
        If ComboBox1.Text = "Dark Blue" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 9)
        If ComboBox1.Text = "Dark Grey" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 7)
        If ComboBox1.Text = "Black" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Design", 8)
        ' Print size codes are 0 for the smaller size, 1 for normal and 2 for the larger size;
        ' "Normal" is the same word in both languages, so one test covers both.
        If ComboBox2.Text = "Normal" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 1)
        If ComboBox2.Text = "Kleiner" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 0)
        If ComboBox2.Text = "Größer" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 2)
        If ComboBox2.Text = "Smaller" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 0)
        If ComboBox2.Text = "Larger" Then SaveSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 2)
        ' Both sides are strings, so an unchanged choice compares equal and the empty Then branch
        ' skips the restyle. Example: the stored value is "6" and the user picks "Blau"; 1 is
        ' saved, the re-read gives "1", the strings differ and Form1 is restyled.
        If myDesign = GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) Then
        Else
            ' An empty editor gets localized sample text before loadDesign runs; existing text is
            ' left as it is.
            If Form1.TextBox1.Text = "" Then
                If Form2.Lang.Text = "1" Then
                    Form1.TextBox1.Text = "Beispieltext"
                Else
                    Form1.TextBox1.Text = "Example Text"
                End If
            End If
            Form1.loadDesign()
        End If
        ' Fade_Effect is only stored here; no other form is changed by it.
        If CheckBox1.Checked = True Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Fade_Effect", 1)
        Else
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Fade_Effect", 0)
        End If
        ' Switches the menu strip's left padding between the widths of Form2.paddingIcon and
        ' Form2.paddingNoIcon, keeping the top, right and bottom padding unchanged.
        If CheckBox2.Checked = True Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Show_Save", 1)
            Form1.MenuStrip1.Padding = New System.Windows.Forms.Padding(Form2.paddingIcon.Width, Form1.MenuStrip1.Padding.Top, Form1.MenuStrip1.Padding.Right, Form1.MenuStrip1.Padding.Bottom)
            ' In full screen the save symbol stays hidden even when the option is on; only the
            ' setting and the padding change.
            If Form1.FullScreenToolStripMenuItem.Checked = False Then
                Form1.SaveSym.Visible = True
            End If
        Else
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Show_Save", 0)
            Form1.SaveSym.Visible = False
            Form1.MenuStrip1.Padding = New System.Windows.Forms.Padding(Form2.paddingNoIcon.Width, Form1.MenuStrip1.Padding.Top, Form1.MenuStrip1.Padding.Right, Form1.MenuStrip1.Padding.Bottom)
        End If
        If CheckBox3.Checked = True Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Reserve_Space", 1)
            ' Visibility is set before the Resizing check below, so a relayout sees the new state.
            Form1.oskSpace.Visible = True
        Else
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Reserve_Space", 0)
            Form1.oskSpace.Visible = False
        End If
        ' The UTF-8 and backup flags are only stored; Form1 is not touched for them here.
        If CheckBox4.Checked = True Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "UTF-8_by_default", 1)
        Else
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "UTF-8_by_default", 0)
        End If
        If CheckBox5.Checked = True Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Create_Bak_File", 1)
        Else
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Create_Bak_File", 0)
        End If
        ' Resizing runs only when the stored Reserve_Space value differs from the snapshot taken
        ' at the start, the same way Design is handled above.
        If myReserveSpace = GetSetting("SELRINO Text File Editor gen1", "Settings", "Reserve_Space", 0) Then
        Else
            Form1.Resizing()
        End If
        ' The font is saved and setFont is called on every apply, whether or not the font changed.
        SaveSetting("SELRINO Text File Editor gen1", "Settings", "Font", ComboBox3.Text)
        Form1.setFont()
    End Sub
    ''' <summary>
    ''' Fills the controls from the stored settings, using German texts when Form2.Lang.Text is "1"
    ''' and English otherwise. Setting Text and Checked here fires the change handlers, which enable
    ''' Button3. It is disabled again as the last step so the dialog opens with nothing pending.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        ComboBox1.Items.Clear()
        If Form2.Lang.Text = "1" Then
            Button2.Text = "Cancel"
            Button3.Text = "Anwenden"
            ComboBox1.Items.Add("Weiß")
            ComboBox1.Items.Add("Golden")
            ComboBox1.Items.Add("Blau")
            ComboBox1.Items.Add("Grau")
            ComboBox1.Items.Add("Dunkel")
            ComboBox1.Items.Add("Bernstein")
            ComboBox1.Items.Add("Grün")
            ComboBox1.Items.Add("Rot")
            ComboBox1.Items.Add("Dunkelblau")
            ComboBox1.Items.Add("Dunkelgrau")
            ComboBox1.Items.Add("Schwarz")
            ' Selects the entry that matches the stored Design number, which defaults to 6
            ' (Golden) when nothing is stored; the number-to-name pairs mirror those in Apply.
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 0 Then ComboBox1.Text = "Weiß"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 6 Then ComboBox1.Text = "Golden"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 1 Then ComboBox1.Text = "Blau"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 2 Then ComboBox1.Text = "Grau"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 3 Then ComboBox1.Text = "Dunkel"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 4 Then ComboBox1.Text = "Bernstein"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 5 Then ComboBox1.Text = "Grün"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 10 Then ComboBox1.Text = "Rot"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 9 Then ComboBox1.Text = "Dunkelblau"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 7 Then ComboBox1.Text = "Dunkelgrau"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 8 Then ComboBox1.Text = "Schwarz"
        Else
            ComboBox1.Items.Add("White")
            ComboBox1.Items.Add("Golden")
            ComboBox1.Items.Add("Blue")
            ComboBox1.Items.Add("Grey")
            ComboBox1.Items.Add("Dark")
            ComboBox1.Items.Add("Amber")
            ComboBox1.Items.Add("Green")
            ComboBox1.Items.Add("Red")
            ComboBox1.Items.Add("Dark Blue")
            ComboBox1.Items.Add("Dark Grey")
            ComboBox1.Items.Add("Black")
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 0 Then ComboBox1.Text = "White"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 6 Then ComboBox1.Text = "Golden"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 1 Then ComboBox1.Text = "Blue"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 2 Then ComboBox1.Text = "Grey"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 3 Then ComboBox1.Text = "Dark"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 4 Then ComboBox1.Text = "Amber"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 5 Then ComboBox1.Text = "Green"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 10 Then ComboBox1.Text = "Red"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 9 Then ComboBox1.Text = "Dark Blue"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 7 Then ComboBox1.Text = "Dark Grey"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 8 Then ComboBox1.Text = "Black"
        End If
        ComboBox2.Items.Clear()
        If Form2.Lang.Text = "1" Then
            ComboBox2.Items.Add("Kleiner")
            ComboBox2.Items.Add("Normal")
            ComboBox2.Items.Add("Größer")
            ' Print_Size defaults to 1, which selects the normal size.
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 1) = 0 Then ComboBox2.Text = "Kleiner"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 1) = 1 Then ComboBox2.Text = "Normal"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 1) = 2 Then ComboBox2.Text = "Größer"
            ' Replaces the Button2 text set earlier in this branch; the English branch leaves the
            ' labels and check boxes with whatever texts they already have.
            Button2.Text = "Abbrechen"
            Label1.Text = "Design:"
            Label2.Text = "Schriftgröße beim Druck:"
            Label3.Text = "Schriftart:"
            LinkLabel1.Text = "Standard wiederherstellen"
            CheckBox1.Text = "&Programmfenster beim Start einblenden"
            CheckBox2.Text = """&Speichern""-Symbol in der Menüleiste zeigen"
            CheckBox3.Text = "Platz für Bildschirmtastatur &reservieren"
            CheckBox4.Text = "Dateien standardmäßig in &UTF-8 öffnen und speichern"
            CheckBox5.Text = "&Beim Speichern Sicherungsdatei erstellen (.bak)"
            Me.Text = "Optionen"
        Else
            ComboBox2.Items.Add("Smaller")
            ComboBox2.Items.Add("Normal")
            ComboBox2.Items.Add("Larger")
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 1) = 0 Then ComboBox2.Text = "Smaller"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 1) = 1 Then ComboBox2.Text = "Normal"
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Print_Size", 1) = 2 Then ComboBox2.Text = "Larger"
        End If
        ComboBox3.Items.Clear()
        ' Lists every installed font family by name, skipping any with an empty name; the stored
        ' font, Consolas by default, is then put into the box text.
        Dim myFont As New InstalledFontCollection()
        Dim myLoop As Integer
        Dim myFamily As FontFamily() = myFont.Families
        For myLoop = 0 To myFamily.Length - 1
            If myFamily(myLoop).Name = "" Then
            Else
                ComboBox3.Items.Add(myFamily(myLoop).Name)
            End If
        Next
        ComboBox3.Text = GetSetting("SELRINO Text File Editor gen1", "Settings", "Font", "Consolas")
        ' Each check box shows a stored 0/1 flag. The defaults here (fade and save symbol on, the
        ' other three off) match the values LinkLabel1 restores.
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Fade_Effect", 1) = 1 Then CheckBox1.Checked = True Else CheckBox1.Checked = False
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Show_Save", 1) = 1 Then CheckBox2.Checked = True Else CheckBox2.Checked = False
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Reserve_Space", 0) = 1 Then CheckBox3.Checked = True Else CheckBox3.Checked = False
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "UTF-8_by_default", 0) = 1 Then CheckBox4.Checked = True Else CheckBox4.Checked = False
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Create_Bak_File", 0) = 1 Then CheckBox5.Checked = True Else CheckBox5.Checked = False

        ' When Form18.isOn.Text is "1", the dialog copies Form18's background colour and gives the
        ' link the same light tint in all three link states.
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
            LinkLabel1.ActiveLinkColor = Color.FromArgb(224, 224, 255)
            LinkLabel1.DisabledLinkColor = Color.FromArgb(224, 224, 255)
            LinkLabel1.LinkColor = Color.FromArgb(224, 224, 255)
        End If
        ' Must stay last, because every assignment above can fire a change handler that enables
        ' Button3.
        Button3.Enabled = False
    End Sub
    ''' <summary>
    ''' Disables itself before applying, so a following Button1 click does not save the same values
    ''' again.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        Button3.Enabled = False
        Apply()
    End Sub

    ''' <summary>
    ''' Each change handler only marks the dialog as changed by enabling Button3; nothing is saved
    ''' until Apply runs.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error Resume Next
        Button3.Enabled = True
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error Resume Next
        Button3.Enabled = True
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error Resume Next
        Button3.Enabled = True
    End Sub

    ''' <summary>
    ''' Clicking a label moves focus to the combo box it describes.
    ''' </summary>
    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        On Error Resume Next
        ComboBox1.Focus()
    End Sub

    Private Sub Label2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseDown
        On Error Resume Next
        ComboBox2.Focus()
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        On Error Resume Next
        Button3.Enabled = True
    End Sub

    ''' <summary>
    ''' Puts the controls back to the same defaults Form4_Load uses when no setting is stored.
    ''' "Golden" and "Normal" appear in both language lists, so these texts fit either language. The
    ''' change handlers then enable Button3, and nothing is written until Apply runs.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error Resume Next
        ComboBox1.Text = "Golden"
        ComboBox2.Text = "Normal"
        ComboBox3.Text = "Consolas"
        CheckBox1.Checked = True
        CheckBox2.Checked = True
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        CheckBox5.Checked = False
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        On Error Resume Next
        Button3.Enabled = True
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        On Error Resume Next
        Button3.Enabled = True
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        On Error Resume Next
        Button3.Enabled = True
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        On Error Resume Next
        Button3.Enabled = True
    End Sub
End Class
