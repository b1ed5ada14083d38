<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextStyle_EditDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextStyle_EditDialog))
        Me.grpPreview = New System.Windows.Forms.GroupBox()
        Me.txcMain = New TXTextControl.TextControl()
        Me.cmsDud = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFormatFont = New System.Windows.Forms.Button()
        Me.radLeft = New System.Windows.Forms.RadioButton()
        Me.radCenter = New System.Windows.Forms.RadioButton()
        Me.radRight = New System.Windows.Forms.RadioButton()
        Me.radJustify = New System.Windows.Forms.RadioButton()
        Me.grpAlignment = New System.Windows.Forms.GroupBox()
        Me.grpFontOptions = New System.Windows.Forms.GroupBox()
        Me.lblBackColour = New System.Windows.Forms.Label()
        Me.lblForeColour = New System.Windows.Forms.Label()
        Me.btnBullets = New System.Windows.Forms.Button()
        Me.pnlBottomButtons = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnGetFromDocument = New System.Windows.Forms.Button()
        Me.grpPreview.SuspendLayout()
        Me.cmsDud.SuspendLayout()
        Me.grpAlignment.SuspendLayout()
        Me.grpFontOptions.SuspendLayout()
        Me.pnlBottomButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPreview
        '
        resources.ApplyResources(Me.grpPreview, "grpPreview")
        Me.grpPreview.Controls.Add(Me.txcMain)
        Me.grpPreview.Name = "grpPreview"
        Me.grpPreview.TabStop = False
        '
        'txcMain
        '
        resources.ApplyResources(Me.txcMain, "txcMain")
        Me.txcMain.ContextMenuStrip = Me.cmsDud
        Me.txcMain.HeaderFooterActivationStyle = CType(49152, TXTextControl.HeaderFooterActivationStyle)
        Me.txcMain.HeaderFooterFrameStyle = CType(0, TXTextControl.HeaderFooterFrameStyle)
        Me.txcMain.Name = "txcMain"
        Me.txcMain.ViewMode = CType(1024, TXTextControl.ViewMode)
        '
        'cmsDud
        '
        resources.ApplyResources(Me.cmsDud, "cmsDud")
        Me.cmsDud.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteAllToolStripMenuItem})
        Me.cmsDud.Name = "cmsDud"
        '
        'DeleteAllToolStripMenuItem
        '
        resources.ApplyResources(Me.DeleteAllToolStripMenuItem, "DeleteAllToolStripMenuItem")
        Me.DeleteAllToolStripMenuItem.Name = "DeleteAllToolStripMenuItem"
        '
        'btnFormatFont
        '
        resources.ApplyResources(Me.btnFormatFont, "btnFormatFont")
        Me.btnFormatFont.Name = "btnFormatFont"
        Me.btnFormatFont.UseVisualStyleBackColor = True
        '
        'radLeft
        '
        resources.ApplyResources(Me.radLeft, "radLeft")
        Me.radLeft.Checked = True
        Me.radLeft.Name = "radLeft"
        Me.radLeft.TabStop = True
        Me.radLeft.UseVisualStyleBackColor = True
        '
        'radCenter
        '
        resources.ApplyResources(Me.radCenter, "radCenter")
        Me.radCenter.Name = "radCenter"
        Me.radCenter.UseVisualStyleBackColor = True
        '
        'radRight
        '
        resources.ApplyResources(Me.radRight, "radRight")
        Me.radRight.Name = "radRight"
        Me.radRight.UseVisualStyleBackColor = True
        '
        'radJustify
        '
        resources.ApplyResources(Me.radJustify, "radJustify")
        Me.radJustify.Name = "radJustify"
        Me.radJustify.UseVisualStyleBackColor = True
        '
        'grpAlignment
        '
        resources.ApplyResources(Me.grpAlignment, "grpAlignment")
        Me.grpAlignment.Controls.Add(Me.radJustify)
        Me.grpAlignment.Controls.Add(Me.radRight)
        Me.grpAlignment.Controls.Add(Me.radCenter)
        Me.grpAlignment.Controls.Add(Me.radLeft)
        Me.grpAlignment.Name = "grpAlignment"
        Me.grpAlignment.TabStop = False
        '
        'grpFontOptions
        '
        resources.ApplyResources(Me.grpFontOptions, "grpFontOptions")
        Me.grpFontOptions.Controls.Add(Me.lblBackColour)
        Me.grpFontOptions.Controls.Add(Me.lblForeColour)
        Me.grpFontOptions.Controls.Add(Me.btnBullets)
        Me.grpFontOptions.Controls.Add(Me.grpAlignment)
        Me.grpFontOptions.Controls.Add(Me.btnFormatFont)
        Me.grpFontOptions.Name = "grpFontOptions"
        Me.grpFontOptions.TabStop = False
        '
        'lblBackColour
        '
        resources.ApplyResources(Me.lblBackColour, "lblBackColour")
        Me.lblBackColour.ForeColor = System.Drawing.SystemColors.Window
        Me.lblBackColour.Name = "lblBackColour"
        '
        'lblForeColour
        '
        resources.ApplyResources(Me.lblForeColour, "lblForeColour")
        Me.lblForeColour.Name = "lblForeColour"
        '
        'btnBullets
        '
        resources.ApplyResources(Me.btnBullets, "btnBullets")
        Me.btnBullets.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBullets.Name = "btnBullets"
        Me.btnBullets.UseVisualStyleBackColor = True
        '
        'pnlBottomButtons
        '
        resources.ApplyResources(Me.pnlBottomButtons, "pnlBottomButtons")
        Me.pnlBottomButtons.BackColor = System.Drawing.Color.White
        Me.pnlBottomButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBottomButtons.Controls.Add(Me.lblStatus)
        Me.pnlBottomButtons.Controls.Add(Me.btnSave)
        Me.pnlBottomButtons.Controls.Add(Me.btnCancel)
        Me.pnlBottomButtons.Controls.Add(Me.btnOK)
        Me.pnlBottomButtons.Name = "pnlBottomButtons"
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.Name = "lblStatus"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnGetFromDocument
        '
        resources.ApplyResources(Me.btnGetFromDocument, "btnGetFromDocument")
        Me.btnGetFromDocument.Name = "btnGetFromDocument"
        Me.btnGetFromDocument.UseVisualStyleBackColor = True
        '
        'TextStyle_EditDialog
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnGetFromDocument)
        Me.Controls.Add(Me.pnlBottomButtons)
        Me.Controls.Add(Me.grpPreview)
        Me.Controls.Add(Me.grpFontOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TextStyle_EditDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.grpPreview.ResumeLayout(False)
        Me.cmsDud.ResumeLayout(False)
        Me.grpAlignment.ResumeLayout(False)
        Me.grpAlignment.PerformLayout()
        Me.grpFontOptions.ResumeLayout(False)
        Me.grpFontOptions.PerformLayout()
        Me.pnlBottomButtons.ResumeLayout(False)
        Me.pnlBottomButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpPreview As System.Windows.Forms.GroupBox
    Friend WithEvents txcMain As TXTextControl.TextControl
    Friend WithEvents cmsDud As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFormatFont As System.Windows.Forms.Button
    Friend WithEvents radLeft As System.Windows.Forms.RadioButton
    Friend WithEvents radCenter As System.Windows.Forms.RadioButton
    Friend WithEvents radRight As System.Windows.Forms.RadioButton
    Friend WithEvents radJustify As System.Windows.Forms.RadioButton
    Friend WithEvents grpAlignment As System.Windows.Forms.GroupBox
    Friend WithEvents grpFontOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnBullets As System.Windows.Forms.Button
    Friend WithEvents pnlBottomButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblForeColour As System.Windows.Forms.Label
    Friend WithEvents lblBackColour As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnGetFromDocument As System.Windows.Forms.Button
End Class
