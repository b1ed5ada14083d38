Partial Class RTE_Adv
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RTE_Adv))
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.cmsDud = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.New_stripbutton = New System.Windows.Forms.ToolStripButton()
        Me.Open_stripbutton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurrentTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppendTextToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReloadDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertToERTFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.Save_stripbutton = New System.Windows.Forms.ToolStripButton()
        Me.SaveAs_stripbutton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.Close_stripbutton = New System.Windows.Forms.ToolStripButton()
        Me.Print_stripbutton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PlainTextToolButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeepFormattingToolButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Undo_stripbutton = New System.Windows.Forms.ToolStripButton()
        Me.Redo_stripbutton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Find_stripbutton = New System.Windows.Forms.ToolStripButton()
        Me.Replace_stripbutton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnShowHideStatusBar = New System.Windows.Forms.ToolStripButton()
        Me.btnMenuBar = New System.Windows.Forms.ToolStripButton()
        Me.tstStatus = New System.Windows.Forms.ToolStrip()
        Me.lblPageDet = New System.Windows.Forms.ToolStripLabel()
        Me.lblPageCurrent = New System.Windows.Forms.ToolStripLabel()
        Me.lblPageOutOf = New System.Windows.Forms.ToolStripLabel()
        Me.lblPageTotal = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblLengthDet = New System.Windows.Forms.ToolStripLabel()
        Me.lblLength = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblWordCountDet = New System.Windows.Forms.ToolStripLabel()
        Me.lblWords = New System.Windows.Forms.ToolStripLabel()
        Me.btnZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.lblZoomLevel = New System.Windows.Forms.ToolStripLabel()
        Me.btnZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.btnResetZoom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblInsert = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblCapsLock = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblNumlock = New System.Windows.Forms.ToolStripLabel()
        Me.cmsMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaintextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeepFormattingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConvertCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UPPERCASEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LowercaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatTextStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmColumnLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmColumnRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRowUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRowDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveFromTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.bbMain = New System.Windows.Forms.ToolStrip()
        Me.btnBold = New System.Windows.Forms.ToolStripButton()
        Me.btnItalic = New System.Windows.Forms.ToolStripButton()
        Me.btnUnderlineOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SingleWordsOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbFonts = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFontColour = New System.Windows.Forms.ToolStripButton()
        Me.btnBackColour = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbFontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLeftAlign = New System.Windows.Forms.ToolStripButton()
        Me.btnCenterAlign = New System.Windows.Forms.ToolStripButton()
        Me.btnRightAlign = New System.Windows.Forms.ToolStripButton()
        Me.btnJustifyAlign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBullets = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuFormat_List_ArabicNumbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_List_CapitalLetters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_List_Letters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_List_RomanNumbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_List_SmallRomanNumbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_List_Bullets = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFormat_List_DecreaseLevel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_List_IncreaseLevel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_List_Attributes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnView = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuView_PageLayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_Draft = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuView_HorizontalRuler = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerticalRulerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuView_TextFrameMarkerLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_DocumentTargetMarkers = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInsert = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFormat = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuFormat_Character = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_Paragraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFormat_Tabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFormat_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewTextStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTable = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuTable_Insert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Insert_Table = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTable_Insert_ColumnToTheLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Insert_ColumnToTheRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTable_Insert_RowAbove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Insert_RowBelow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete_Table = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete_Column = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete_Rows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete_Cells = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete_Cells_shiftLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete_Cells_entireRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete_Cells_entireColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Select = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Select_Table = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Select_Row = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Select_Column = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Select_Cell = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTable_Merge_Cells = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTable_Split_Cells = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Split = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Split_Above = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Split_Below = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTable_GridLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTable_Properties = New System.Windows.Forms.ToolStripMenuItem()
        Me.rlrHorizontal = New TXTextControl.RulerBar()
        Me.rlrVertical = New TXTextControl.RulerBar()
        Me.txcMain = New TXTextControl.TextControl()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmWholeTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstMain.SuspendLayout()
        Me.tstStatus.SuspendLayout()
        Me.cmsMain.SuspendLayout()
        Me.bbMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tstMain
        '
        Me.tstMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tstMain.ContextMenuStrip = Me.cmsDud
        Me.tstMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.New_stripbutton, Me.Open_stripbutton, Me.ToolStripSeparator27, Me.Save_stripbutton, Me.SaveAs_stripbutton, Me.ToolStripSeparator28, Me.Close_stripbutton, Me.Print_stripbutton, Me.toolStripSeparator, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.ToolStripSeparator2, Me.Undo_stripbutton, Me.Redo_stripbutton, Me.ToolStripSeparator3, Me.Find_stripbutton, Me.Replace_stripbutton, Me.ToolStripSeparator5, Me.btnShowHideStatusBar, Me.btnMenuBar})
        Me.tstMain.Location = New System.Drawing.Point(0, 0)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(926, 25)
        Me.tstMain.Stretch = True
        Me.tstMain.TabIndex = 20
        Me.tstMain.Text = "ToolStrip1"
        '
        'cmsDud
        '
        Me.cmsDud.Name = "cmsDud"
        Me.cmsDud.Size = New System.Drawing.Size(61, 4)
        '
        'New_stripbutton
        '
        Me.New_stripbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.New_stripbutton.Image = CType(resources.GetObject("New_stripbutton.Image"), System.Drawing.Image)
        Me.New_stripbutton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.New_stripbutton.Name = "New_stripbutton"
        Me.New_stripbutton.Size = New System.Drawing.Size(23, 22)
        Me.New_stripbutton.Text = "&New"
        '
        'Open_stripbutton
        '
        Me.Open_stripbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Open_stripbutton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewTabToolStripMenuItem, Me.CurrentTabToolStripMenuItem, Me.AppendTextToolStripMenuItem1, Me.ToolStripSeparator33, Me.ReloadDocumentToolStripMenuItem, Me.ConvertToERTFToolStripMenuItem})
        Me.Open_stripbutton.Image = CType(resources.GetObject("Open_stripbutton.Image"), System.Drawing.Image)
        Me.Open_stripbutton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Open_stripbutton.Name = "Open_stripbutton"
        Me.Open_stripbutton.Size = New System.Drawing.Size(29, 22)
        Me.Open_stripbutton.Text = "&Open"
        '
        'NewTabToolStripMenuItem
        '
        Me.NewTabToolStripMenuItem.Image = CType(resources.GetObject("NewTabToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewTabToolStripMenuItem.Name = "NewTabToolStripMenuItem"
        Me.NewTabToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.NewTabToolStripMenuItem.Text = "New Tab"
        Me.NewTabToolStripMenuItem.ToolTipText = "Open a file into a new tab."
        '
        'CurrentTabToolStripMenuItem
        '
        Me.CurrentTabToolStripMenuItem.Image = CType(resources.GetObject("CurrentTabToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CurrentTabToolStripMenuItem.Name = "CurrentTabToolStripMenuItem"
        Me.CurrentTabToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CurrentTabToolStripMenuItem.Text = "Current Tab"
        '
        'AppendTextToolStripMenuItem1
        '
        Me.AppendTextToolStripMenuItem1.Image = CType(resources.GetObject("AppendTextToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.AppendTextToolStripMenuItem1.Name = "AppendTextToolStripMenuItem1"
        Me.AppendTextToolStripMenuItem1.Size = New System.Drawing.Size(169, 22)
        Me.AppendTextToolStripMenuItem1.Text = "Append Text"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(166, 6)
        '
        'ReloadDocumentToolStripMenuItem
        '
        Me.ReloadDocumentToolStripMenuItem.Image = CType(resources.GetObject("ReloadDocumentToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReloadDocumentToolStripMenuItem.Name = "ReloadDocumentToolStripMenuItem"
        Me.ReloadDocumentToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ReloadDocumentToolStripMenuItem.Text = "Reload Document"
        '
        'ConvertToERTFToolStripMenuItem
        '
        Me.ConvertToERTFToolStripMenuItem.Image = CType(resources.GetObject("ConvertToERTFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConvertToERTFToolStripMenuItem.Name = "ConvertToERTFToolStripMenuItem"
        Me.ConvertToERTFToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ConvertToERTFToolStripMenuItem.Text = "Convert to ERTF"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(6, 25)
        '
        'Save_stripbutton
        '
        Me.Save_stripbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Save_stripbutton.Image = CType(resources.GetObject("Save_stripbutton.Image"), System.Drawing.Image)
        Me.Save_stripbutton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Save_stripbutton.Name = "Save_stripbutton"
        Me.Save_stripbutton.Size = New System.Drawing.Size(23, 22)
        Me.Save_stripbutton.Text = "&Save"
        '
        'SaveAs_stripbutton
        '
        Me.SaveAs_stripbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveAs_stripbutton.Image = CType(resources.GetObject("SaveAs_stripbutton.Image"), System.Drawing.Image)
        Me.SaveAs_stripbutton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveAs_stripbutton.Name = "SaveAs_stripbutton"
        Me.SaveAs_stripbutton.Size = New System.Drawing.Size(23, 22)
        Me.SaveAs_stripbutton.Text = "Save As"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(6, 25)
        '
        'Close_stripbutton
        '
        Me.Close_stripbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Close_stripbutton.Image = CType(resources.GetObject("Close_stripbutton.Image"), System.Drawing.Image)
        Me.Close_stripbutton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Close_stripbutton.Name = "Close_stripbutton"
        Me.Close_stripbutton.Size = New System.Drawing.Size(23, 22)
        Me.Close_stripbutton.Text = "Close Tabs"
        '
        'Print_stripbutton
        '
        Me.Print_stripbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Print_stripbutton.Image = CType(resources.GetObject("Print_stripbutton.Image"), System.Drawing.Image)
        Me.Print_stripbutton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Print_stripbutton.Name = "Print_stripbutton"
        Me.Print_stripbutton.Size = New System.Drawing.Size(23, 22)
        Me.Print_stripbutton.Text = "Print"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutToolStripButton.Enabled = False
        Me.CutToolStripButton.Image = CType(resources.GetObject("CutToolStripButton.Image"), System.Drawing.Image)
        Me.CutToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CutToolStripButton.Text = "Cut"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolStripButton.Enabled = False
        Me.CopyToolStripButton.Image = CType(resources.GetObject("CopyToolStripButton.Image"), System.Drawing.Image)
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CopyToolStripButton.Text = "Copy"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlainTextToolButton, Me.KeepFormattingToolButton})
        Me.PasteToolStripButton.Image = CType(resources.GetObject("PasteToolStripButton.Image"), System.Drawing.Image)
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(29, 22)
        Me.PasteToolStripButton.Text = "Paste"
        '
        'PlainTextToolButton
        '
        Me.PlainTextToolButton.Image = CType(resources.GetObject("PlainTextToolButton.Image"), System.Drawing.Image)
        Me.PlainTextToolButton.Name = "PlainTextToolButton"
        Me.PlainTextToolButton.Size = New System.Drawing.Size(162, 22)
        Me.PlainTextToolButton.Text = "Plaintext"
        '
        'KeepFormattingToolButton
        '
        Me.KeepFormattingToolButton.Image = CType(resources.GetObject("KeepFormattingToolButton.Image"), System.Drawing.Image)
        Me.KeepFormattingToolButton.Name = "KeepFormattingToolButton"
        Me.KeepFormattingToolButton.Size = New System.Drawing.Size(162, 22)
        Me.KeepFormattingToolButton.Text = "Keep Formatting"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'Undo_stripbutton
        '
        Me.Undo_stripbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Undo_stripbutton.Enabled = False
        Me.Undo_stripbutton.Image = CType(resources.GetObject("Undo_stripbutton.Image"), System.Drawing.Image)
        Me.Undo_stripbutton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Undo_stripbutton.Name = "Undo_stripbutton"
        Me.Undo_stripbutton.Size = New System.Drawing.Size(23, 22)
        Me.Undo_stripbutton.Text = "Undo"
        '
        'Redo_stripbutton
        '
        Me.Redo_stripbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Redo_stripbutton.Enabled = False
        Me.Redo_stripbutton.Image = CType(resources.GetObject("Redo_stripbutton.Image"), System.Drawing.Image)
        Me.Redo_stripbutton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Redo_stripbutton.Name = "Redo_stripbutton"
        Me.Redo_stripbutton.Size = New System.Drawing.Size(23, 22)
        Me.Redo_stripbutton.Text = "Redo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'Find_stripbutton
        '
        Me.Find_stripbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Find_stripbutton.Image = CType(resources.GetObject("Find_stripbutton.Image"), System.Drawing.Image)
        Me.Find_stripbutton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Find_stripbutton.Name = "Find_stripbutton"
        Me.Find_stripbutton.Size = New System.Drawing.Size(23, 22)
        Me.Find_stripbutton.Text = "Find"
        '
        'Replace_stripbutton
        '
        Me.Replace_stripbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Replace_stripbutton.Image = CType(resources.GetObject("Replace_stripbutton.Image"), System.Drawing.Image)
        Me.Replace_stripbutton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Replace_stripbutton.Name = "Replace_stripbutton"
        Me.Replace_stripbutton.Size = New System.Drawing.Size(23, 22)
        Me.Replace_stripbutton.Text = "Replace"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btnShowHideStatusBar
        '
        Me.btnShowHideStatusBar.CheckOnClick = True
        Me.btnShowHideStatusBar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShowHideStatusBar.Image = CType(resources.GetObject("btnShowHideStatusBar.Image"), System.Drawing.Image)
        Me.btnShowHideStatusBar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowHideStatusBar.Name = "btnShowHideStatusBar"
        Me.btnShowHideStatusBar.Size = New System.Drawing.Size(23, 22)
        Me.btnShowHideStatusBar.Text = "Show / Hide the status bar"
        '
        'btnMenuBar
        '
        Me.btnMenuBar.CheckOnClick = True
        Me.btnMenuBar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMenuBar.Image = CType(resources.GetObject("btnMenuBar.Image"), System.Drawing.Image)
        Me.btnMenuBar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMenuBar.Name = "btnMenuBar"
        Me.btnMenuBar.Size = New System.Drawing.Size(23, 22)
        Me.btnMenuBar.Text = "Show / Hide the status bar"
        '
        'tstStatus
        '
        Me.tstStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tstStatus.ContextMenuStrip = Me.cmsDud
        Me.tstStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tstStatus.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblPageDet, Me.lblPageCurrent, Me.lblPageOutOf, Me.lblPageTotal, Me.ToolStripSeparator8, Me.lblLengthDet, Me.lblLength, Me.ToolStripSeparator9, Me.lblWordCountDet, Me.lblWords, Me.btnZoomIn, Me.lblZoomLevel, Me.btnZoomOut, Me.btnResetZoom, Me.ToolStripSeparator11, Me.lblInsert, Me.ToolStripSeparator12, Me.lblCapsLock, Me.ToolStripSeparator13, Me.lblNumlock})
        Me.tstStatus.Location = New System.Drawing.Point(0, 478)
        Me.tstStatus.Name = "tstStatus"
        Me.tstStatus.Size = New System.Drawing.Size(926, 25)
        Me.tstStatus.TabIndex = 21
        Me.tstStatus.Text = "ToolStrip1"
        '
        'lblPageDet
        '
        Me.lblPageDet.Name = "lblPageDet"
        Me.lblPageDet.Size = New System.Drawing.Size(49, 22)
        Me.lblPageDet.Text = "Page(s):"
        '
        'lblPageCurrent
        '
        Me.lblPageCurrent.Name = "lblPageCurrent"
        Me.lblPageCurrent.Size = New System.Drawing.Size(13, 22)
        Me.lblPageCurrent.Text = "1"
        '
        'lblPageOutOf
        '
        Me.lblPageOutOf.Name = "lblPageOutOf"
        Me.lblPageOutOf.Size = New System.Drawing.Size(12, 22)
        Me.lblPageOutOf.Text = "/"
        '
        'lblPageTotal
        '
        Me.lblPageTotal.Name = "lblPageTotal"
        Me.lblPageTotal.Size = New System.Drawing.Size(13, 22)
        Me.lblPageTotal.Text = "1"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'lblLengthDet
        '
        Me.lblLengthDet.Name = "lblLengthDet"
        Me.lblLengthDet.Size = New System.Drawing.Size(16, 22)
        Me.lblLengthDet.Text = "L:"
        '
        'lblLength
        '
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(13, 22)
        Me.lblLength.Text = "0"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'lblWordCountDet
        '
        Me.lblWordCountDet.Name = "lblWordCountDet"
        Me.lblWordCountDet.Size = New System.Drawing.Size(21, 22)
        Me.lblWordCountDet.Text = "W:"
        '
        'lblWords
        '
        Me.lblWords.Name = "lblWords"
        Me.lblWords.Size = New System.Drawing.Size(13, 22)
        Me.lblWords.Text = "0"
        '
        'btnZoomIn
        '
        Me.btnZoomIn.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomIn.Image = My.Resources.Resources.zoom_in
        Me.btnZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(23, 22)
        '
        'lblZoomLevel
        '
        Me.lblZoomLevel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblZoomLevel.Name = "lblZoomLevel"
        Me.lblZoomLevel.Size = New System.Drawing.Size(25, 22)
        Me.lblZoomLevel.Text = "100"
        '
        'btnZoomOut
        '
        Me.btnZoomOut.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomOut.Image = My.Resources.Resources.zoom_out
        Me.btnZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(23, 22)
        '
        'btnResetZoom
        '
        Me.btnResetZoom.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnResetZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnResetZoom.Image = My.Resources.Resources.zoom
        Me.btnResetZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnResetZoom.Name = "btnResetZoom"
        Me.btnResetZoom.Size = New System.Drawing.Size(23, 22)
        Me.btnResetZoom.ToolTipText = "Reset the zoom level of the document."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'lblInsert
        '
        Me.lblInsert.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblInsert.AutoSize = False
        Me.lblInsert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblInsert.Name = "lblInsert"
        Me.lblInsert.Size = New System.Drawing.Size(25, 22)
        Me.lblInsert.Text = "INS"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'lblCapsLock
        '
        Me.lblCapsLock.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblCapsLock.AutoSize = False
        Me.lblCapsLock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblCapsLock.Name = "lblCapsLock"
        Me.lblCapsLock.Size = New System.Drawing.Size(36, 22)
        Me.lblCapsLock.Text = "CAPS"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'lblNumlock
        '
        Me.lblNumlock.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblNumlock.AutoSize = False
        Me.lblNumlock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblNumlock.Name = "lblNumlock"
        Me.lblNumlock.Size = New System.Drawing.Size(35, 22)
        Me.lblNumlock.Text = "NUM"
        '
        'cmsMain
        '
        Me.cmsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator10, Me.DeleteToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.ToolStripSeparator20, Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator21, Me.ConvertCaseToolStripMenuItem, Me.FormatTextStyleToolStripMenuItem, Me.FormatImageToolStripMenuItem, Me.FormatTableToolStripMenuItem, Me.TableToolStripMenuItem, Me.RemoveFromTableToolStripMenuItem})
        Me.cmsMain.Name = "cmsMain"
        Me.cmsMain.Size = New System.Drawing.Size(176, 330)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Enabled = False
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Enabled = False
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlaintextToolStripMenuItem, Me.KeepFormattingToolStripMenuItem})
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'PlaintextToolStripMenuItem
        '
        Me.PlaintextToolStripMenuItem.Image = CType(resources.GetObject("PlaintextToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PlaintextToolStripMenuItem.Name = "PlaintextToolStripMenuItem"
        Me.PlaintextToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PlaintextToolStripMenuItem.Text = "Plaintext"
        '
        'KeepFormattingToolStripMenuItem
        '
        Me.KeepFormattingToolStripMenuItem.Image = CType(resources.GetObject("KeepFormattingToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KeepFormattingToolStripMenuItem.Name = "KeepFormattingToolStripMenuItem"
        Me.KeepFormattingToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.KeepFormattingToolStripMenuItem.Text = "Keep Formatting"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(172, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = CType(resources.GetObject("DeleteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Image = CType(resources.GetObject("SelectAllToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.ShowShortcutKeys = False
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(172, 6)
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Enabled = False
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+Z"
        Me.UndoToolStripMenuItem.ShowShortcutKeys = False
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Enabled = False
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+Y"
        Me.RedoToolStripMenuItem.ShowShortcutKeys = False
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.RedoToolStripMenuItem.Text = "Redo"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(172, 6)
        '
        'ConvertCaseToolStripMenuItem
        '
        Me.ConvertCaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UPPERCASEToolStripMenuItem, Me.LowercaseToolStripMenuItem})
        Me.ConvertCaseToolStripMenuItem.Image = CType(resources.GetObject("ConvertCaseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConvertCaseToolStripMenuItem.Name = "ConvertCaseToolStripMenuItem"
        Me.ConvertCaseToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ConvertCaseToolStripMenuItem.Text = "Convert Case"
        '
        'UPPERCASEToolStripMenuItem
        '
        Me.UPPERCASEToolStripMenuItem.Image = CType(resources.GetObject("UPPERCASEToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UPPERCASEToolStripMenuItem.Name = "UPPERCASEToolStripMenuItem"
        Me.UPPERCASEToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UPPERCASEToolStripMenuItem.Text = "UPPERCASE"
        '
        'LowercaseToolStripMenuItem
        '
        Me.LowercaseToolStripMenuItem.Image = CType(resources.GetObject("LowercaseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LowercaseToolStripMenuItem.Name = "LowercaseToolStripMenuItem"
        Me.LowercaseToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LowercaseToolStripMenuItem.Text = "lowercase"
        '
        'FormatTextStyleToolStripMenuItem
        '
        Me.FormatTextStyleToolStripMenuItem.Image = CType(resources.GetObject("FormatTextStyleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FormatTextStyleToolStripMenuItem.Name = "FormatTextStyleToolStripMenuItem"
        Me.FormatTextStyleToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.FormatTextStyleToolStripMenuItem.Text = "Format Text Style"
        '
        'FormatImageToolStripMenuItem
        '
        Me.FormatImageToolStripMenuItem.Image = CType(resources.GetObject("FormatImageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FormatImageToolStripMenuItem.Name = "FormatImageToolStripMenuItem"
        Me.FormatImageToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.FormatImageToolStripMenuItem.Text = "Format Image"
        '
        'FormatTableToolStripMenuItem
        '
        Me.FormatTableToolStripMenuItem.Image = CType(resources.GetObject("FormatTableToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FormatTableToolStripMenuItem.Name = "FormatTableToolStripMenuItem"
        Me.FormatTableToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.FormatTableToolStripMenuItem.Text = "Format Table"
        '
        'TableToolStripMenuItem
        '
        Me.TableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmColumnLeft, Me.tsmColumnRight, Me.ToolStripSeparator34, Me.tsmRowUp, Me.tsmRowDown})
        Me.TableToolStripMenuItem.Image = CType(resources.GetObject("TableToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TableToolStripMenuItem.Name = "TableToolStripMenuItem"
        Me.TableToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.TableToolStripMenuItem.Text = "Add to table"
        '
        'tsmColumnLeft
        '
        Me.tsmColumnLeft.MergeIndex = 2
        Me.tsmColumnLeft.Name = "tsmColumnLeft"
        Me.tsmColumnLeft.Size = New System.Drawing.Size(188, 22)
        Me.tsmColumnLeft.Text = "Column To The Left"
        '
        'tsmColumnRight
        '
        Me.tsmColumnRight.MergeIndex = 3
        Me.tsmColumnRight.Name = "tsmColumnRight"
        Me.tsmColumnRight.Size = New System.Drawing.Size(188, 22)
        Me.tsmColumnRight.Text = "Column To The Right"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.MergeIndex = 4
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(185, 6)
        '
        'tsmRowUp
        '
        Me.tsmRowUp.MergeIndex = 5
        Me.tsmRowUp.Name = "tsmRowUp"
        Me.tsmRowUp.Size = New System.Drawing.Size(188, 22)
        Me.tsmRowUp.Text = "Row Above"
        '
        'tsmRowDown
        '
        Me.tsmRowDown.MergeIndex = 6
        Me.tsmRowDown.Name = "tsmRowDown"
        Me.tsmRowDown.Size = New System.Drawing.Size(188, 22)
        Me.tsmRowDown.Text = "Row Below"
        '
        'RemoveFromTableToolStripMenuItem
        '
        Me.RemoveFromTableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRow, Me.tsmColumn, Me.ToolStripSeparator35, Me.tsmWholeTable})
        Me.RemoveFromTableToolStripMenuItem.Image = CType(resources.GetObject("RemoveFromTableToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoveFromTableToolStripMenuItem.Name = "RemoveFromTableToolStripMenuItem"
        Me.RemoveFromTableToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.RemoveFromTableToolStripMenuItem.Text = "Remove from table"
        '
        'tsmRow
        '
        Me.tsmRow.MergeIndex = 2
        Me.tsmRow.Name = "tsmRow"
        Me.tsmRow.Size = New System.Drawing.Size(152, 22)
        Me.tsmRow.Text = "Rows"
        '
        'tsmColumn
        '
        Me.tsmColumn.MergeIndex = 1
        Me.tsmColumn.Name = "tsmColumn"
        Me.tsmColumn.Size = New System.Drawing.Size(152, 22)
        Me.tsmColumn.Text = "Column"
        '
        'bbMain
        '
        Me.bbMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.bbMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnBold, Me.btnItalic, Me.btnUnderlineOptions, Me.ToolStripSeparator18, Me.cmbFonts, Me.ToolStripSeparator19, Me.btnFontColour, Me.btnBackColour, Me.ToolStripSeparator6, Me.cmbFontSize, Me.ToolStripSeparator17, Me.btnLeftAlign, Me.btnCenterAlign, Me.btnRightAlign, Me.btnJustifyAlign, Me.ToolStripSeparator29, Me.btnBullets, Me.ToolStripSeparator31, Me.btnView, Me.btnInsert, Me.btnFormat, Me.btnTable})
        Me.bbMain.Location = New System.Drawing.Point(0, 25)
        Me.bbMain.Name = "bbMain"
        Me.bbMain.Size = New System.Drawing.Size(926, 25)
        Me.bbMain.TabIndex = 26
        Me.bbMain.Text = "ToolStrip1"
        '
        'btnBold
        '
        Me.btnBold.CheckOnClick = True
        Me.btnBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBold.Image = CType(resources.GetObject("btnBold.Image"), System.Drawing.Image)
        Me.btnBold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBold.Name = "btnBold"
        Me.btnBold.Size = New System.Drawing.Size(23, 22)
        Me.btnBold.Text = "Bold"
        '
        'btnItalic
        '
        Me.btnItalic.CheckOnClick = True
        Me.btnItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnItalic.Image = CType(resources.GetObject("btnItalic.Image"), System.Drawing.Image)
        Me.btnItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnItalic.Name = "btnItalic"
        Me.btnItalic.Size = New System.Drawing.Size(23, 22)
        Me.btnItalic.Text = "Italic"
        '
        'btnUnderlineOptions
        '
        Me.btnUnderlineOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUnderlineOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SingleToolStripMenuItem, Me.SingleWordsOnlyToolStripMenuItem, Me.ToolStripSeparator30, Me.NoneToolStripMenuItem})
        Me.btnUnderlineOptions.Image = My.Resources.Resources.text_underline
        Me.btnUnderlineOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUnderlineOptions.Name = "btnUnderlineOptions"
        Me.btnUnderlineOptions.Size = New System.Drawing.Size(29, 22)
        Me.btnUnderlineOptions.Text = "Underline Options"
        '
        'SingleToolStripMenuItem
        '
        Me.SingleToolStripMenuItem.CheckOnClick = True
        Me.SingleToolStripMenuItem.Name = "SingleToolStripMenuItem"
        Me.SingleToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.SingleToolStripMenuItem.Text = "Single"
        '
        'SingleWordsOnlyToolStripMenuItem
        '
        Me.SingleWordsOnlyToolStripMenuItem.CheckOnClick = True
        Me.SingleWordsOnlyToolStripMenuItem.Name = "SingleWordsOnlyToolStripMenuItem"
        Me.SingleWordsOnlyToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.SingleWordsOnlyToolStripMenuItem.Text = "Single - Words Only"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(176, 6)
        '
        'NoneToolStripMenuItem
        '
        Me.NoneToolStripMenuItem.Name = "NoneToolStripMenuItem"
        Me.NoneToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.NoneToolStripMenuItem.Text = "None"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
        '
        'cmbFonts
        '
        Me.cmbFonts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbFonts.Name = "cmbFonts"
        Me.cmbFonts.Size = New System.Drawing.Size(121, 25)
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'btnFontColour
        '
        Me.btnFontColour.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFontColour.Image = CType(resources.GetObject("btnFontColour.Image"), System.Drawing.Image)
        Me.btnFontColour.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFontColour.Name = "btnFontColour"
        Me.btnFontColour.Size = New System.Drawing.Size(23, 22)
        Me.btnFontColour.Text = "Font Colour"
        '
        'btnBackColour
        '
        Me.btnBackColour.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBackColour.Image = CType(resources.GetObject("btnBackColour.Image"), System.Drawing.Image)
        Me.btnBackColour.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBackColour.Name = "btnBackColour"
        Me.btnBackColour.Size = New System.Drawing.Size(23, 22)
        Me.btnBackColour.Text = "Background Colour"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'cmbFontSize
        '
        Me.cmbFontSize.AutoSize = False
        Me.cmbFontSize.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFontSize.DropDownWidth = 75
        Me.cmbFontSize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbFontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "60", "72", "84", "96"})
        Me.cmbFontSize.Name = "cmbFontSize"
        Me.cmbFontSize.Size = New System.Drawing.Size(35, 23)
        Me.cmbFontSize.Text = "8"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'btnLeftAlign
        '
        Me.btnLeftAlign.CheckOnClick = True
        Me.btnLeftAlign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLeftAlign.Image = CType(resources.GetObject("btnLeftAlign.Image"), System.Drawing.Image)
        Me.btnLeftAlign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLeftAlign.Name = "btnLeftAlign"
        Me.btnLeftAlign.Size = New System.Drawing.Size(23, 22)
        Me.btnLeftAlign.Text = "Left align"
        '
        'btnCenterAlign
        '
        Me.btnCenterAlign.CheckOnClick = True
        Me.btnCenterAlign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCenterAlign.Image = CType(resources.GetObject("btnCenterAlign.Image"), System.Drawing.Image)
        Me.btnCenterAlign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCenterAlign.Name = "btnCenterAlign"
        Me.btnCenterAlign.Size = New System.Drawing.Size(23, 22)
        Me.btnCenterAlign.Text = "Centre align"
        '
        'btnRightAlign
        '
        Me.btnRightAlign.CheckOnClick = True
        Me.btnRightAlign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRightAlign.Image = CType(resources.GetObject("btnRightAlign.Image"), System.Drawing.Image)
        Me.btnRightAlign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRightAlign.Name = "btnRightAlign"
        Me.btnRightAlign.Size = New System.Drawing.Size(23, 22)
        Me.btnRightAlign.Text = "Right align"
        '
        'btnJustifyAlign
        '
        Me.btnJustifyAlign.CheckOnClick = True
        Me.btnJustifyAlign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnJustifyAlign.Image = CType(resources.GetObject("btnJustifyAlign.Image"), System.Drawing.Image)
        Me.btnJustifyAlign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnJustifyAlign.Name = "btnJustifyAlign"
        Me.btnJustifyAlign.Size = New System.Drawing.Size(23, 22)
        Me.btnJustifyAlign.Text = "Justify alignment"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(6, 25)
        '
        'btnBullets
        '
        Me.btnBullets.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBullets.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormat_List_ArabicNumbers, Me.mnuFormat_List_CapitalLetters, Me.mnuFormat_List_Letters, Me.mnuFormat_List_RomanNumbers, Me.mnuFormat_List_SmallRomanNumbers, Me.mnuFormat_List_Bullets, Me.ToolStripSeparator32, Me.mnuFormat_List_DecreaseLevel, Me.mnuFormat_List_IncreaseLevel, Me.mnuFormat_List_Attributes})
        Me.btnBullets.Image = CType(resources.GetObject("btnBullets.Image"), System.Drawing.Image)
        Me.btnBullets.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBullets.Name = "btnBullets"
        Me.btnBullets.Size = New System.Drawing.Size(29, 22)
        Me.btnBullets.Text = "Bullets"
        '
        'mnuFormat_List_ArabicNumbers
        '
        Me.mnuFormat_List_ArabicNumbers.CheckOnClick = True
        Me.mnuFormat_List_ArabicNumbers.Image = CType(resources.GetObject("mnuFormat_List_ArabicNumbers.Image"), System.Drawing.Image)
        Me.mnuFormat_List_ArabicNumbers.MergeIndex = 4
        Me.mnuFormat_List_ArabicNumbers.Name = "mnuFormat_List_ArabicNumbers"
        Me.mnuFormat_List_ArabicNumbers.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormat_List_ArabicNumbers.Text = "&1, 2, 3"
        '
        'mnuFormat_List_CapitalLetters
        '
        Me.mnuFormat_List_CapitalLetters.CheckOnClick = True
        Me.mnuFormat_List_CapitalLetters.Image = CType(resources.GetObject("mnuFormat_List_CapitalLetters.Image"), System.Drawing.Image)
        Me.mnuFormat_List_CapitalLetters.MergeIndex = 5
        Me.mnuFormat_List_CapitalLetters.Name = "mnuFormat_List_CapitalLetters"
        Me.mnuFormat_List_CapitalLetters.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormat_List_CapitalLetters.Text = "A, &B, C"
        '
        'mnuFormat_List_Letters
        '
        Me.mnuFormat_List_Letters.CheckOnClick = True
        Me.mnuFormat_List_Letters.MergeIndex = 6
        Me.mnuFormat_List_Letters.Name = "mnuFormat_List_Letters"
        Me.mnuFormat_List_Letters.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormat_List_Letters.Text = "a, b, &c"
        '
        'mnuFormat_List_RomanNumbers
        '
        Me.mnuFormat_List_RomanNumbers.CheckOnClick = True
        Me.mnuFormat_List_RomanNumbers.MergeIndex = 7
        Me.mnuFormat_List_RomanNumbers.Name = "mnuFormat_List_RomanNumbers"
        Me.mnuFormat_List_RomanNumbers.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormat_List_RomanNumbers.Text = "&I, II, III, IV"
        '
        'mnuFormat_List_SmallRomanNumbers
        '
        Me.mnuFormat_List_SmallRomanNumbers.CheckOnClick = True
        Me.mnuFormat_List_SmallRomanNumbers.MergeIndex = 8
        Me.mnuFormat_List_SmallRomanNumbers.Name = "mnuFormat_List_SmallRomanNumbers"
        Me.mnuFormat_List_SmallRomanNumbers.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormat_List_SmallRomanNumbers.Text = "i, ii, iii, i&v"
        '
        'mnuFormat_List_Bullets
        '
        Me.mnuFormat_List_Bullets.CheckOnClick = True
        Me.mnuFormat_List_Bullets.Image = CType(resources.GetObject("mnuFormat_List_Bullets.Image"), System.Drawing.Image)
        Me.mnuFormat_List_Bullets.MergeIndex = 9
        Me.mnuFormat_List_Bullets.Name = "mnuFormat_List_Bullets"
        Me.mnuFormat_List_Bullets.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormat_List_Bullets.Text = "B&ullets"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(149, 6)
        '
        'mnuFormat_List_DecreaseLevel
        '
        Me.mnuFormat_List_DecreaseLevel.Image = CType(resources.GetObject("mnuFormat_List_DecreaseLevel.Image"), System.Drawing.Image)
        Me.mnuFormat_List_DecreaseLevel.MergeIndex = 2
        Me.mnuFormat_List_DecreaseLevel.Name = "mnuFormat_List_DecreaseLevel"
        Me.mnuFormat_List_DecreaseLevel.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormat_List_DecreaseLevel.Text = "&Decrease Level"
        '
        'mnuFormat_List_IncreaseLevel
        '
        Me.mnuFormat_List_IncreaseLevel.Image = CType(resources.GetObject("mnuFormat_List_IncreaseLevel.Image"), System.Drawing.Image)
        Me.mnuFormat_List_IncreaseLevel.MergeIndex = 1
        Me.mnuFormat_List_IncreaseLevel.Name = "mnuFormat_List_IncreaseLevel"
        Me.mnuFormat_List_IncreaseLevel.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormat_List_IncreaseLevel.Text = "&Increase Level"
        '
        'mnuFormat_List_Attributes
        '
        Me.mnuFormat_List_Attributes.MergeIndex = 0
        Me.mnuFormat_List_Attributes.Name = "mnuFormat_List_Attributes"
        Me.mnuFormat_List_Attributes.Size = New System.Drawing.Size(152, 22)
        Me.mnuFormat_List_Attributes.Text = "&Properties..."
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(6, 25)
        '
        'btnView
        '
        Me.btnView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuView_PageLayout, Me.mnuView_Draft, Me.ToolStripSeparator1, Me.mnuView_HorizontalRuler, Me.VerticalRulerToolStripMenuItem, Me.ToolStripSeparator4, Me.mnuView_TextFrameMarkerLines, Me.mnuView_DocumentTargetMarkers})
        Me.btnView.Image = CType(resources.GetObject("btnView.Image"), System.Drawing.Image)
        Me.btnView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(61, 22)
        Me.btnView.Text = "View"
        '
        'mnuView_PageLayout
        '
        Me.mnuView_PageLayout.Image = CType(resources.GetObject("mnuView_PageLayout.Image"), System.Drawing.Image)
        Me.mnuView_PageLayout.MergeIndex = 1
        Me.mnuView_PageLayout.Name = "mnuView_PageLayout"
        Me.mnuView_PageLayout.Size = New System.Drawing.Size(202, 22)
        Me.mnuView_PageLayout.Text = "Page Layout"
        '
        'mnuView_Draft
        '
        Me.mnuView_Draft.Image = CType(resources.GetObject("mnuView_Draft.Image"), System.Drawing.Image)
        Me.mnuView_Draft.MergeIndex = 0
        Me.mnuView_Draft.Name = "mnuView_Draft"
        Me.mnuView_Draft.Size = New System.Drawing.Size(202, 22)
        Me.mnuView_Draft.Text = "Draft"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(199, 6)
        '
        'mnuView_HorizontalRuler
        '
        Me.mnuView_HorizontalRuler.Image = CType(resources.GetObject("mnuView_HorizontalRuler.Image"), System.Drawing.Image)
        Me.mnuView_HorizontalRuler.MergeIndex = 8
        Me.mnuView_HorizontalRuler.Name = "mnuView_HorizontalRuler"
        Me.mnuView_HorizontalRuler.Size = New System.Drawing.Size(202, 22)
        Me.mnuView_HorizontalRuler.Text = "Horizontal Ruler"
        '
        'VerticalRulerToolStripMenuItem
        '
        Me.VerticalRulerToolStripMenuItem.Image = CType(resources.GetObject("VerticalRulerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerticalRulerToolStripMenuItem.Name = "VerticalRulerToolStripMenuItem"
        Me.VerticalRulerToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.VerticalRulerToolStripMenuItem.Text = "Vertical Ruler"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(199, 6)
        '
        'mnuView_TextFrameMarkerLines
        '
        Me.mnuView_TextFrameMarkerLines.Checked = True
        Me.mnuView_TextFrameMarkerLines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuView_TextFrameMarkerLines.MergeIndex = 8
        Me.mnuView_TextFrameMarkerLines.Name = "mnuView_TextFrameMarkerLines"
        Me.mnuView_TextFrameMarkerLines.Size = New System.Drawing.Size(202, 22)
        Me.mnuView_TextFrameMarkerLines.Text = "Text Frame Marker Lines"
        '
        'mnuView_DocumentTargetMarkers
        '
        Me.mnuView_DocumentTargetMarkers.Name = "mnuView_DocumentTargetMarkers"
        Me.mnuView_DocumentTargetMarkers.Size = New System.Drawing.Size(202, 22)
        Me.mnuView_DocumentTargetMarkers.Text = "Target Markers"
        '
        'btnInsert
        '
        Me.btnInsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImageToolStripMenuItem, Me.ChartToolStripMenuItem, Me.ToolStripSeparator22, Me.NewPageToolStripMenuItem, Me.ToolStripSeparator14})
        Me.btnInsert.Image = CType(resources.GetObject("btnInsert.Image"), System.Drawing.Image)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(65, 22)
        Me.btnInsert.Text = "Insert"
        '
        'ImageToolStripMenuItem
        '
        Me.ImageToolStripMenuItem.Image = CType(resources.GetObject("ImageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImageToolStripMenuItem.Name = "ImageToolStripMenuItem"
        Me.ImageToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ImageToolStripMenuItem.Text = "Image"
        '
        'ChartToolStripMenuItem
        '
        Me.ChartToolStripMenuItem.Image = CType(resources.GetObject("ChartToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChartToolStripMenuItem.Name = "ChartToolStripMenuItem"
        Me.ChartToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ChartToolStripMenuItem.Text = "Chart"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(149, 6)
        '
        'NewPageToolStripMenuItem
        '
        Me.NewPageToolStripMenuItem.Image = CType(resources.GetObject("NewPageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewPageToolStripMenuItem.Name = "NewPageToolStripMenuItem"
        Me.NewPageToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NewPageToolStripMenuItem.Text = "New page"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(149, 6)
        '
        'btnFormat
        '
        Me.btnFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormat_Character, Me.mnuFormat_Paragraph, Me.ToolStripSeparator7, Me.mnuFormat_Tabs, Me.ToolStripSeparator15, Me.mnuFormat_Image, Me.ToolStripSeparator16, Me.NewTextStyleToolStripMenuItem})
        Me.btnFormat.Image = CType(resources.GetObject("btnFormat.Image"), System.Drawing.Image)
        Me.btnFormat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormat.Name = "btnFormat"
        Me.btnFormat.Size = New System.Drawing.Size(74, 22)
        Me.btnFormat.Text = "Format"
        '
        'mnuFormat_Character
        '
        Me.mnuFormat_Character.MergeIndex = 0
        Me.mnuFormat_Character.Name = "mnuFormat_Character"
        Me.mnuFormat_Character.Size = New System.Drawing.Size(165, 22)
        Me.mnuFormat_Character.Text = "Character..."
        '
        'mnuFormat_Paragraph
        '
        Me.mnuFormat_Paragraph.Image = CType(resources.GetObject("mnuFormat_Paragraph.Image"), System.Drawing.Image)
        Me.mnuFormat_Paragraph.MergeIndex = 1
        Me.mnuFormat_Paragraph.Name = "mnuFormat_Paragraph"
        Me.mnuFormat_Paragraph.Size = New System.Drawing.Size(165, 22)
        Me.mnuFormat_Paragraph.Text = "Paragraph..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(162, 6)
        '
        'mnuFormat_Tabs
        '
        Me.mnuFormat_Tabs.Image = CType(resources.GetObject("mnuFormat_Tabs.Image"), System.Drawing.Image)
        Me.mnuFormat_Tabs.MergeIndex = 2
        Me.mnuFormat_Tabs.Name = "mnuFormat_Tabs"
        Me.mnuFormat_Tabs.Size = New System.Drawing.Size(165, 22)
        Me.mnuFormat_Tabs.Text = "Tabs..."
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(162, 6)
        '
        'mnuFormat_Image
        '
        Me.mnuFormat_Image.Image = CType(resources.GetObject("mnuFormat_Image.Image"), System.Drawing.Image)
        Me.mnuFormat_Image.MergeIndex = 6
        Me.mnuFormat_Image.Name = "mnuFormat_Image"
        Me.mnuFormat_Image.Size = New System.Drawing.Size(165, 22)
        Me.mnuFormat_Image.Text = "Image..."
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(162, 6)
        '
        'NewTextStyleToolStripMenuItem
        '
        Me.NewTextStyleToolStripMenuItem.Image = CType(resources.GetObject("NewTextStyleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewTextStyleToolStripMenuItem.Name = "NewTextStyleToolStripMenuItem"
        Me.NewTextStyleToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.NewTextStyleToolStripMenuItem.Text = "Format Text Style"
        '
        'btnTable
        '
        Me.btnTable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Insert, Me.mnuTable_Delete, Me.mnuTable_Select, Me.ToolStripSeparator26, Me.mnuTable_Merge_Cells, Me.ToolStripSeparator25, Me.mnuTable_Split_Cells, Me.mnuTable_Split, Me.ToolStripSeparator24, Me.mnuTable_GridLines, Me.ToolStripSeparator23, Me.mnuTable_Properties})
        Me.btnTable.Image = CType(resources.GetObject("btnTable.Image"), System.Drawing.Image)
        Me.btnTable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTable.Name = "btnTable"
        Me.btnTable.Size = New System.Drawing.Size(65, 22)
        Me.btnTable.Text = "Table"
        '
        'mnuTable_Insert
        '
        Me.mnuTable_Insert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Insert_Table, Me.menuItem21, Me.mnuTable_Insert_ColumnToTheLeft, Me.mnuTable_Insert_ColumnToTheRight, Me.menuItem24, Me.mnuTable_Insert_RowAbove, Me.mnuTable_Insert_RowBelow})
        Me.mnuTable_Insert.MergeIndex = 0
        Me.mnuTable_Insert.Name = "mnuTable_Insert"
        Me.mnuTable_Insert.Size = New System.Drawing.Size(152, 22)
        Me.mnuTable_Insert.Text = "Insert"
        '
        'mnuTable_Insert_Table
        '
        Me.mnuTable_Insert_Table.MergeIndex = 0
        Me.mnuTable_Insert_Table.Name = "mnuTable_Insert_Table"
        Me.mnuTable_Insert_Table.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuTable_Insert_Table.Size = New System.Drawing.Size(282, 22)
        Me.mnuTable_Insert_Table.Text = "Table"
        '
        'menuItem21
        '
        Me.menuItem21.MergeIndex = 1
        Me.menuItem21.Name = "menuItem21"
        Me.menuItem21.Size = New System.Drawing.Size(279, 6)
        '
        'mnuTable_Insert_ColumnToTheLeft
        '
        Me.mnuTable_Insert_ColumnToTheLeft.MergeIndex = 2
        Me.mnuTable_Insert_ColumnToTheLeft.Name = "mnuTable_Insert_ColumnToTheLeft"
        Me.mnuTable_Insert_ColumnToTheLeft.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.mnuTable_Insert_ColumnToTheLeft.Size = New System.Drawing.Size(282, 22)
        Me.mnuTable_Insert_ColumnToTheLeft.Text = "Column To The Left"
        '
        'mnuTable_Insert_ColumnToTheRight
        '
        Me.mnuTable_Insert_ColumnToTheRight.MergeIndex = 3
        Me.mnuTable_Insert_ColumnToTheRight.Name = "mnuTable_Insert_ColumnToTheRight"
        Me.mnuTable_Insert_ColumnToTheRight.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.mnuTable_Insert_ColumnToTheRight.Size = New System.Drawing.Size(282, 22)
        Me.mnuTable_Insert_ColumnToTheRight.Text = "Column To The Right"
        '
        'menuItem24
        '
        Me.menuItem24.MergeIndex = 4
        Me.menuItem24.Name = "menuItem24"
        Me.menuItem24.Size = New System.Drawing.Size(279, 6)
        '
        'mnuTable_Insert_RowAbove
        '
        Me.mnuTable_Insert_RowAbove.MergeIndex = 5
        Me.mnuTable_Insert_RowAbove.Name = "mnuTable_Insert_RowAbove"
        Me.mnuTable_Insert_RowAbove.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.mnuTable_Insert_RowAbove.Size = New System.Drawing.Size(282, 22)
        Me.mnuTable_Insert_RowAbove.Text = "Row Above"
        '
        'mnuTable_Insert_RowBelow
        '
        Me.mnuTable_Insert_RowBelow.MergeIndex = 6
        Me.mnuTable_Insert_RowBelow.Name = "mnuTable_Insert_RowBelow"
        Me.mnuTable_Insert_RowBelow.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.mnuTable_Insert_RowBelow.Size = New System.Drawing.Size(282, 22)
        Me.mnuTable_Insert_RowBelow.Text = "Row Below"
        '
        'mnuTable_Delete
        '
        Me.mnuTable_Delete.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Delete_Table, Me.mnuTable_Delete_Column, Me.mnuTable_Delete_Rows, Me.mnuTable_Delete_Cells})
        Me.mnuTable_Delete.MergeIndex = 1
        Me.mnuTable_Delete.Name = "mnuTable_Delete"
        Me.mnuTable_Delete.Size = New System.Drawing.Size(152, 22)
        Me.mnuTable_Delete.Text = "Delete"
        '
        'mnuTable_Delete_Table
        '
        Me.mnuTable_Delete_Table.MergeIndex = 0
        Me.mnuTable_Delete_Table.Name = "mnuTable_Delete_Table"
        Me.mnuTable_Delete_Table.Size = New System.Drawing.Size(117, 22)
        Me.mnuTable_Delete_Table.Text = "Table"
        '
        'mnuTable_Delete_Column
        '
        Me.mnuTable_Delete_Column.MergeIndex = 1
        Me.mnuTable_Delete_Column.Name = "mnuTable_Delete_Column"
        Me.mnuTable_Delete_Column.Size = New System.Drawing.Size(117, 22)
        Me.mnuTable_Delete_Column.Text = "Column"
        '
        'mnuTable_Delete_Rows
        '
        Me.mnuTable_Delete_Rows.MergeIndex = 2
        Me.mnuTable_Delete_Rows.Name = "mnuTable_Delete_Rows"
        Me.mnuTable_Delete_Rows.Size = New System.Drawing.Size(117, 22)
        Me.mnuTable_Delete_Rows.Text = "Rows"
        '
        'mnuTable_Delete_Cells
        '
        Me.mnuTable_Delete_Cells.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Delete_Cells_shiftLeft, Me.mnuTable_Delete_Cells_entireRow, Me.mnuTable_Delete_Cells_entireColumn})
        Me.mnuTable_Delete_Cells.Name = "mnuTable_Delete_Cells"
        Me.mnuTable_Delete_Cells.Size = New System.Drawing.Size(117, 22)
        Me.mnuTable_Delete_Cells.Text = "Cells…"
        '
        'mnuTable_Delete_Cells_shiftLeft
        '
        Me.mnuTable_Delete_Cells_shiftLeft.Name = "mnuTable_Delete_Cells_shiftLeft"
        Me.mnuTable_Delete_Cells_shiftLeft.Size = New System.Drawing.Size(186, 22)
        Me.mnuTable_Delete_Cells_shiftLeft.Text = "Shift Cells Left"
        '
        'mnuTable_Delete_Cells_entireRow
        '
        Me.mnuTable_Delete_Cells_entireRow.Name = "mnuTable_Delete_Cells_entireRow"
        Me.mnuTable_Delete_Cells_entireRow.Size = New System.Drawing.Size(186, 22)
        Me.mnuTable_Delete_Cells_entireRow.Text = "Delete Entire Row"
        '
        'mnuTable_Delete_Cells_entireColumn
        '
        Me.mnuTable_Delete_Cells_entireColumn.Name = "mnuTable_Delete_Cells_entireColumn"
        Me.mnuTable_Delete_Cells_entireColumn.Size = New System.Drawing.Size(186, 22)
        Me.mnuTable_Delete_Cells_entireColumn.Text = "Delete Entire Column"
        '
        'mnuTable_Select
        '
        Me.mnuTable_Select.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Select_Table, Me.mnuTable_Select_Row, Me.mnuTable_Select_Column, Me.mnuTable_Select_Cell})
        Me.mnuTable_Select.MergeIndex = 3
        Me.mnuTable_Select.Name = "mnuTable_Select"
        Me.mnuTable_Select.Size = New System.Drawing.Size(152, 22)
        Me.mnuTable_Select.Text = "Select"
        '
        'mnuTable_Select_Table
        '
        Me.mnuTable_Select_Table.MergeIndex = 0
        Me.mnuTable_Select_Table.Name = "mnuTable_Select_Table"
        Me.mnuTable_Select_Table.Size = New System.Drawing.Size(117, 22)
        Me.mnuTable_Select_Table.Text = "Table"
        '
        'mnuTable_Select_Row
        '
        Me.mnuTable_Select_Row.MergeIndex = 1
        Me.mnuTable_Select_Row.Name = "mnuTable_Select_Row"
        Me.mnuTable_Select_Row.Size = New System.Drawing.Size(117, 22)
        Me.mnuTable_Select_Row.Text = "Row"
        '
        'mnuTable_Select_Column
        '
        Me.mnuTable_Select_Column.MergeIndex = 2
        Me.mnuTable_Select_Column.Name = "mnuTable_Select_Column"
        Me.mnuTable_Select_Column.Size = New System.Drawing.Size(117, 22)
        Me.mnuTable_Select_Column.Text = "Column"
        '
        'mnuTable_Select_Cell
        '
        Me.mnuTable_Select_Cell.MergeIndex = 3
        Me.mnuTable_Select_Cell.Name = "mnuTable_Select_Cell"
        Me.mnuTable_Select_Cell.Size = New System.Drawing.Size(117, 22)
        Me.mnuTable_Select_Cell.Text = "Cell"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(149, 6)
        '
        'mnuTable_Merge_Cells
        '
        Me.mnuTable_Merge_Cells.Name = "mnuTable_Merge_Cells"
        Me.mnuTable_Merge_Cells.Size = New System.Drawing.Size(152, 22)
        Me.mnuTable_Merge_Cells.Text = "Merge Cells"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(149, 6)
        '
        'mnuTable_Split_Cells
        '
        Me.mnuTable_Split_Cells.Name = "mnuTable_Split_Cells"
        Me.mnuTable_Split_Cells.Size = New System.Drawing.Size(152, 22)
        Me.mnuTable_Split_Cells.Text = "Split Cells"
        '
        'mnuTable_Split
        '
        Me.mnuTable_Split.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Split_Above, Me.mnuTable_Split_Below})
        Me.mnuTable_Split.MergeIndex = 2
        Me.mnuTable_Split.Name = "mnuTable_Split"
        Me.mnuTable_Split.Size = New System.Drawing.Size(152, 22)
        Me.mnuTable_Split.Text = "Split Table"
        '
        'mnuTable_Split_Above
        '
        Me.mnuTable_Split_Above.MergeIndex = 0
        Me.mnuTable_Split_Above.Name = "mnuTable_Split_Above"
        Me.mnuTable_Split_Above.Size = New System.Drawing.Size(108, 22)
        Me.mnuTable_Split_Above.Text = "Above"
        '
        'mnuTable_Split_Below
        '
        Me.mnuTable_Split_Below.MergeIndex = 1
        Me.mnuTable_Split_Below.Name = "mnuTable_Split_Below"
        Me.mnuTable_Split_Below.Size = New System.Drawing.Size(108, 22)
        Me.mnuTable_Split_Below.Text = "Below"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(149, 6)
        '
        'mnuTable_GridLines
        '
        Me.mnuTable_GridLines.MergeIndex = 4
        Me.mnuTable_GridLines.Name = "mnuTable_GridLines"
        Me.mnuTable_GridLines.Size = New System.Drawing.Size(152, 22)
        Me.mnuTable_GridLines.Text = "Grid Lines"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(149, 6)
        '
        'mnuTable_Properties
        '
        Me.mnuTable_Properties.MergeIndex = 5
        Me.mnuTable_Properties.Name = "mnuTable_Properties"
        Me.mnuTable_Properties.Size = New System.Drawing.Size(152, 22)
        Me.mnuTable_Properties.Text = "Format Table"
        '
        'rlrHorizontal
        '
        Me.rlrHorizontal.Dock = System.Windows.Forms.DockStyle.Top
        Me.rlrHorizontal.Location = New System.Drawing.Point(0, 50)
        Me.rlrHorizontal.Name = "rlrHorizontal"
        Me.rlrHorizontal.Size = New System.Drawing.Size(926, 25)
        Me.rlrHorizontal.TabIndex = 32
        Me.rlrHorizontal.Text = "RulerBar1"
        '
        'rlrVertical
        '
        Me.rlrVertical.Alignment = CType(131072, TXTextControl.RulerBarAlignment)
        Me.rlrVertical.Dock = System.Windows.Forms.DockStyle.Left
        Me.rlrVertical.Location = New System.Drawing.Point(0, 75)
        Me.rlrVertical.Name = "rlrVertical"
        Me.rlrVertical.Size = New System.Drawing.Size(25, 403)
        Me.rlrVertical.TabIndex = 33
        Me.rlrVertical.Text = "RulerBar2"
        '
        'txcMain
        '
        Me.txcMain.AllowDrag = True
        Me.txcMain.AllowDrop = True
        Me.txcMain.ContextMenuStrip = Me.cmsMain
        Me.txcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txcMain.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txcMain.Location = New System.Drawing.Point(25, 75)
        Me.txcMain.Name = "txcMain"
        Me.txcMain.RulerBar = Me.rlrHorizontal
        Me.txcMain.Size = New System.Drawing.Size(901, 403)
        Me.txcMain.TabIndex = 34
        Me.txcMain.VerticalRulerBar = Me.rlrVertical
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(149, 6)
        '
        'tsmWholeTable
        '
        Me.tsmWholeTable.MergeIndex = 0
        Me.tsmWholeTable.Name = "tsmWholeTable"
        Me.tsmWholeTable.Size = New System.Drawing.Size(152, 22)
        Me.tsmWholeTable.Text = "Entire Table"
        '
        'RTE_Adv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txcMain)
        Me.Controls.Add(Me.rlrVertical)
        Me.Controls.Add(Me.rlrHorizontal)
        Me.Controls.Add(Me.bbMain)
        Me.Controls.Add(Me.tstStatus)
        Me.Controls.Add(Me.tstMain)
        Me.Name = "RTE_Adv"
        Me.Size = New System.Drawing.Size(926, 503)
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        Me.tstStatus.ResumeLayout(False)
        Me.tstStatus.PerformLayout()
        Me.cmsMain.ResumeLayout(False)
        Me.bbMain.ResumeLayout(False)
        Me.bbMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
