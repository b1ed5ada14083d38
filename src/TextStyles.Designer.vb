<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextStyles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextStyles))
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnCreateStyle = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lstStyles = New System.Windows.Forms.ListBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpActions = New System.Windows.Forms.GroupBox()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.pnlStyleList = New System.Windows.Forms.Panel()
        Me.lblStyleNum = New System.Windows.Forms.Label()
        Me.lblStyles = New System.Windows.Forms.Label()
        Me.grpActions.SuspendLayout()
        Me.pnlStyleList.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(6, 135)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(112, 23)
        Me.btnDelete.TabIndex = 17
        Me.btnDelete.Text = "Delete style"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnRename
        '
        Me.btnRename.Enabled = False
        Me.btnRename.Image = CType(resources.GetObject("btnRename.Image"), System.Drawing.Image)
        Me.btnRename.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRename.Location = New System.Drawing.Point(6, 106)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(112, 23)
        Me.btnRename.TabIndex = 16
        Me.btnRename.Text = "Rename style"
        Me.btnRename.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRename.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Enabled = False
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEdit.Location = New System.Drawing.Point(6, 77)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(112, 23)
        Me.btnEdit.TabIndex = 15
        Me.btnEdit.Text = "Modify style"
        Me.btnEdit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnCreateStyle
        '
        Me.btnCreateStyle.Image = CType(resources.GetObject("btnCreateStyle.Image"), System.Drawing.Image)
        Me.btnCreateStyle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateStyle.Location = New System.Drawing.Point(6, 48)
        Me.btnCreateStyle.Name = "btnCreateStyle"
        Me.btnCreateStyle.Size = New System.Drawing.Size(112, 23)
        Me.btnCreateStyle.TabIndex = 14
        Me.btnCreateStyle.Text = "Create new style"
        Me.btnCreateStyle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCreateStyle.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(6, 164)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(112, 23)
        Me.btnRefresh.TabIndex = 13
        Me.btnRefresh.Text = "Update style list"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'lstStyles
        '
        Me.lstStyles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstStyles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstStyles.FormattingEnabled = True
        Me.lstStyles.Location = New System.Drawing.Point(0, 0)
        Me.lstStyles.Name = "lstStyles"
        Me.lstStyles.Size = New System.Drawing.Size(192, 187)
        Me.lstStyles.TabIndex = 11
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(6, 19)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(112, 23)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "Apply style"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grpActions
        '
        Me.grpActions.Controls.Add(Me.btnOK)
        Me.grpActions.Controls.Add(Me.btnCreateStyle)
        Me.grpActions.Controls.Add(Me.btnRefresh)
        Me.grpActions.Controls.Add(Me.btnDelete)
        Me.grpActions.Controls.Add(Me.btnEdit)
        Me.grpActions.Controls.Add(Me.btnRename)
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
        Me.lblHelp.Size = New System.Drawing.Size(271, 13)
        Me.lblHelp.TabIndex = 22
        Me.lblHelp.Text = "Select or create a new style to enhance your document."
        '
        'pnlStyleList
        '
        Me.pnlStyleList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStyleList.Controls.Add(Me.lstStyles)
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
        'lblStyles
        '
        Me.lblStyles.AutoSize = True
        Me.lblStyles.Location = New System.Drawing.Point(22, 236)
        Me.lblStyles.Name = "lblStyles"
        Me.lblStyles.Size = New System.Drawing.Size(74, 13)
        Me.lblStyles.TabIndex = 25
        Me.lblStyles.Text = "Style(s) Found"
        '
        'TextStyles
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 257)
        Me.Controls.Add(Me.lblStyles)
        Me.Controls.Add(Me.lblStyleNum)
        Me.Controls.Add(Me.pnlStyleList)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.grpActions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TextStyles"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RTE Styles Manager"
        Me.grpActions.ResumeLayout(False)
        Me.pnlStyleList.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnCreateStyle As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents lstStyles As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpActions As System.Windows.Forms.GroupBox
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents pnlStyleList As System.Windows.Forms.Panel
    Friend WithEvents lblStyleNum As System.Windows.Forms.Label
    Friend WithEvents lblStyles As System.Windows.Forms.Label
End Class
