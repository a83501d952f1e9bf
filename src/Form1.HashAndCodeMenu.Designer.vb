Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents fileDivider As PictureBox
    Friend WithEvents ShowSecondFileToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SaveSym As PictureBox
    Friend WithEvents oskSpace As Panel
    Friend WithEvents CreateHashToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MD5ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SHA256ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SELRINOToolsOnlineToolCollectionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents FullScreenToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As ToolStripSeparator
    Friend WithEvents DrawLinesTablesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Timer8 As Timer
    Friend WithEvents StrgDToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FormatCodeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents topOptic As Panel
    Friend WithEvents topLine As PictureBox
End Class
