''' <summary>
''' The text box of the two panes and of the work copies in Form2. It keeps the behaviour of the
''' Windows text box that the code relies on where Mono's text box differs: SelectionLength counts
''' the selected characters, setting SelectionStart keeps the length of the selection, SelectAll
''' selects the whole text wherever the caret stands, line numbers count from 0, a change made by
''' code clears the undo buffer, Enter inserts CR LF, an insertion redraws the lines below it, a
''' key pressed with Ctrl types nothing, and the ContextMenuStrip is the context menu.
''' </summary>
Public Class EditorTextBox
    Inherits TextBox

    Public Sub New()
        ' Mono's text box sets a context menu of its own, which would win over the ContextMenuStrip.
        ContextMenu = Nothing
    End Sub

    Public Overrides Property SelectionLength As Integer
        Get
            Return SelectedText.Length
        End Get
        Set(value As Integer)
            If value < 0 Then Throw New ArgumentOutOfRangeException("SelectionLength")
            SetSelection(MyBase.SelectionStart, value)
        End Set
    End Property

    Public Shadows Property SelectionStart As Integer
        Get
            Return MyBase.SelectionStart
        End Get
        Set(value As Integer)
            SetSelection(value, Math.Min(SelectionLength, Math.Max(0, TextLength - value)))
        End Set
    End Property

    ' Mono selects the right range only from a collapsed selection.
    Private Sub SetSelection(start As Integer, length As Integer)
        MyBase.SelectionLength = 0
        MyBase.SelectionStart = start
        MyBase.SelectionLength = length
    End Sub

    Public Shadows Sub SelectAll()
        SetSelection(0, TextLength)
    End Sub

    Public Shadows Function GetLineFromCharIndex(index As Integer) As Integer
        Return MyBase.GetLineFromCharIndex(index) - MyBase.GetLineFromCharIndex(0)
    End Function

    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            MyBase.Text = value
            ClearUndo()
        End Set
    End Property

    Public Overrides Property SelectedText As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(value As String)
            MyBase.SelectedText = value
            ' Mono repaints only the caret's line after an inserted line break; the lines below
            ' it are drawn again here.
            Invalidate()
            ClearUndo()
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        If ModifierKeys = Keys.Control AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
        If e.KeyChar = vbCr AndAlso Not e.Handled AndAlso Not [ReadOnly] Then
            MyBase.SelectedText = vbCrLf
            Invalidate()
            e.Handled = True
        End If
    End Sub
End Class
