<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SyntaxManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SyntaxManager))
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCreateStyle = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lstSyntax = New System.Windows.Forms.ListBox()
        Me.grpActions = New System.Windows.Forms.GroupBox()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.pnlStyleList = New System.Windows.Forms.Panel()
        Me.lblStyleNum = New System.Windows.Forms.Label()
        Me.lblSyntaxes = New System.Windows.Forms.Label()
        Me.lblSetlink = New System.Windows.Forms.LinkLabel()
        Me.grpActions.SuspendLayout()
        Me.pnlStyleList.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(6, 48)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(112, 23)
        Me.btnDelete.TabIndex = 17
        Me.btnDelete.Text = "Delete lexer"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnCreateStyle
        '
        Me.btnCreateStyle.Image = CType(resources.GetObject("btnCreateStyle.Image"), System.Drawing.Image)
        Me.btnCreateStyle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateStyle.Location = New System.Drawing.Point(6, 19)
        Me.btnCreateStyle.Name = "btnCreateStyle"
        Me.btnCreateStyle.Size = New System.Drawing.Size(112, 23)
        Me.btnCreateStyle.TabIndex = 14
        Me.btnCreateStyle.Text = "Import Lexer"
        Me.btnCreateStyle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCreateStyle.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(6, 77)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(112, 23)
        Me.btnRefresh.TabIndex = 13
        Me.btnRefresh.Text = "Update lexer list"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lstSyntax
        '
        Me.lstSyntax.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstSyntax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSyntax.FormattingEnabled = True
        Me.lstSyntax.Location = New System.Drawing.Point(0, 0)
        Me.lstSyntax.Name = "lstSyntax"
        Me.lstSyntax.Size = New System.Drawing.Size(192, 187)
        Me.lstSyntax.TabIndex = 11
        '
        'grpActions
        '
        Me.grpActions.Controls.Add(Me.btnCreateStyle)
        Me.grpActions.Controls.Add(Me.btnRefresh)
        Me.grpActions.Controls.Add(Me.btnDelete)
        Me.grpActions.Location = New System.Drawing.Point(208, 31)
        Me.grpActions.Name = "grpActions"
        Me.grpActions.Size = New System.Drawing.Size(129, 198)
        Me.grpActions.TabIndex = 21
        Me.grpActions.TabStop = False
        Me.grpActions.Text = "Actions"
        '
        'lblHelp
        '
        Me.lblHelp.AutoSize = True
        Me.lblHelp.Location = New System.Drawing.Point(12, 15)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(203, 13)
        Me.lblHelp.TabIndex = 22
        Me.lblHelp.Text = "Manage the installed lexers for MelmeNix."
        '
        'pnlStyleList
        '
        Me.pnlStyleList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStyleList.Controls.Add(Me.lstSyntax)
        Me.pnlStyleList.Location = New System.Drawing.Point(8, 40)
        Me.pnlStyleList.Name = "pnlStyleList"
        Me.pnlStyleList.Size = New System.Drawing.Size(194, 189)
        Me.pnlStyleList.TabIndex = 23
        '
        'lblStyleNum
        '
        Me.lblStyleNum.AutoSize = True
        Me.lblStyleNum.Location = New System.Drawing.Point(8, 236)
        Me.lblStyleNum.Name = "lblStyleNum"
        Me.lblStyleNum.Size = New System.Drawing.Size(13, 13)
        Me.lblStyleNum.TabIndex = 24
        Me.lblStyleNum.Text = "0"
        '
        'lblSyntaxes
        '
        Me.lblSyntaxes.AutoSize = True
        Me.lblSyntaxes.Location = New System.Drawing.Point(22, 236)
        Me.lblSyntaxes.Name = "lblSyntaxes"
        Me.lblSyntaxes.Size = New System.Drawing.Size(77, 13)
        Me.lblSyntaxes.TabIndex = 25
        Me.lblSyntaxes.Text = "Lexer(s) Found"
        '
        'lblSetlink
        '
        Me.lblSetlink.AutoSize = True
        Me.lblSetlink.Location = New System.Drawing.Point(106, 235)
        Me.lblSetlink.Name = "lblSetlink"
        Me.lblSetlink.Size = New System.Drawing.Size(138, 13)
        Me.lblSetlink.TabIndex = 26
        Me.lblSetlink.TabStop = True
        Me.lblSetlink.Text = "Make your own syntax lexer"
        '
        'SyntaxManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 257)
        Me.Controls.Add(Me.lblSetlink)
        Me.Controls.Add(Me.lblSyntaxes)
        Me.Controls.Add(Me.lblStyleNum)
        Me.Controls.Add(Me.pnlStyleList)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.grpActions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SyntaxManager"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Syntax Lexer Manager"
        Me.grpActions.ResumeLayout(False)
        Me.pnlStyleList.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCreateStyle As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents lstSyntax As System.Windows.Forms.ListBox
    Friend WithEvents grpActions As System.Windows.Forms.GroupBox
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents pnlStyleList As System.Windows.Forms.Panel
    Friend WithEvents lblStyleNum As System.Windows.Forms.Label
    Friend WithEvents lblSyntaxes As System.Windows.Forms.Label
    Friend WithEvents lblSetlink As System.Windows.Forms.LinkLabel
End Class
