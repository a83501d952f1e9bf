Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FullScreenToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiscardChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFolderOfTheFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LastDNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertDateAndTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertBulletPointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertSpecialCharacterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrgDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrgTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrgYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindNextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimitPageWidthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineBreakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.SchriftVerkleinernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchriftVergrößernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.CenterTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowSecondFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForOpenBracketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertPageBreakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateHashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MD5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SHA256ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextModulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.DrawLinesTablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveAnomaliesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveMultipleSpaceCharactersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveLeadingAndTrailingSpacesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveEmptyLinesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAllEmptyLinesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAllLineBreaksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.UpperAndLowerCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertToLowerCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertToUpperCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertFirstLetterToUpperCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoreProductsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SELRINOToolsOnlineToolCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperationCenterFileManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WriteaDocumentWordProcessorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÜberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox1 = New Global.Editor.EditorTextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UndoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectallToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectThisWordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectThisParagraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertDateAndTimeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowSecondFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullScreenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.mainContainer = New System.Windows.Forms.Panel()
        Me.rightLimiter = New System.Windows.Forms.PictureBox()
        Me.leftLimiter = New System.Windows.Forms.PictureBox()
        Me.statusBar = New System.Windows.Forms.Panel()
        Me.statusLabel = New System.Windows.Forms.Label()
        Me.fileLabel = New System.Windows.Forms.Label()
        Me.topDivider = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.controlPanel = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Dateiname = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.bottomDivider = New System.Windows.Forms.Panel()
        Me.fileDivider = New System.Windows.Forms.PictureBox()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.statusBar2 = New System.Windows.Forms.Panel()
        Me.statusLabel2 = New System.Windows.Forms.Label()
        Me.fileLabel2 = New System.Windows.Forms.Label()
        Me.mainContainer2 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New Global.Editor.EditorTextBox()
        Me.rightLimiter2 = New System.Windows.Forms.PictureBox()
        Me.leftLimiter2 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.bottomDivider2 = New System.Windows.Forms.Panel()
        Me.SaveSym = New System.Windows.Forms.PictureBox()
        Me.oskSpace = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.topOptic = New System.Windows.Forms.Panel()
        Me.topLine = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.mainContainer.SuspendLayout()
        CType(Me.rightLimiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leftLimiter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statusBar.SuspendLayout()
        Me.controlPanel.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bottomDivider.SuspendLayout()
        CType(Me.fileDivider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statusBar2.SuspendLayout()
        Me.mainContainer2.SuspendLayout()
        CType(Me.rightLimiter2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leftLimiter2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SaveSym, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.topOptic.SuspendLayout()
        CType(Me.topLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MenuStrip1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ViewToolStripMenuItem, Me.AdvancedToolStripMenuItem, Me.WindowToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ToolStripMenuItem6})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(38, 4, 0, 4)
        Me.MenuStrip1.Size = New System.Drawing.Size(996, 29)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FullScreenToolStripMenuItem2})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(132, 30)
        '
        'FullScreenToolStripMenuItem2
        '
        Me.FullScreenToolStripMenuItem2.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.FullScreenToolStripMenuItem2.Name = "FullScreenToolStripMenuItem2"
        Me.FullScreenToolStripMenuItem2.Size = New System.Drawing.Size(131, 22)
        Me.FullScreenToolStripMenuItem2.Text = "Full &Screen"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.DiscardChangesToolStripMenuItem, Me.OpenFolderOfTheFileToolStripMenuItem, Me.ToolStripMenuItem1, Me.PrintToolStripMenuItem, Me.PageSettingsToolStripMenuItem, Me.ToolStripMenuItem7, Me.PropertiesToolStripMenuItem, Me.ToolStripMenuItem2, Me.LastDNToolStripMenuItem, Me.ToolStripMenuItem15, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Padding = New System.Windows.Forms.Padding(6, 1, 6, 1)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(41, 21)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.OpenToolStripMenuItem.Text = "&Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.SaveAsToolStripMenuItem.ShowShortcutKeys = False
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As..."
        '
        'DiscardChangesToolStripMenuItem
        '
        Me.DiscardChangesToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.DiscardChangesToolStripMenuItem.Name = "DiscardChangesToolStripMenuItem"
        Me.DiscardChangesToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.DiscardChangesToolStripMenuItem.Text = "&Discard Changes"
        '
        'OpenFolderOfTheFileToolStripMenuItem
        '
        Me.OpenFolderOfTheFileToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.OpenFolderOfTheFileToolStripMenuItem.Name = "OpenFolderOfTheFileToolStripMenuItem"
        Me.OpenFolderOfTheFileToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.OpenFolderOfTheFileToolStripMenuItem.Text = "Open &Folder of the File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(191, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PrintToolStripMenuItem.Text = "&Print..."
        '
        'PageSettingsToolStripMenuItem
        '
        Me.PageSettingsToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.PageSettingsToolStripMenuItem.Name = "PageSettingsToolStripMenuItem"
        Me.PageSettingsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PageSettingsToolStripMenuItem.Text = "P&age Settings..."
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(191, 6)
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PropertiesToolStripMenuItem.Text = "P&roperties                    "
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(191, 6)
        '
        'LastDNToolStripMenuItem
        '
        Me.LastDNToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.LastDNToolStripMenuItem.Name = "LastDNToolStripMenuItem"
        Me.LastDNToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LastDNToolStripMenuItem.Text = "#"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(191, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.ToolStripMenuItem3, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripMenuItem4, Me.SelectAllToolStripMenuItem, Me.ToolStripMenuItem18, Me.InsertDateAndTimeToolStripMenuItem, Me.InsertBulletPointToolStripMenuItem, Me.InsertSpecialCharacterToolStripMenuItem, Me.StrgDToolStripMenuItem, Me.StrgTToolStripMenuItem, Me.StrgYToolStripMenuItem})
        Me.EditToolStripMenuItem.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Padding = New System.Windows.Forms.Padding(6, 1, 6, 1)
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(43, 21)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(223, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DeleteToolStripMenuItem.Text = "&Delete"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(223, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All                    "
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(223, 6)
        '
        'InsertDateAndTimeToolStripMenuItem
        '
        Me.InsertDateAndTimeToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.InsertDateAndTimeToolStripMenuItem.Name = "InsertDateAndTimeToolStripMenuItem"
        Me.InsertDateAndTimeToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.InsertDateAndTimeToolStripMenuItem.Text = "&Insert Date and Time"
        '
        'InsertBulletPointToolStripMenuItem
        '
        Me.InsertBulletPointToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.InsertBulletPointToolStripMenuItem.Name = "InsertBulletPointToolStripMenuItem"
        Me.InsertBulletPointToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.InsertBulletPointToolStripMenuItem.Text = "Insert &Bullet Point"
        '
        'InsertSpecialCharacterToolStripMenuItem
        '
        Me.InsertSpecialCharacterToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.InsertSpecialCharacterToolStripMenuItem.Name = "InsertSpecialCharacterToolStripMenuItem"
        Me.InsertSpecialCharacterToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.InsertSpecialCharacterToolStripMenuItem.Text = "Insert &Special Character..."
        '
        'StrgDToolStripMenuItem
        '
        Me.StrgDToolStripMenuItem.Name = "StrgDToolStripMenuItem"
        Me.StrgDToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.StrgDToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.StrgDToolStripMenuItem.Text = "Strg+D"
        Me.StrgDToolStripMenuItem.Visible = False
        '
        'StrgTToolStripMenuItem
        '
        Me.StrgTToolStripMenuItem.Name = "StrgTToolStripMenuItem"
        Me.StrgTToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.StrgTToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.StrgTToolStripMenuItem.Text = "Strg+T"
        Me.StrgTToolStripMenuItem.Visible = False
        '
        'StrgYToolStripMenuItem
        '
        Me.StrgYToolStripMenuItem.Name = "StrgYToolStripMenuItem"
        Me.StrgYToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.StrgYToolStripMenuItem.ShowShortcutKeys = False
        Me.StrgYToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.StrgYToolStripMenuItem.Text = "Strg+Y"
        Me.StrgYToolStripMenuItem.Visible = False
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindToolStripMenuItem, Me.ReplaceToolStripMenuItem, Me.GoToToolStripMenuItem, Me.FindNextToolStripMenuItem})
        Me.SearchToolStripMenuItem.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Padding = New System.Windows.Forms.Padding(6, 1, 6, 1)
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(58, 21)
        Me.SearchToolStripMenuItem.Text = "&Search"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.FindToolStripMenuItem.Text = "&Find..."
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ReplaceToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ReplaceToolStripMenuItem.Text = "&Replace...     "
        '
        'GoToToolStripMenuItem
        '
        Me.GoToToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.GoToToolStripMenuItem.Name = "GoToToolStripMenuItem"
        Me.GoToToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.GoToToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.GoToToolStripMenuItem.Text = "&Go To..."
        '
        'FindNextToolStripMenuItem
        '
        Me.FindNextToolStripMenuItem.Name = "FindNextToolStripMenuItem"
        Me.FindNextToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.FindNextToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.FindNextToolStripMenuItem.Text = "Find next"
        Me.FindNextToolStripMenuItem.Visible = False
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LimitPageWidthToolStripMenuItem, Me.LineBreakToolStripMenuItem, Me.StatusBarToolStripMenuItem, Me.ToolStripMenuItem16, Me.SchriftVerkleinernToolStripMenuItem, Me.SchriftVergrößernToolStripMenuItem, Me.ToolStripMenuItem5, Me.CenterTextToolStripMenuItem, Me.ToolStripMenuItem20, Me.ShowSecondFileToolStripMenuItem, Me.FullScreenToolStripMenuItem})
        Me.ViewToolStripMenuItem.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Padding = New System.Windows.Forms.Padding(6, 1, 6, 1)
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(48, 21)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'LimitPageWidthToolStripMenuItem
        '
        Me.LimitPageWidthToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.LimitPageWidthToolStripMenuItem.Name = "LimitPageWidthToolStripMenuItem"
        Me.LimitPageWidthToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.LimitPageWidthToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.LimitPageWidthToolStripMenuItem.Text = "&Limit Page Width          "
        '
        'LineBreakToolStripMenuItem
        '
        Me.LineBreakToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.LineBreakToolStripMenuItem.Name = "LineBreakToolStripMenuItem"
        Me.LineBreakToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.LineBreakToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.LineBreakToolStripMenuItem.Text = "Line &Break"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(192, 6)
        '
        'SchriftVerkleinernToolStripMenuItem
        '
        Me.SchriftVerkleinernToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.SchriftVerkleinernToolStripMenuItem.Name = "SchriftVerkleinernToolStripMenuItem"
        Me.SchriftVerkleinernToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.SchriftVerkleinernToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.SchriftVerkleinernToolStripMenuItem.Text = "&Decrease Font Size"
        '
        'SchriftVergrößernToolStripMenuItem
        '
        Me.SchriftVergrößernToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.SchriftVergrößernToolStripMenuItem.Name = "SchriftVergrößernToolStripMenuItem"
        Me.SchriftVergrößernToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.SchriftVergrößernToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.SchriftVergrößernToolStripMenuItem.Text = "&Increase Font Size"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(192, 6)
        '
        'CenterTextToolStripMenuItem
        '
        Me.CenterTextToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.CenterTextToolStripMenuItem.Name = "CenterTextToolStripMenuItem"
        Me.CenterTextToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.CenterTextToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.CenterTextToolStripMenuItem.ShowShortcutKeys = False
        Me.CenterTextToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.CenterTextToolStripMenuItem.Text = "&Center Text"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(192, 6)
        '
        'ShowSecondFileToolStripMenuItem
        '
        Me.ShowSecondFileToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ShowSecondFileToolStripMenuItem.Name = "ShowSecondFileToolStripMenuItem"
        Me.ShowSecondFileToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ShowSecondFileToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.ShowSecondFileToolStripMenuItem.Text = "Show S&econd File..."
        '
        'FullScreenToolStripMenuItem
        '
        Me.FullScreenToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.FullScreenToolStripMenuItem.Name = "FullScreenToolStripMenuItem"
        Me.FullScreenToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.FullScreenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.FullScreenToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.FullScreenToolStripMenuItem.Text = "&Full Screen"
        '
        'AdvancedToolStripMenuItem
        '
        Me.AdvancedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SortToolStripMenuItem, Me.CheckForOpenBracketsToolStripMenuItem, Me.FormatCodeToolStripMenuItem, Me.InsertPageBreakToolStripMenuItem, Me.CreateHashToolStripMenuItem, Me.TextModulesToolStripMenuItem, Me.ToolStripMenuItem21, Me.DrawLinesTablesToolStripMenuItem, Me.ToolStripMenuItem8, Me.RemoveAnomaliesToolStripMenuItem, Me.ToolStripMenuItem9, Me.UpperAndLowerCaseToolStripMenuItem})
        Me.AdvancedToolStripMenuItem.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.AdvancedToolStripMenuItem.Name = "AdvancedToolStripMenuItem"
        Me.AdvancedToolStripMenuItem.Padding = New System.Windows.Forms.Padding(6, 1, 6, 1)
        Me.AdvancedToolStripMenuItem.Size = New System.Drawing.Size(76, 21)
        Me.AdvancedToolStripMenuItem.Text = "&Advanced"
        '
        'SortToolStripMenuItem
        '
        Me.SortToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.SortToolStripMenuItem.Name = "SortToolStripMenuItem"
        Me.SortToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SortToolStripMenuItem.Text = "&Sort..."
        '
        'CheckForOpenBracketsToolStripMenuItem
        '
        Me.CheckForOpenBracketsToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.CheckForOpenBracketsToolStripMenuItem.Name = "CheckForOpenBracketsToolStripMenuItem"
        Me.CheckForOpenBracketsToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CheckForOpenBracketsToolStripMenuItem.Text = "Check for Open &Brackets"
        '
        'FormatCodeToolStripMenuItem
        '
        Me.FormatCodeToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.FormatCodeToolStripMenuItem.Name = "FormatCodeToolStripMenuItem"
        Me.FormatCodeToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FormatCodeToolStripMenuItem.ShowShortcutKeys = False
        Me.FormatCodeToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.FormatCodeToolStripMenuItem.Text = "&Format Code"
        '
        'InsertPageBreakToolStripMenuItem
        '
        Me.InsertPageBreakToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.InsertPageBreakToolStripMenuItem.Name = "InsertPageBreakToolStripMenuItem"
        Me.InsertPageBreakToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.InsertPageBreakToolStripMenuItem.Text = "Insert &Page Break"
        '
        'CreateHashToolStripMenuItem
        '
        Me.CreateHashToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MD5ToolStripMenuItem, Me.SHA256ToolStripMenuItem})
        Me.CreateHashToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.CreateHashToolStripMenuItem.Name = "CreateHashToolStripMenuItem"
        Me.CreateHashToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CreateHashToolStripMenuItem.Text = "Create &Hash Value"
        '
        'MD5ToolStripMenuItem
        '
        Me.MD5ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.MD5ToolStripMenuItem.Name = "MD5ToolStripMenuItem"
        Me.MD5ToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.MD5ToolStripMenuItem.Text = "MD&5"
        '
        'SHA256ToolStripMenuItem
        '
        Me.SHA256ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.SHA256ToolStripMenuItem.Name = "SHA256ToolStripMenuItem"
        Me.SHA256ToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SHA256ToolStripMenuItem.Text = "SHA&256"
        '
        'TextModulesToolStripMenuItem
        '
        Me.TextModulesToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.TextModulesToolStripMenuItem.Name = "TextModulesToolStripMenuItem"
        Me.TextModulesToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.TextModulesToolStripMenuItem.Text = "&Text Modules..."
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(201, 6)
        '
        'DrawLinesTablesToolStripMenuItem
        '
        Me.DrawLinesTablesToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.DrawLinesTablesToolStripMenuItem.Name = "DrawLinesTablesToolStripMenuItem"
        Me.DrawLinesTablesToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.DrawLinesTablesToolStripMenuItem.Text = "&Draw Lines && Tables..."
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(201, 6)
        '
        'RemoveAnomaliesToolStripMenuItem
        '
        Me.RemoveAnomaliesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveMultipleSpaceCharactersToolStripMenuItem, Me.RemoveLeadingAndTrailingSpacesToolStripMenuItem, Me.RemoveEmptyLinesToolStripMenuItem, Me.RemoveAllEmptyLinesToolStripMenuItem, Me.RemoveAllLineBreaksToolStripMenuItem})
        Me.RemoveAnomaliesToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.RemoveAnomaliesToolStripMenuItem.Name = "RemoveAnomaliesToolStripMenuItem"
        Me.RemoveAnomaliesToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RemoveAnomaliesToolStripMenuItem.Text = "&Remove Anomalies"
        '
        'RemoveMultipleSpaceCharactersToolStripMenuItem
        '
        Me.RemoveMultipleSpaceCharactersToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.RemoveMultipleSpaceCharactersToolStripMenuItem.Name = "RemoveMultipleSpaceCharactersToolStripMenuItem"
        Me.RemoveMultipleSpaceCharactersToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.RemoveMultipleSpaceCharactersToolStripMenuItem.Text = "Remove Multiple &Space Characters"
        '
        'RemoveLeadingAndTrailingSpacesToolStripMenuItem
        '
        Me.RemoveLeadingAndTrailingSpacesToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.RemoveLeadingAndTrailingSpacesToolStripMenuItem.Name = "RemoveLeadingAndTrailingSpacesToolStripMenuItem"
        Me.RemoveLeadingAndTrailingSpacesToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.RemoveLeadingAndTrailingSpacesToolStripMenuItem.Text = "Remove &Leading and Trailing Spaces"
        '
        'RemoveEmptyLinesToolStripMenuItem
        '
        Me.RemoveEmptyLinesToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.RemoveEmptyLinesToolStripMenuItem.Name = "RemoveEmptyLinesToolStripMenuItem"
        Me.RemoveEmptyLinesToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.RemoveEmptyLinesToolStripMenuItem.Text = "Remove Multiple Empty &Lines"
        '
        'RemoveAllEmptyLinesToolStripMenuItem
        '
        Me.RemoveAllEmptyLinesToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.RemoveAllEmptyLinesToolStripMenuItem.Name = "RemoveAllEmptyLinesToolStripMenuItem"
        Me.RemoveAllEmptyLinesToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.RemoveAllEmptyLinesToolStripMenuItem.Text = "Remove &All Empty Lines"
        '
        'RemoveAllLineBreaksToolStripMenuItem
        '
        Me.RemoveAllLineBreaksToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.RemoveAllLineBreaksToolStripMenuItem.Name = "RemoveAllLineBreaksToolStripMenuItem"
        Me.RemoveAllLineBreaksToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.RemoveAllLineBreaksToolStripMenuItem.Text = "Remove All Line B&reaks"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(201, 6)
        '
        'UpperAndLowerCaseToolStripMenuItem
        '
        Me.UpperAndLowerCaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertToLowerCaseToolStripMenuItem, Me.ConvertToUpperCaseToolStripMenuItem, Me.ConvertFirstLetterToUpperCaseToolStripMenuItem, Me.ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem})
        Me.UpperAndLowerCaseToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.UpperAndLowerCaseToolStripMenuItem.Name = "UpperAndLowerCaseToolStripMenuItem"
        Me.UpperAndLowerCaseToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.UpperAndLowerCaseToolStripMenuItem.Text = "&Upper and Lower Case"
        '
        'ConvertToLowerCaseToolStripMenuItem
        '
        Me.ConvertToLowerCaseToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ConvertToLowerCaseToolStripMenuItem.Name = "ConvertToLowerCaseToolStripMenuItem"
        Me.ConvertToLowerCaseToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Me.ConvertToLowerCaseToolStripMenuItem.Text = "Convert to &Lower Case"
        '
        'ConvertToUpperCaseToolStripMenuItem
        '
        Me.ConvertToUpperCaseToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ConvertToUpperCaseToolStripMenuItem.Name = "ConvertToUpperCaseToolStripMenuItem"
        Me.ConvertToUpperCaseToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Me.ConvertToUpperCaseToolStripMenuItem.Text = "Convert to &Upper Case"
        '
        'ConvertFirstLetterToUpperCaseToolStripMenuItem
        '
        Me.ConvertFirstLetterToUpperCaseToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ConvertFirstLetterToUpperCaseToolStripMenuItem.Name = "ConvertFirstLetterToUpperCaseToolStripMenuItem"
        Me.ConvertFirstLetterToUpperCaseToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Me.ConvertFirstLetterToUpperCaseToolStripMenuItem.Text = "Convert &First Letter of a Word to Upper Case"
        '
        'ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem
        '
        Me.ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem.Name = "ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem"
        Me.ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Me.ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem.Text = "Convert First Letter of a &Sentence to Upper Case"
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem})
        Me.WindowToolStripMenuItem.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Padding = New System.Windows.Forms.Padding(6, 1, 6, 1)
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(67, 21)
        Me.WindowToolStripMenuItem.Text = "&Window"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.NewWindowToolStripMenuItem.Text = "&New Window"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Padding = New System.Windows.Forms.Padding(6, 1, 6, 1)
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(65, 21)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadmeToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripMenuItem13, Me.MoreProductsToolStripMenuItem, Me.ToolStripMenuItem17, Me.ÜberToolStripMenuItem})
        Me.ToolStripMenuItem6.Margin = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Padding = New System.Windows.Forms.Padding(6, 1, 6, 1)
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(28, 21)
        Me.ToolStripMenuItem6.Text = "&?"
        '
        'ReadmeToolStripMenuItem
        '
        Me.ReadmeToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ReadmeToolStripMenuItem.Name = "ReadmeToolStripMenuItem"
        Me.ReadmeToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ReadmeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ReadmeToolStripMenuItem.Text = "&Help"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "&Check for Updates..."
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(177, 6)
        '
        'MoreProductsToolStripMenuItem
        '
        Me.MoreProductsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SELRINOToolsOnlineToolCollectionToolStripMenuItem, Me.OperationCenterFileManagerToolStripMenuItem, Me.WriteaDocumentWordProcessorToolStripMenuItem})
        Me.MoreProductsToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.MoreProductsToolStripMenuItem.Name = "MoreProductsToolStripMenuItem"
        Me.MoreProductsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MoreProductsToolStripMenuItem.Text = "More &Products"
        '
        'SELRINOToolsOnlineToolCollectionToolStripMenuItem
        '
        Me.SELRINOToolsOnlineToolCollectionToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.SELRINOToolsOnlineToolCollectionToolStripMenuItem.Name = "SELRINOToolsOnlineToolCollectionToolStripMenuItem"
        Me.SELRINOToolsOnlineToolCollectionToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.SELRINOToolsOnlineToolCollectionToolStripMenuItem.Text = "&SELRINO Tools (Online Tool Collection)"
        '
        'OperationCenterFileManagerToolStripMenuItem
        '
        Me.OperationCenterFileManagerToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.OperationCenterFileManagerToolStripMenuItem.Name = "OperationCenterFileManagerToolStripMenuItem"
        Me.OperationCenterFileManagerToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.OperationCenterFileManagerToolStripMenuItem.Text = "&Operation Center (File Manager)"
        '
        'WriteaDocumentWordProcessorToolStripMenuItem
        '
        Me.WriteaDocumentWordProcessorToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.WriteaDocumentWordProcessorToolStripMenuItem.Name = "WriteaDocumentWordProcessorToolStripMenuItem"
        Me.WriteaDocumentWordProcessorToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.WriteaDocumentWordProcessorToolStripMenuItem.Text = "&Write-a-Document (Word Processor)"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(177, 6)
        '
        'ÜberToolStripMenuItem
        '
        Me.ÜberToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ÜberToolStripMenuItem.Name = "ÜberToolStripMenuItem"
        Me.ÜberToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ÜberToolStripMenuItem.Text = "&About..."
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsTab = True
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox1.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox1.HideSelection = False
        Me.TextBox1.Location = New System.Drawing.Point(77, 0)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(243, 139)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.WordWrap = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem1, Me.ToolStripMenuItem10, Me.CutToolStripMenuItem1, Me.CopyToolStripMenuItem1, Me.PasteToolStripMenuItem1, Me.DeleteToolStripMenuItem1, Me.ToolStripMenuItem11, Me.SelectallToolStripMenuItem1, Me.SelectThisWordToolStripMenuItem, Me.SelectThisParagraphToolStripMenuItem, Me.ToolStripMenuItem12, Me.InsertDateAndTimeToolStripMenuItem1, Me.ToolStripMenuItem19, Me.FindToolStripMenuItem1, Me.ReplaceToolStripMenuItem1, Me.GoToToolStripMenuItem1, Me.ToolStripMenuItem14, Me.ShowSecondFileToolStripMenuItem1, Me.FullScreenToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(185, 405)
        '
        'UndoToolStripMenuItem1
        '
        Me.UndoToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.UndoToolStripMenuItem1.Name = "UndoToolStripMenuItem1"
        Me.UndoToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.UndoToolStripMenuItem1.Text = "&Undo"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(181, 6)
        '
        'CutToolStripMenuItem1
        '
        Me.CutToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.CutToolStripMenuItem1.Name = "CutToolStripMenuItem1"
        Me.CutToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.CutToolStripMenuItem1.Text = "Cu&t"
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.CopyToolStripMenuItem1.Text = "&Copy"
        '
        'PasteToolStripMenuItem1
        '
        Me.PasteToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
        Me.PasteToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.PasteToolStripMenuItem1.Text = "&Paste"
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.DeleteToolStripMenuItem1.Text = "&Delete"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(181, 6)
        '
        'SelectallToolStripMenuItem1
        '
        Me.SelectallToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.SelectallToolStripMenuItem1.Name = "SelectallToolStripMenuItem1"
        Me.SelectallToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.SelectallToolStripMenuItem1.Text = "Select &All"
        '
        'SelectThisWordToolStripMenuItem
        '
        Me.SelectThisWordToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.SelectThisWordToolStripMenuItem.Name = "SelectThisWordToolStripMenuItem"
        Me.SelectThisWordToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.SelectThisWordToolStripMenuItem.Text = "Select this &Word"
        '
        'SelectThisParagraphToolStripMenuItem
        '
        Me.SelectThisParagraphToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.SelectThisParagraphToolStripMenuItem.Name = "SelectThisParagraphToolStripMenuItem"
        Me.SelectThisParagraphToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.SelectThisParagraphToolStripMenuItem.Text = "Select this Paragrap&h"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(181, 6)
        '
        'InsertDateAndTimeToolStripMenuItem1
        '
        Me.InsertDateAndTimeToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.InsertDateAndTimeToolStripMenuItem1.Name = "InsertDateAndTimeToolStripMenuItem1"
        Me.InsertDateAndTimeToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.InsertDateAndTimeToolStripMenuItem1.Text = "&Insert Date and Time"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(181, 6)
        '
        'FindToolStripMenuItem1
        '
        Me.FindToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.FindToolStripMenuItem1.Name = "FindToolStripMenuItem1"
        Me.FindToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.FindToolStripMenuItem1.Text = "&Find..."
        '
        'ReplaceToolStripMenuItem1
        '
        Me.ReplaceToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ReplaceToolStripMenuItem1.Name = "ReplaceToolStripMenuItem1"
        Me.ReplaceToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.ReplaceToolStripMenuItem1.Text = "&Replace..."
        '
        'GoToToolStripMenuItem1
        '
        Me.GoToToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.GoToToolStripMenuItem1.Name = "GoToToolStripMenuItem1"
        Me.GoToToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.GoToToolStripMenuItem1.Text = "&Go To..."
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Margin = New System.Windows.Forms.Padding(0, 1, 0, 3)
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(181, 6)
        '
        'ShowSecondFileToolStripMenuItem1
        '
        Me.ShowSecondFileToolStripMenuItem1.Checked = True
        Me.ShowSecondFileToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowSecondFileToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ShowSecondFileToolStripMenuItem1.Name = "ShowSecondFileToolStripMenuItem1"
        Me.ShowSecondFileToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.ShowSecondFileToolStripMenuItem1.Text = "Show S&econd File..."
        Me.ShowSecondFileToolStripMenuItem1.Visible = False
        '
        'FullScreenToolStripMenuItem1
        '
        Me.FullScreenToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.FullScreenToolStripMenuItem1.Name = "FullScreenToolStripMenuItem1"
        Me.FullScreenToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.FullScreenToolStripMenuItem1.Text = "Full &Screen"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Multiselect = True
        '
        'mainContainer
        '
        Me.mainContainer.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.mainContainer.ContextMenuStrip = Me.ContextMenuStrip1
        Me.mainContainer.Controls.Add(Me.TextBox1)
        Me.mainContainer.Controls.Add(Me.rightLimiter)
        Me.mainContainer.Controls.Add(Me.leftLimiter)
        Me.mainContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainContainer.Location = New System.Drawing.Point(0, 41)
        Me.mainContainer.Margin = New System.Windows.Forms.Padding(2)
        Me.mainContainer.Name = "mainContainer"
        Me.mainContainer.Size = New System.Drawing.Size(996, 291)
        Me.mainContainer.TabIndex = 2
        '
        'rightLimiter
        '
        Me.rightLimiter.BackColor = System.Drawing.Color.Gray
        Me.rightLimiter.Location = New System.Drawing.Point(45, 0)
        Me.rightLimiter.Margin = New System.Windows.Forms.Padding(2)
        Me.rightLimiter.Name = "rightLimiter"
        Me.rightLimiter.Size = New System.Drawing.Size(1, 9750)
        Me.rightLimiter.TabIndex = 3
        Me.rightLimiter.TabStop = False
        Me.rightLimiter.Visible = False
        '
        'leftLimiter
        '
        Me.leftLimiter.BackColor = System.Drawing.Color.Gray
        Me.leftLimiter.Location = New System.Drawing.Point(30, 0)
        Me.leftLimiter.Margin = New System.Windows.Forms.Padding(2)
        Me.leftLimiter.Name = "leftLimiter"
        Me.leftLimiter.Size = New System.Drawing.Size(1, 9750)
        Me.leftLimiter.TabIndex = 2
        Me.leftLimiter.TabStop = False
        Me.leftLimiter.Visible = False
        '
        'statusBar
        '
        Me.statusBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.statusBar.ContextMenuStrip = Me.ContextMenuStrip1
        Me.statusBar.Controls.Add(Me.statusLabel)
        Me.statusBar.Controls.Add(Me.fileLabel)
        Me.statusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.statusBar.Location = New System.Drawing.Point(0, 332)
        Me.statusBar.Margin = New System.Windows.Forms.Padding(2)
        Me.statusBar.Name = "statusBar"
        Me.statusBar.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.statusBar.Size = New System.Drawing.Size(996, 34)
        Me.statusBar.TabIndex = 3
        Me.statusBar.Visible = False
        '
        'statusLabel
        '
        Me.statusLabel.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel.ContextMenuStrip = Me.ContextMenuStrip1
        Me.statusLabel.Dock = System.Windows.Forms.DockStyle.Right
        Me.statusLabel.Font = New System.Drawing.Font("Consolas", 12.0!)
        Me.statusLabel.ForeColor = System.Drawing.Color.White
        Me.statusLabel.Location = New System.Drawing.Point(500, 0)
        Me.statusLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.statusLabel.Name = "statusLabel"
        Me.statusLabel.Size = New System.Drawing.Size(490, 34)
        Me.statusLabel.TabIndex = 0
        Me.statusLabel.Text = "#"
        Me.statusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fileLabel
        '
        Me.fileLabel.AutoEllipsis = True
        Me.fileLabel.ContextMenuStrip = Me.ContextMenuStrip1
        Me.fileLabel.Dock = System.Windows.Forms.DockStyle.Left
        Me.fileLabel.Font = New System.Drawing.Font("Consolas", 12.0!)
        Me.fileLabel.ForeColor = System.Drawing.Color.White
        Me.fileLabel.Location = New System.Drawing.Point(6, 0)
        Me.fileLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.fileLabel.Name = "fileLabel"
        Me.fileLabel.Size = New System.Drawing.Size(693, 34)
        Me.fileLabel.TabIndex = 1
        Me.fileLabel.Text = "#"
        Me.fileLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'topDivider
        '
        Me.topDivider.ContextMenuStrip = Me.ContextMenuStrip1
        Me.topDivider.Dock = System.Windows.Forms.DockStyle.Top
        Me.topDivider.Location = New System.Drawing.Point(0, 33)
        Me.topDivider.Margin = New System.Windows.Forms.Padding(2)
        Me.topDivider.Name = "topDivider"
        Me.topDivider.Size = New System.Drawing.Size(996, 8)
        Me.topDivider.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(-375, -406)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 19)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "ESC"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'controlPanel
        '
        Me.controlPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.controlPanel.ContextMenuStrip = Me.ContextMenuStrip2
        Me.controlPanel.Controls.Add(Me.Label1)
        Me.controlPanel.Controls.Add(Me.Dateiname)
        Me.controlPanel.Controls.Add(Me.PictureBox2)
        Me.controlPanel.Controls.Add(Me.PictureBox1)
        Me.controlPanel.Location = New System.Drawing.Point(535, 0)
        Me.controlPanel.Margin = New System.Windows.Forms.Padding(2)
        Me.controlPanel.Name = "controlPanel"
        Me.controlPanel.Size = New System.Drawing.Size(430, 28)
        Me.controlPanel.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(228, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.MaximumSize = New System.Drawing.Size(0, 28)
        Me.Label1.MinimumSize = New System.Drawing.Size(0, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 28)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "SELRINO Text File Editor"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Dateiname
        '
        Me.Dateiname.AutoEllipsis = True
        Me.Dateiname.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Dateiname.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dateiname.Location = New System.Drawing.Point(2, 0)
        Me.Dateiname.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Dateiname.Name = "Dateiname"
        Me.Dateiname.Size = New System.Drawing.Size(218, 28)
        Me.Dateiname.TabIndex = 2
        Me.Dateiname.Tag = ""
        Me.Dateiname.Text = "Untitled"
        Me.Dateiname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(405, 6)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(381, 6)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'bottomDivider
        '
        Me.bottomDivider.Controls.Add(Me.fileDivider)
        Me.bottomDivider.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bottomDivider.Location = New System.Drawing.Point(0, 366)
        Me.bottomDivider.Margin = New System.Windows.Forms.Padding(2)
        Me.bottomDivider.Name = "bottomDivider"
        Me.bottomDivider.Size = New System.Drawing.Size(996, 8)
        Me.bottomDivider.TabIndex = 7
        '
        'fileDivider
        '
        Me.fileDivider.BackColor = System.Drawing.Color.Gray
        Me.fileDivider.Location = New System.Drawing.Point(0, 3)
        Me.fileDivider.Name = "fileDivider"
        Me.fileDivider.Size = New System.Drawing.Size(8000, 2)
        Me.fileDivider.TabIndex = 0
        Me.fileDivider.TabStop = False
        Me.fileDivider.Visible = False
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.EnableMetric = True
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Timer2
        '
        Me.Timer2.Interval = 200
        '
        'Timer3
        '
        Me.Timer3.Interval = 20
        '
        'Timer4
        '
        Me.Timer4.Interval = 500
        '
        'Timer5
        '
        Me.Timer5.Interval = 350
        '
        'Timer6
        '
        Me.Timer6.Interval = 3000
        '
        'statusBar2
        '
        Me.statusBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.statusBar2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.statusBar2.Controls.Add(Me.statusLabel2)
        Me.statusBar2.Controls.Add(Me.fileLabel2)
        Me.statusBar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.statusBar2.Location = New System.Drawing.Point(0, 483)
        Me.statusBar2.Margin = New System.Windows.Forms.Padding(2)
        Me.statusBar2.Name = "statusBar2"
        Me.statusBar2.Padding = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.statusBar2.Size = New System.Drawing.Size(996, 31)
        Me.statusBar2.TabIndex = 8
        Me.statusBar2.Visible = False
        '
        'statusLabel2
        '
        Me.statusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.statusLabel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.statusLabel2.Font = New System.Drawing.Font("Consolas", 12.0!)
        Me.statusLabel2.ForeColor = System.Drawing.Color.White
        Me.statusLabel2.Location = New System.Drawing.Point(500, 0)
        Me.statusLabel2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.statusLabel2.Name = "statusLabel2"
        Me.statusLabel2.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.statusLabel2.Size = New System.Drawing.Size(490, 31)
        Me.statusLabel2.TabIndex = 0
        Me.statusLabel2.Text = "#"
        Me.statusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fileLabel2
        '
        Me.fileLabel2.AutoEllipsis = True
        Me.fileLabel2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.fileLabel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.fileLabel2.Font = New System.Drawing.Font("Consolas", 12.0!)
        Me.fileLabel2.ForeColor = System.Drawing.Color.White
        Me.fileLabel2.Location = New System.Drawing.Point(6, 0)
        Me.fileLabel2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.fileLabel2.Name = "fileLabel2"
        Me.fileLabel2.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.fileLabel2.Size = New System.Drawing.Size(693, 31)
        Me.fileLabel2.TabIndex = 1
        Me.fileLabel2.Text = "#"
        Me.fileLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mainContainer2
        '
        Me.mainContainer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.mainContainer2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.mainContainer2.Controls.Add(Me.TextBox2)
        Me.mainContainer2.Controls.Add(Me.rightLimiter2)
        Me.mainContainer2.Controls.Add(Me.leftLimiter2)
        Me.mainContainer2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mainContainer2.Location = New System.Drawing.Point(0, 374)
        Me.mainContainer2.Margin = New System.Windows.Forms.Padding(2)
        Me.mainContainer2.Name = "mainContainer2"
        Me.mainContainer2.Size = New System.Drawing.Size(996, 109)
        Me.mainContainer2.TabIndex = 9
        Me.mainContainer2.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsTab = True
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox2.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox2.HideSelection = False
        Me.TextBox2.Location = New System.Drawing.Point(77, 5)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox2.MaxLength = 0
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(243, 100)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.WordWrap = False
        '
        'rightLimiter2
        '
        Me.rightLimiter2.BackColor = System.Drawing.Color.Gray
        Me.rightLimiter2.Location = New System.Drawing.Point(45, 0)
        Me.rightLimiter2.Margin = New System.Windows.Forms.Padding(2)
        Me.rightLimiter2.Name = "rightLimiter2"
        Me.rightLimiter2.Size = New System.Drawing.Size(1, 9750)
        Me.rightLimiter2.TabIndex = 3
        Me.rightLimiter2.TabStop = False
        Me.rightLimiter2.Visible = False
        '
        'leftLimiter2
        '
        Me.leftLimiter2.BackColor = System.Drawing.Color.Gray
        Me.leftLimiter2.Location = New System.Drawing.Point(30, 0)
        Me.leftLimiter2.Margin = New System.Windows.Forms.Padding(2)
        Me.leftLimiter2.Name = "leftLimiter2"
        Me.leftLimiter2.Size = New System.Drawing.Size(1, 9750)
        Me.leftLimiter2.TabIndex = 2
        Me.leftLimiter2.TabStop = False
        Me.leftLimiter2.Visible = False
        '
        'bottomDivider2
        '
        Me.bottomDivider2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bottomDivider2.Location = New System.Drawing.Point(0, 514)
        Me.bottomDivider2.Margin = New System.Windows.Forms.Padding(2)
        Me.bottomDivider2.Name = "bottomDivider2"
        Me.bottomDivider2.Size = New System.Drawing.Size(996, 8)
        Me.bottomDivider2.TabIndex = 10
        Me.bottomDivider2.Visible = False
        '
        'SaveSym
        '
        Me.SaveSym.Image = CType(resources.GetObject("SaveSym.Image"), System.Drawing.Image)
        Me.SaveSym.Location = New System.Drawing.Point(8, 3)
        Me.SaveSym.Name = "SaveSym"
        Me.SaveSym.Size = New System.Drawing.Size(24, 23)
        Me.SaveSym.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SaveSym.TabIndex = 11
        Me.SaveSym.TabStop = False
        '
        'oskSpace
        '
        Me.oskSpace.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(36, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.oskSpace.ContextMenuStrip = Me.ContextMenuStrip3
        Me.oskSpace.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.oskSpace.Location = New System.Drawing.Point(0, 522)
        Me.oskSpace.Name = "oskSpace"
        Me.oskSpace.Size = New System.Drawing.Size(996, 100)
        Me.oskSpace.TabIndex = 12
        Me.oskSpace.Visible = False
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem1})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(104, 28)
        '
        'CloseToolStripMenuItem1
        '
        Me.CloseToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.CloseToolStripMenuItem1.Name = "CloseToolStripMenuItem1"
        Me.CloseToolStripMenuItem1.Size = New System.Drawing.Size(103, 22)
        Me.CloseToolStripMenuItem1.Text = "&Close"
        '
        'Timer8
        '
        Me.Timer8.Interval = 1
        '
        'topOptic
        '
        Me.topOptic.Controls.Add(Me.topLine)
        Me.topOptic.Dock = System.Windows.Forms.DockStyle.Top
        Me.topOptic.Location = New System.Drawing.Point(0, 29)
        Me.topOptic.Name = "topOptic"
        Me.topOptic.Size = New System.Drawing.Size(996, 4)
        Me.topOptic.TabIndex = 13
        '
        'topLine
        '
        Me.topLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.topLine.Location = New System.Drawing.Point(0, 0)
        Me.topLine.Name = "topLine"
        Me.topLine.Size = New System.Drawing.Size(996, 1)
        Me.topLine.TabIndex = 0
        Me.topLine.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(996, 622)
        Me.Controls.Add(Me.SaveSym)
        Me.Controls.Add(Me.controlPanel)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.mainContainer)
        Me.Controls.Add(Me.statusBar)
        Me.Controls.Add(Me.bottomDivider)
        Me.Controls.Add(Me.mainContainer2)
        Me.Controls.Add(Me.statusBar2)
        Me.Controls.Add(Me.bottomDivider2)
        Me.Controls.Add(Me.oskSpace)
        Me.Controls.Add(Me.topDivider)
        Me.Controls.Add(Me.topOptic)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Form1"
        Me.Opacity = 0.0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SELRINO Text File Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.mainContainer.ResumeLayout(False)
        Me.mainContainer.PerformLayout()
        CType(Me.rightLimiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leftLimiter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statusBar.ResumeLayout(False)
        Me.controlPanel.ResumeLayout(False)
        Me.controlPanel.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bottomDivider.ResumeLayout(False)
        CType(Me.fileDivider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statusBar2.ResumeLayout(False)
        Me.mainContainer2.ResumeLayout(False)
        Me.mainContainer2.PerformLayout()
        CType(Me.rightLimiter2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leftLimiter2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SaveSym, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.topOptic.ResumeLayout(False)
        CType(Me.topLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
