Partial Class RTE_Adv
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents btnUnderlineOptions As System.Windows.Forms.ToolStripDropDownButton

    Friend WithEvents SingleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SingleWordsOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFontColour As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBackColour As System.Windows.Forms.ToolStripButton
    Friend WithEvents VerticalRulerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PlainTextToolButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeepFormattingToolButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormatImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLeftAlign As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCenterAlign As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRightAlign As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnJustifyAlign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnShowHideStatusBar As System.Windows.Forms.ToolStripButton

    Friend WithEvents btnMenuBar As System.Windows.Forms.ToolStripButton

    Friend WithEvents rlrHorizontal As TXTextControl.RulerBar
    Friend WithEvents rlrVertical As TXTextControl.RulerBar

    Friend WithEvents txcMain As TXTextControl.TextControl
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnBullets As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFormat_List_ArabicNumbers As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFormat_List_CapitalLetters As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFormat_List_Letters As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFormat_List_RomanNumbers As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFormat_List_SmallRomanNumbers As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFormat_List_Bullets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFormat_List_DecreaseLevel As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFormat_List_IncreaseLevel As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFormat_List_Attributes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents ReloadDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ConvertToERTFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmColumnLeft As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmColumnRight As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsmRowUp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmRowDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFromTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmRow As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmColumn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator

    Private WithEvents tsmWholeTable As System.Windows.Forms.ToolStripMenuItem

End Class
