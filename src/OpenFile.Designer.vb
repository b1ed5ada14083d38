<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpenFile
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSelectTab = New System.Windows.Forms.Label()
        Me.radRTE = New System.Windows.Forms.RadioButton()
        Me.radCodeEditor = New System.Windows.Forms.RadioButton()
        Me.chkSetDefault = New System.Windows.Forms.CheckBox()
        Me.lblDefault = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSelectTab
        '
        Me.lblSelectTab.AutoSize = True
        Me.lblSelectTab.Location = New System.Drawing.Point(9, 9)
        Me.lblSelectTab.Name = "lblSelectTab"
        Me.lblSelectTab.Size = New System.Drawing.Size(308, 13)
        Me.lblSelectTab.TabIndex = 0
        Me.lblSelectTab.Text = "Select the tab type to open your file in, or click Cancel to ignore."
        '
        'radRTE
        '
        Me.radRTE.AutoSize = True
        Me.radRTE.Location = New System.Drawing.Point(12, 50)
        Me.radRTE.Name = "radRTE"
        Me.radRTE.Size = New System.Drawing.Size(114, 17)
        Me.radRTE.TabIndex = 13
        Me.radRTE.Text = "Richtext Processor"
        Me.radRTE.UseVisualStyleBackColor = True
        '
        'radCodeEditor
        '
        Me.radCodeEditor.AutoSize = True
        Me.radCodeEditor.Checked = True
        Me.radCodeEditor.Location = New System.Drawing.Point(12, 32)
        Me.radCodeEditor.Name = "radCodeEditor"
        Me.radCodeEditor.Size = New System.Drawing.Size(80, 17)
        Me.radCodeEditor.TabIndex = 12
        Me.radCodeEditor.TabStop = True
        Me.radCodeEditor.Text = "Code Editor"
        Me.radCodeEditor.UseVisualStyleBackColor = True
        '
        'chkSetDefault
        '
        Me.chkSetDefault.AutoSize = True
        Me.chkSetDefault.Location = New System.Drawing.Point(12, 73)
        Me.chkSetDefault.Name = "chkSetDefault"
        Me.chkSetDefault.Size = New System.Drawing.Size(256, 17)
        Me.chkSetDefault.TabIndex = 15
        Me.chkSetDefault.Text = "Don't show me this dialog again and use defaults"
        Me.chkSetDefault.UseVisualStyleBackColor = True
        '
        'lblDefault
        '
        Me.lblDefault.AutoSize = True
        Me.lblDefault.Location = New System.Drawing.Point(9, 93)
        Me.lblDefault.Name = "lblDefault"
        Me.lblDefault.Size = New System.Drawing.Size(254, 13)
        Me.lblDefault.TabIndex = 16
        Me.lblDefault.Text = "You can enable it again from the settings if you wish."
        Me.lblDefault.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(242, 118)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "Load File"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(12, 118)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'OpenFile
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 148)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblDefault)
        Me.Controls.Add(Me.chkSetDefault)
        Me.Controls.Add(Me.radRTE)
        Me.Controls.Add(Me.radCodeEditor)
        Me.Controls.Add(Me.lblSelectTab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OpenFile"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MelmeNix - Open File '%name%'"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSelectTab As System.Windows.Forms.Label
    Friend WithEvents radRTE As System.Windows.Forms.RadioButton
    Friend WithEvents radCodeEditor As System.Windows.Forms.RadioButton
    Friend WithEvents chkSetDefault As System.Windows.Forms.CheckBox
    Friend WithEvents lblDefault As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
