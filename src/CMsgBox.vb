Imports System.Windows.Forms

Public Class CMsgBox
    '''<summary>
    ''' Displays a message box with up to three buttons that carry the caller's own texts.
    ''' <param name="Text">The message shown to the user</param>
    ''' <param name="Caption">Title of the window</param>
    ''' <param name="Buttons">Which buttons are shown; a value not known here shows Button1 alone</param>
    ''' <returns>Returns what MessageBox.Show would for the button that was pressed</returns>
    ''' </summary>
    Public Overloads Function Show(ByVal Text As String, ByVal Caption As String, ByVal Button1Text As String, ByVal Buttons As MessageBoxButtons, ByVal Icon As MessageBoxIcon, ByVal Button2Text As String, ByVal Button3Text As String) As DialogResult
        lblMessage.Text = Text
        Me.Text = Caption
        btn1.Text = Button1Text
        btn2.Text = Button2Text
        btn3.Text = Button3Text
        ' Each shown button hands its result to ShowDialog, in the order MessageBox.Show uses.
        Dim Results As DialogResult()
        Select Case Buttons
            Case MessageBoxButtons.OKCancel
                Results = {DialogResult.OK, DialogResult.Cancel}
            Case MessageBoxButtons.YesNo
                Results = {DialogResult.Yes, DialogResult.No}
            Case MessageBoxButtons.YesNoCancel
                Results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
            Case MessageBoxButtons.RetryCancel
                Results = {DialogResult.Retry, DialogResult.Cancel}
            Case MessageBoxButtons.AbortRetryIgnore
                Results = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
            Case Else
                Results = {DialogResult.OK}
        End Select
        Dim i As Integer = 0
        For Each btn As Button In {btn1, btn2, btn3}
            btn.Visible = i < Results.Length
            If i < Results.Length Then btn.DialogResult = Results(i)
            i += 1
        Next
        ' Asterisk, Hand, Stop and Exclamation share the values of the four named here.
        Select Case Icon
            Case Windows.Forms.MessageBoxIcon.Information
                picIcon.Image = SystemIcons.Information.ToBitmap
            Case Windows.Forms.MessageBoxIcon.Error
                picIcon.Image = SystemIcons.Error.ToBitmap
            Case Windows.Forms.MessageBoxIcon.Warning
                picIcon.Image = SystemIcons.Warning.ToBitmap
            Case Windows.Forms.MessageBoxIcon.Question
                picIcon.Image = SystemIcons.Question.ToBitmap
            Case Else
                picIcon.Image = Nothing
        End Select
        Return ShowDialog()
    End Function

End Class
