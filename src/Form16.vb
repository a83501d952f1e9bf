''' <summary>
''' Text modules: reusable pieces of text, kept with SaveSetting in the section "Text_Modules" as
''' "Count" and "Module_1" to "Module_n".
''' </summary>
Public Class Form16
    Private Sub Form16_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        If Form2.Lang.Text = "1" Then
            Me.Text = "Textbausteine"
            Button1.Text = "&Hinzufügen"
            Button2.Text = "&Löschen"
            Button3.Text = "&Einfügen"
            Button4.Text = "Schließen"
        End If
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
        End If
        TextBox1.Text = ""
        ListBox1.Items.Clear()
        ' Count defaults to 0, so on a first start the loop lists nothing. Otherwise Module_1 up
        ' to Module_Count fill the list in key order.
        For i = 1 To CInt(GetSetting("SELRINO Text File Editor gen1", "Text_Modules", "Count", 0))
            ListBox1.Items.Add(GetSetting("SELRINO Text File Editor gen1", "Text_Modules", "Module_" & i, ""))
        Next
    End Sub

    ''' <summary>
    ''' Writes the list back as it stands, so an added or deleted module is there at the next start.
    ''' </summary>
    Sub storeModules()
        On Error Resume Next
        ' The whole section is cleared first. Otherwise, after a delete, the old highest Module_n
        ' key would outlive the shorter list.
        DeleteSetting("SELRINO Text File Editor gen1", "Text_Modules")
        For i = 1 To ListBox1.Items.Count
            ' List indexes start at 0 and keys at 1: item 0 is stored as Module_1.
            SaveSetting("SELRINO Text File Editor gen1", "Text_Modules", "Module_" & i, ListBox1.Items(i - 1))
        Next
        SaveSetting("SELRINO Text File Editor gen1", "Text_Modules", "Count", ListBox1.Items.Count)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        ' Empty text is never added as a module.
        If TextBox1.Text = "" Then Exit Sub
        ListBox1.Items.Add(TextBox1.Text)
        storeModules()
        TextBox1.Text = ""
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        ' With nothing selected, Delete does nothing and nothing is stored.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        storeModules()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error Resume Next
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' The chosen module goes to the main text through the same call that Form15 uses, and the
        ' dialog then closes.
        Form1.insertSCNow(ListBox1.SelectedItem)
        Me.Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        On Error Resume Next
        Me.Close()
    End Sub
End Class
