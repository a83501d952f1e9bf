Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents bottomDivider As Panel
    Friend WithEvents AdvancedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SortToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckForOpenBracketsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpperAndLowerCaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConvertToLowerCaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConvertToUpperCaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InsertDateAndTimeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As ToolStripSeparator
    Friend WithEvents Label1 As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents UndoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripSeparator
    Friend WithEvents SelectallToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents InsertDateAndTimeToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As ToolStripSeparator
    Friend WithEvents FindToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ReplaceToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents GoToToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As ToolStripSeparator
    Friend WithEvents CheckForUpdatesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As PageSetupDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents LineBreakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WindowToolStripMenuItem As ToolStripMenuItem

    Friend WithEvents NewWindowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PageSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConvertFirstLetterToUpperCaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DiscardChangesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFolderOfTheFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Timer2 As Timer
    Friend WithEvents Timer3 As Timer
    Friend WithEvents ToolStripMenuItem14 As ToolStripSeparator
    Friend WithEvents FullScreenToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents LastDNToolStripMenuItem As ToolStripMenuItem
End Class
