Imports System.Diagnostics
Imports System.Reflection

''' <summary>
''' Drives the program in this process: the Form1 default instance, its menus and controls, and
''' every modal dialog it opens, answered through the dialog's own controls in the order the test
''' announced with Answer.
''' </summary>
Module Harness
    Public ReadOnly Errors As New List(Of String)
    ''' <summary>Title and text of every modal dialog that appeared, as "title|text".</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents watch As New System.Windows.Forms.Timer With {.Interval = 40}

    Public ReadOnly Property F1 As Editor.Form1
        Get
            Return Editor.My.MyProject.Forms.Form1
        End Get
    End Property

    Public ReadOnly Property F2 As Editor.Form2
        Get
            Return Editor.My.MyProject.Forms.Form2
        End Get
    End Property

    Public ReadOnly Property Home As String
        Get
            Return Environment.GetEnvironmentVariable("HOME")
        End Get
    End Property

    Public ReadOnly Property AppDir As String
        Get
            Return Path.GetDirectoryName(GetType(Harness).Assembly.Location)
        End Get
    End Property

    ''' <summary>The next modal dialog must have a title containing title; act answers it.</summary>
    Sub Answer(title As String, act As Action(Of Form))
        answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(title, act))
        watch.Start()
    End Sub

    Sub Answer(title As String, button As String)
        Answer(title, Sub(f) Click(f, button))
    End Sub

    Private Sub watch_Tick(sender As Object, e As EventArgs) Handles watch.Tick
        seen.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            ' The "Please wait" dialog of the first-letter commands closes itself.
            If Not f.Modal OrElse Not f.Visible OrElse seen.Contains(f) OrElse TypeOf f Is Editor.Form14 Then Continue For
            seen.Add(f)
            Dim text = MessageText(f)
            Messages.Add(f.Text & "|" & text)
            If answers.Count = 0 Then
                Errors.Add("unexpected dialog '" & f.Text & "' " & text)
                Dim close = FindAll(Of Button)(f).FirstOrDefault(Function(b) b.Text = "Cancel" OrElse b.Text = "No" OrElse b.Text = "OK")
                If close Is Nothing Then f.BeginInvoke(New Action(AddressOf f.Close)) Else f.BeginInvoke(New Action(AddressOf close.PerformClick))
            Else
                Dim a = answers.Dequeue()
                If Not f.Text.Contains(a.Key) Then Errors.Add("expected dialog '" & a.Key & "' but got '" & f.Text & "' " & text)
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 a.Value.Invoke(f)
                                             Catch ex As Exception
                                                 Errors.Add("while answering '" & f.Text & "': " & ex.Message)
                                                 f.Close()
                                             End Try
                                         End Sub))
            End If
        Next
    End Sub

    ''' <summary>The text of a message box (Mono keeps it in a private field).</summary>
    Function MessageText(f As Form) As String
        Dim fi = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(fi Is Nothing, "", CStr(fi.GetValue(f)))
    End Function

    Function FindAll(Of T As Control)(c As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each k As Control In c.Controls
            If TypeOf k Is T Then found.Add(DirectCast(k, T))
            found.AddRange(FindAll(Of T)(k))
        Next
        Return found
    End Function

    ''' <summary>Clicks the visible button whose text, without its access key, is text.</summary>
    Sub Click(f As Control, text As String)
        Dim b = FindAll(Of Button)(f).FirstOrDefault(Function(x) x.Visible AndAlso x.Text.Replace("&", "") = text)
        If b Is Nothing Then Errors.Add("no button '" & text & "' in '" & f.Text & "'") : Return
        b.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs the program's message loop for ms milliseconds. Mono's DoEvents leaves out the key
    ''' handling of a running loop (shortcut keys, Esc for CancelButton), so a real loop runs.
    ''' </summary>
    Sub Pump(ms As Integer)
        Dim ctx As New ApplicationContext()
        Dim t As New System.Windows.Forms.Timer With {.Interval = Math.Max(1, ms)}
        ' Ending the loop while a dialog's own loop runs inside it would end that one instead.
        AddHandler t.Tick, Sub()
                               If Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal AndAlso f.Visible) OrElse Not Innermost(ctx) Then Return
                               t.Stop()
                               ctx.ExitThread()
                           End Sub
        t.Start()
        Application.Run(ctx)
        t.Dispose()
    End Sub

    ''' <summary>
    ''' Whether the loop of ctx is the innermost one: a dialog's loop is still ending after its
    ''' window has gone, and Mono's ExitThread posts its quit only for the innermost loop.
    ''' </summary>
    Private Function Innermost(ctx As ApplicationContext) As Boolean
        Dim thread = GetType(Application).GetNestedType("MWFThread", BindingFlags.NonPublic)
        Dim current = thread.GetProperty("Current", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing)
        Return thread.GetProperty("Context", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(current) Is ctx
    End Function

    Sub WaitFor(what As String, cond As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do Until cond()
            If DateTime.Now > until Then Throw New Exception("timed out waiting for " & what)
            Pump(10)
        Loop
    End Sub

    ''' <summary>Waits until every announced dialog has been answered and closed.</summary>
    Sub Answered()
        WaitFor("the announced dialogs", Function() answers.Count = 0 AndAlso
            Not Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal AndAlso f.Visible))
        Pump(50)
    End Sub

    ''' <summary>The licence dialog answered as a user does: language, Continue, accept, Continue.</summary>
    Sub AcceptLicence(f As Form, language As String)
        Dim d = DirectCast(f, Editor.Form10)
        d.ComboBox1.SelectedItem = language
        d.Button2.PerformClick()
        d.CheckBox1.Checked = True
        d.Button2.PerformClick()
    End Sub

    ''' <summary>A first start: the licence accepted, then the one-time Options dialog cancelled.</summary>
    Sub StartEditor(Optional language As String = "English")
        Answer("Setup", Sub(f) AcceptLicence(f, language))
        Answer("Option", Sub(f) DirectCast(f, Editor.Form4).Button2.PerformClick())
        StartAgain()
    End Sub

    ''' <summary>Shows the window as the program's start does and waits for its fade-in.</summary>
    Sub StartAgain()
        F1.Show()
        WaitFor("the window to fade in", Function() F1.Opacity >= 1)
        Answered()
    End Sub

    ''' <summary>Sets the main text as if loaded, unchanged, with the caret at start.</summary>
    Sub SetText(text As String, Optional selStart As Integer = 0, Optional selLength As Integer = 0)
        F1.TextBox1.Focus()
        F1.TextBox1.Text = text
        F1.TextBox1.ClearUndo()
        F1.TextBox1.Select(selStart, selLength)
    End Sub

    ''' <summary>Opens the menus down to the last item as a user does and clicks that item.</summary>
    Sub Menu(ParamArray path As ToolStripMenuItem())
        For i = 0 To path.Length - 2
            path(i).ShowDropDown()
        Next
        path(path.Length - 1).PerformClick()
        If path.Length > 1 Then path(0).HideDropDown()
        Pump(20)
    End Sub

    ''' <summary>Answers a file dialog: the file name typed, the filter chosen, then Open or Save.</summary>
    Sub AnswerFile(title As String, fileName As String, Optional filterIndex As Integer = 0)
        Answer(title, Sub(f)
                          Dim boxes = FindAll(Of ComboBox)(f).Where(Function(c) c.Parent Is f AndAlso c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).ToList()
                          If filterIndex > 0 Then boxes(1).SelectedIndex = filterIndex - 1
                          boxes(0).Text = fileName
                          Dim ok = FindAll(Of Button)(f).First(Function(b) b.Visible AndAlso (b.Text = "Open" OrElse b.Text = "Save"))
                          ok.PerformClick()
                      End Sub)
    End Sub

    ''' <summary>Opens a file through File > Open, as a user does, and waits until it is open.</summary>
    Sub OpenFile(fileName As String, Optional filterIndex As Integer = 0)
        AnswerFile("Open", fileName, filterIndex)
        Menu(F1.FileToolStripMenuItem, F1.OpenToolStripMenuItem)
        Answered()
    End Sub

    ''' <summary>A file in the test's home folder, written with the given bytes or text.</summary>
    Function MakeFile(name As String, content As Object) As String
        Dim p = Path.Combine(Home, name)
        If TypeOf content Is Byte() Then File.WriteAllBytes(p, content) Else File.WriteAllText(p, content)
        Return p
    End Function

    Function Latin1(text As String) As Byte()
        Return System.Text.Encoding.GetEncoding(1252).GetBytes(text)
    End Function

    ''' <summary>The program closed and started again: its forms forgotten, its settings kept.</summary>
    Sub Restart()
        F1.Close()
        Pump(50)
        With Editor.My.MyProject.Forms
            .Form1 = Nothing
            .Form2 = Nothing
            .Form4 = Nothing
            .Form18 = Nothing
        End With
        StartAgain()
    End Sub

    ''' <summary>Whether the character at index of a text box shows on the screen: its cell is not all background.</summary>
    Function Drawn(box As TextBox, index As Integer) As Boolean
        Dim p = box.PointToScreen(box.GetPositionFromCharIndex(index))
        Using shot As New Bitmap(box.Font.Height, box.Font.Height)
            Using g = Graphics.FromImage(shot)
                g.CopyFromScreen(p, Point.Empty, shot.Size)
            End Using
            For x = 0 To shot.Width - 1
                For y = 0 To shot.Height - 1
                    If shot.GetPixel(x, y).ToArgb() <> box.BackColor.ToArgb() Then Return True
                Next
            Next
        End Using
        Return False
    End Function

    ''' <summary>The status line of the main text, as the status bar shows it.</summary>
    Function Status() As String
        F1.updateStatus()
        Return F1.statusLabel.Text
    End Function

    ''' <summary>The calls made to the explorer.exe stand-in so far.</summary>
    Function ExplorerLog() As String
        Dim p = Path.Combine(Home, "explorer.log")
        Return If(File.Exists(p), File.ReadAllText(p), "")
    End Function

    ''' <summary>How many visible X windows, of any process, have a title that matches pattern.</summary>
    Function WindowCount(pattern As String, Optional depth As String = "") As Integer
        Dim p = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible " & depth & " --name """ & pattern & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim ids = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return ids.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
    End Function

    ''' <summary>Clicks into a control and types keys there with xdotool, as a user does.</summary>
    Sub TypeInto(c As Control, keys As String)
        ClickAt(c)
        Press(keys)
    End Sub

    ''' <summary>Runs an xdotool key or type command in the window that has the focus, as a user types.</summary>
    Sub Press(keys As String)
        Process.Start("xdotool", keys).WaitForExit()
        Pump(300)
    End Sub

    ''' <summary>Clicks the middle of a control with xdotool, as a user does.</summary>
    Sub ClickAt(c As Control)
        ClickAt(c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2)))
    End Sub

    ''' <summary>Clicks an item of an open menu with xdotool, as a user does.</summary>
    Sub ClickAt(item As ToolStripItem)
        ClickAt(item.Owner.PointToScreen(New Point(item.Bounds.X + item.Bounds.Width \ 2, item.Bounds.Y + item.Bounds.Height \ 2)))
    End Sub

    Sub ClickAt(p As Point)
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
        Pump(300)
    End Sub

    ''' <summary>Starts openbox to manage the windows, as on a desktop; the runner ends it after the test.</summary>
    Sub StartWindowManager()
        Process.Start("openbox", "--sm-disable")
        Pump(1500)
    End Sub

    ''' <summary>Presses keys with the pointer over a dialog, from within its own loop.</summary>
    Sub PressIn(f As Form, keys As String)
        Dim p = f.PointToScreen(New Point(f.Width \ 2, 5))
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " key " & keys).WaitForExit()
    End Sub

    ''' <summary>Starts Editor.exe as a process, as Shell or a shortcut does, in the test's folder.</summary>
    Function StartProgram(args As String) As Process
        Return Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDir, "Editor.exe") & """ " & args) With {.UseShellExecute = False, .WorkingDirectory = Home})
    End Function

    ''' <summary>Waits until the settings this process wrote are on disk, where other processes read them.</summary>
    Sub SettingsOnDisk(section As String, key As String)
        Dim p = Path.Combine(Home, ".mono", "registry", "CurrentUser", "software", "vb and vba program settings", "selrino text file editor gen1", section.ToLower(), "values.xml")
        WaitFor("the settings on disk", Function() File.Exists(p) AndAlso File.ReadAllText(p).Contains(key))
    End Sub

    ''' <summary>Waits for a visible window of another process whose title matches pattern, then presses keys in it.</summary>
    Sub PressInWindow(pattern As String, keys As String)
        Dim p = Process.Start("timeout", "60 xdotool search --sync --onlyvisible --maxdepth 1 --name """ & pattern & """ mousemove --window %1 40 10")
        WaitFor("a window '" & pattern & "'", Function() p.HasExited, 70)
        Check(p.ExitCode = 0, "window '" & pattern & "' found")
        Pump(300)
        Process.Start("xdotool", "key " & keys).WaitForExit()
    End Sub

    Sub Finish()
        Pump(100)
        If answers.Count > 0 Then Errors.Add("dialogs announced but not shown: " & String.Join(", ", answers.Select(Function(a) a.Key)))
    End Sub

    Sub Check(cond As Boolean, what As String)
        If Not cond Then Throw New Exception("check failed: " & what)
    End Sub

    Sub Equal(expected As Object, actual As Object, what As String)
        If Not Object.Equals(expected, actual) Then
            Throw New Exception(what & ": expected <" & Show(expected) & "> but was <" & Show(actual) & ">")
        End If
    End Sub

    Private Function Show(o As Object) As String
        Return If(o Is Nothing, "Nothing", o.ToString().Replace(vbCr, "\r").Replace(vbLf, "\n"))
    End Function

    ''' <summary>A stored setting of the program, as GetSetting reads it.</summary>
    Function Setting(section As String, key As String) As String
        Return GetSetting("SELRINO Text File Editor gen1", section, key, "")
    End Function
End Module
