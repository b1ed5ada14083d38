<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigMan_GUI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigMan_GUI))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpTabDrawStyle = New System.Windows.Forms.GroupBox()
        Me.btnTabTextColour = New System.Windows.Forms.Button()
        Me.chkDrawHeader = New System.Windows.Forms.CheckBox()
        Me.chkHorizontalGradient = New System.Windows.Forms.CheckBox()
        Me.btnChangeColour = New System.Windows.Forms.Button()
        Me.cmbTheme = New System.Windows.Forms.ComboBox()
        Me.radRTE = New System.Windows.Forms.RadioButton()
        Me.radCodeEditor = New System.Windows.Forms.RadioButton()
        Me.lblDefaultEditorDetail = New System.Windows.Forms.Label()
        Me.chkOpenFileDialg = New System.Windows.Forms.CheckBox()
        Me.grpDefEdit = New System.Windows.Forms.GroupBox()
        Me.grpMisc = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkUpdates = New System.Windows.Forms.CheckBox()
        Me.grpTabDrawStyle.SuspendLayout
        Me.grpDefEdit.SuspendLayout
        Me.grpMisc.SuspendLayout
        Me.SuspendLayout
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(428, 201)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 24
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = true
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(266, 201)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 23
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = true
        '
        'grpTabDrawStyle
        '
        Me.grpTabDrawStyle.Controls.Add(Me.btnTabTextColour)
        Me.grpTabDrawStyle.Controls.Add(Me.chkDrawHeader)
        Me.grpTabDrawStyle.Controls.Add(Me.chkHorizontalGradient)
        Me.grpTabDrawStyle.Controls.Add(Me.btnChangeColour)
        Me.grpTabDrawStyle.Controls.Add(Me.cmbTheme)
        Me.grpTabDrawStyle.Location = New System.Drawing.Point(12, 95)
        Me.grpTabDrawStyle.Name = "grpTabDrawStyle"
        Me.grpTabDrawStyle.Size = New System.Drawing.Size(270, 100)
        Me.grpTabDrawStyle.TabIndex = 29
        Me.grpTabDrawStyle.TabStop = false
        Me.grpTabDrawStyle.Text = "Tab Style / Colours"
        '
        'btnTabTextColour
        '
        Me.btnTabTextColour.Location = New System.Drawing.Point(133, 43)
        Me.btnTabTextColour.Name = "btnTabTextColour"
        Me.btnTabTextColour.Size = New System.Drawing.Size(112, 23)
        Me.btnTabTextColour.TabIndex = 19
        Me.btnTabTextColour.Text = "Tab Text Colour"
        Me.btnTabTextColour.UseVisualStyleBackColor = true
        '
        'chkDrawHeader
        '
        Me.chkDrawHeader.AutoSize = true
        Me.chkDrawHeader.Location = New System.Drawing.Point(7, 70)
        Me.chkDrawHeader.Name = "chkDrawHeader"
        Me.chkDrawHeader.Size = New System.Drawing.Size(89, 17)
        Me.chkDrawHeader.TabIndex = 18
        Me.chkDrawHeader.Text = "Draw Header"
        Me.chkDrawHeader.UseVisualStyleBackColor = true
        '
        'chkHorizontalGradient
        '
        Me.chkHorizontalGradient.AutoSize = true
        Me.chkHorizontalGradient.Location = New System.Drawing.Point(7, 47)
        Me.chkHorizontalGradient.Name = "chkHorizontalGradient"
        Me.chkHorizontalGradient.Size = New System.Drawing.Size(113, 17)
        Me.chkHorizontalGradient.TabIndex = 17
        Me.chkHorizontalGradient.Text = "Horizonal Gradient"
        Me.chkHorizontalGradient.UseVisualStyleBackColor = true
        '
        'btnChangeColour
        '
        Me.btnChangeColour.Location = New System.Drawing.Point(133, 17)
        Me.btnChangeColour.Name = "btnChangeColour"
        Me.btnChangeColour.Size = New System.Drawing.Size(112, 23)
        Me.btnChangeColour.TabIndex = 16
        Me.btnChangeColour.Text = "Change Tab Colour"
        Me.btnChangeColour.UseVisualStyleBackColor = true
        '
        'cmbTheme
        '
        Me.cmbTheme.FormattingEnabled = true
        Me.cmbTheme.Items.AddRange(New Object() {"Default Style", "Office XP", "VS 2010"})
        Me.cmbTheme.Location = New System.Drawing.Point(6, 19)
        Me.cmbTheme.Name = "cmbTheme"
        Me.cmbTheme.Size = New System.Drawing.Size(121, 21)
        Me.cmbTheme.TabIndex = 15
        Me.cmbTheme.Text = "Default Style"
        '
        'radRTE
        '
        Me.radRTE.AutoSize = true
        Me.radRTE.Location = New System.Drawing.Point(7, 34)
        Me.radRTE.Name = "radRTE"
        Me.radRTE.Size = New System.Drawing.Size(114, 17)
        Me.radRTE.TabIndex = 28
        Me.radRTE.Text = "Richtext Processor"
        Me.radRTE.UseVisualStyleBackColor = true
        '
        'radCodeEditor
        '
        Me.radCodeEditor.AutoSize = true
        Me.radCodeEditor.Checked = true
        Me.radCodeEditor.Location = New System.Drawing.Point(7, 16)
        Me.radCodeEditor.Name = "radCodeEditor"
        Me.radCodeEditor.Size = New System.Drawing.Size(80, 17)
        Me.radCodeEditor.TabIndex = 27
        Me.radCodeEditor.TabStop = true
        Me.radCodeEditor.Text = "Code Editor"
        Me.radCodeEditor.UseVisualStyleBackColor = true
        '
        'lblDefaultEditorDetail
        '
        Me.lblDefaultEditorDetail.Location = New System.Drawing.Point(267, 24)
        Me.lblDefaultEditorDetail.Name = "lblDefaultEditorDetail"
        Me.lblDefaultEditorDetail.Size = New System.Drawing.Size(236, 55)
        Me.lblDefaultEditorDetail.TabIndex = 26
        Me.lblDefaultEditorDetail.Text = "Set the default editor when MelmeNix starts up. When you open a file from Windo"& _ 
    "ws Explorer, by default, MelmeNix will ask you which editor to open the file in"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkOpenFileDialg
        '
        Me.chkOpenFileDialg.AutoSize = true
        Me.chkOpenFileDialg.Location = New System.Drawing.Point(7, 56)
        Me.chkOpenFileDialg.Name = "chkOpenFileDialg"
        Me.chkOpenFileDialg.Size = New System.Drawing.Size(188, 17)
        Me.chkOpenFileDialg.TabIndex = 30
        Me.chkOpenFileDialg.Text = "Show Open File Dialog on file load"
        Me.chkOpenFileDialg.UseVisualStyleBackColor = true
        '
        'grpDefEdit
        '
        Me.grpDefEdit.Controls.Add(Me.chkOpenFileDialg)
        Me.grpDefEdit.Controls.Add(Me.radCodeEditor)
        Me.grpDefEdit.Controls.Add(Me.radRTE)
        Me.grpDefEdit.Location = New System.Drawing.Point(12, 8)
        Me.grpDefEdit.Name = "grpDefEdit"
        Me.grpDefEdit.Size = New System.Drawing.Size(494, 81)
        Me.grpDefEdit.TabIndex = 31
        Me.grpDefEdit.TabStop = false
        Me.grpDefEdit.Text = "Default Editor"
        '
        'grpMisc
        '
        Me.grpMisc.Controls.Add(Me.chkUpdates)
        Me.grpMisc.Location = New System.Drawing.Point(288, 95)
        Me.grpMisc.Name = "grpMisc"
        Me.grpMisc.Size = New System.Drawing.Size(218, 100)
        Me.grpMisc.TabIndex = 32
        Me.grpMisc.TabStop = false
        Me.grpMisc.Text = "Misc."
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(347, 201)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 33
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = true
        '
        'chkUpdates
        '
        Me.chkUpdates.AutoSize = true
        Me.chkUpdates.Location = New System.Drawing.Point(6, 17)
        Me.chkUpdates.Name = "chkUpdates"
        Me.chkUpdates.Size = New System.Drawing.Size(123, 17)
        Me.chkUpdates.TabIndex = 0
        Me.chkUpdates.Text = "Enable Auto-updater"
        Me.ToolTip1.SetToolTip(Me.chkUpdates, "If enabled, when a new version is released, the auto-updater will alert you to it"& _ 
        ", and get you to download and install it if you want to.")
        Me.chkUpdates.UseVisualStyleBackColor = true
        '
        'ConfigMan_GUI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 230)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.grpMisc)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpTabDrawStyle)
        Me.Controls.Add(Me.lblDefaultEditorDetail)
        Me.Controls.Add(Me.grpDefEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "ConfigMan_GUI"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MelmeNix Settings"
        Me.grpTabDrawStyle.ResumeLayout(false)
        Me.grpTabDrawStyle.PerformLayout
        Me.grpDefEdit.ResumeLayout(false)
        Me.grpDefEdit.PerformLayout
        Me.grpMisc.ResumeLayout(false)
        Me.grpMisc.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpTabDrawStyle As System.Windows.Forms.GroupBox
    Friend WithEvents btnTabTextColour As System.Windows.Forms.Button
    Friend WithEvents chkDrawHeader As System.Windows.Forms.CheckBox
    Friend WithEvents chkHorizontalGradient As System.Windows.Forms.CheckBox
    Friend WithEvents btnChangeColour As System.Windows.Forms.Button
    Friend WithEvents cmbTheme As System.Windows.Forms.ComboBox
    Friend WithEvents radRTE As System.Windows.Forms.RadioButton
    Friend WithEvents radCodeEditor As System.Windows.Forms.RadioButton
    Friend WithEvents lblDefaultEditorDetail As System.Windows.Forms.Label
    Friend WithEvents chkOpenFileDialg As System.Windows.Forms.CheckBox
    Friend WithEvents grpDefEdit As System.Windows.Forms.GroupBox
    Friend WithEvents grpMisc As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkUpdates As System.Windows.Forms.CheckBox
End Class
