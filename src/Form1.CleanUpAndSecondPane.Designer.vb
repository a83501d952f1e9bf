Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SchriftVerkleinernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchriftVergrößernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fileLabel As System.Windows.Forms.Label
    Friend WithEvents FindNextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StrgYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoreProductsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OperationCenterFileManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WriteaDocumentWordProcessorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertBulletPointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents InsertSpecialCharacterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAnomaliesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveMultipleSpaceCharactersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveLeadingAndTrailingSpacesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveEmptyLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAllEmptyLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertPageBreakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAllLineBreaksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadmeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectThisWordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectThisParagraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StrgTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents CenterTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextModulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statusBar2 As System.Windows.Forms.Panel
    Friend WithEvents statusLabel2 As System.Windows.Forms.Label
    Friend WithEvents fileLabel2 As System.Windows.Forms.Label
    Friend WithEvents mainContainer2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As Global.Editor.EditorTextBox
    Friend WithEvents rightLimiter2 As System.Windows.Forms.PictureBox
    Friend WithEvents leftLimiter2 As System.Windows.Forms.PictureBox
    Friend WithEvents ShowSecondFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bottomDivider2 As System.Windows.Forms.Panel
End Class
