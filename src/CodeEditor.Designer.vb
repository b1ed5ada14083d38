<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CodeEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.btnSyntaxManager = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnShowHideStatusBar = New System.Windows.Forms.ToolStripButton()
        Me.btnMenuBar = New System.Windows.Forms.ToolStripButton()
        Me.tstStatus = New System.Windows.Forms.ToolStrip()
        Me.lblZoomLevel = New System.Windows.Forms.ToolStripLabel()
        Me.ScintillaText = New ScintillaNET.Scintilla()
        Me.pdcMain = New System.Drawing.Printing.PrintDocument()
        Me.tstMain.SuspendLayout()
        Me.tstStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'tstMain
        '
        Me.tstMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSyntaxManager, Me.ToolStripSeparator3, Me.btnShowHideStatusBar, Me.btnMenuBar})
        Me.tstMain.Location = New System.Drawing.Point(0, 0)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(926, 25)
        Me.tstMain.Stretch = True
        Me.tstMain.TabIndex = 20
        Me.tstMain.Text = "ToolStrip1"
        '
        'btnSyntaxManager
        '
        Me.btnSyntaxManager.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSyntaxManager.Image = My.Resources.Resources.cog
        Me.btnSyntaxManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSyntaxManager.Name = "btnSyntaxManager"
        Me.btnSyntaxManager.Size = New System.Drawing.Size(23, 22)
        Me.btnSyntaxManager.Text = "Manage the syntax lexers"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnShowHideStatusBar
        '
        Me.btnShowHideStatusBar.CheckOnClick = True
        Me.btnShowHideStatusBar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShowHideStatusBar.Image = My.Resources.Resources.page_size
        Me.btnShowHideStatusBar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowHideStatusBar.Name = "btnShowHideStatusBar"
        Me.btnShowHideStatusBar.Size = New System.Drawing.Size(23, 22)
        Me.btnShowHideStatusBar.Text = "Show / Hide the status bar"
        '
        'btnMenuBar
        '
        Me.btnMenuBar.CheckOnClick = True
        Me.btnMenuBar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMenuBar.Image = My.Resources.Resources.page_copy
        Me.btnMenuBar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMenuBar.Name = "btnMenuBar"
        Me.btnMenuBar.Size = New System.Drawing.Size(23, 22)
        Me.btnMenuBar.Text = "Auto-hide the menu bar"
        '
        'tstStatus
        '
        Me.tstStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tstStatus.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblZoomLevel})
        Me.tstStatus.Location = New System.Drawing.Point(0, 478)
        Me.tstStatus.Name = "tstStatus"
        Me.tstStatus.Size = New System.Drawing.Size(926, 25)
        Me.tstStatus.TabIndex = 21
        Me.tstStatus.Text = "ToolStrip1"
        '
        'lblZoomLevel
        '
        Me.lblZoomLevel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblZoomLevel.Name = "lblZoomLevel"
        Me.lblZoomLevel.Size = New System.Drawing.Size(13, 22)
        Me.lblZoomLevel.Text = "0"
        Me.lblZoomLevel.ToolTipText = "Zoom level"
        '
        'ScintillaText
        '
        Me.ScintillaText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScintillaText.LineWrapping.Mode = ScintillaNET.LineWrappingMode.Word
        Me.ScintillaText.Location = New System.Drawing.Point(0, 25)
        Me.ScintillaText.Name = "ScintillaText"
        Me.ScintillaText.Size = New System.Drawing.Size(926, 453)
        Me.ScintillaText.TabIndex = 22
        '
        'CodeEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ScintillaText)
        Me.Controls.Add(Me.tstStatus)
        Me.Controls.Add(Me.tstMain)
        Me.Name = "CodeEditor"
        Me.Size = New System.Drawing.Size(926, 503)
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        Me.tstStatus.ResumeLayout(False)
        Me.tstStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tstMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSyntaxManager As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnShowHideStatusBar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMenuBar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstStatus As System.Windows.Forms.ToolStrip
    Friend WithEvents lblZoomLevel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ScintillaText As ScintillaNET.Scintilla
    Friend WithEvents pdcMain As System.Drawing.Printing.PrintDocument
End Class
