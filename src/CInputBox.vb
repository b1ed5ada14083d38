Imports System.Windows.Forms

Public Class CInputBox
    Private Validation_State As Short 'This store what validation method to do: 0 = Nada, 1 = numbers only (no letters or symbols). 2 = letters only (no numbers or symbols)
    '''<summary>
    ''' Displays an Inputbox that will take user-typed strings.
    ''' <param name="Text">Prompts the user about what they should type here</param>
    ''' <param name="Caption">Title of the window</param>
    ''' <returns>Returns "cx.Blank" when there was no value typed in. Returns "cx.False" when the user hit cancel</returns>
    ''' </summary>
    Public Function GetInput(ByVal Text As String, Optional ByVal StartString As String = "", Optional ByVal Caption As String = "", Optional ByVal Icon As MessageBoxIcon = MessageBoxIcon.None, Optional ByVal AcceptText As String = "OK", Optional ByVal CancelText As String = "Cancel", Optional ByVal FilterType As Short = 0) As String 'This accepts the text to put into the message box, and makes it so it returns a string
        lblMessage.Text = Text
        btnOK.Text = AcceptText
        btnCancel.Text = CancelText
        txtInput.Text = StartString
        ' Values above 2 are not rejected here; ValidateText then shows a message and still
        ' accepts the input.
        Validation_State = FilterType
        Me.Text = Caption
        ' The form sizes itself to its controls, replacing the designer's ClientSize.
        AutoSize = True
        AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        Select Case Icon
            Case Windows.Forms.MessageBoxIcon.Asterisk
                picIcon.Image = SystemIcons.Asterisk.ToBitmap
            Case Windows.Forms.MessageBoxIcon.Error
                picIcon.Image = SystemIcons.Error.ToBitmap
            Case Windows.Forms.MessageBoxIcon.Exclamation
                picIcon.Image = SystemIcons.Exclamation.ToBitmap
            Case Windows.Forms.MessageBoxIcon.Hand
                picIcon.Image = SystemIcons.Hand.ToBitmap
            Case Windows.Forms.MessageBoxIcon.Information
                picIcon.Image = SystemIcons.Information.ToBitmap
            Case Windows.Forms.MessageBoxIcon.None
                picIcon.Image = Nothing
            Case Windows.Forms.MessageBoxIcon.Question
                picIcon.Image = SystemIcons.Question.ToBitmap
            Case Windows.Forms.MessageBoxIcon.Warning
                picIcon.Image = SystemIcons.Warning.ToBitmap
        End Select
        ' StartString is selected so typing replaces it.
        txtInput.SelectAll()
        ShowDialog()
        ' OK returns the text as typed, even when empty; the "cx.Blank" branch is only reached
        ' when the result is neither OK nor Cancel.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            'Returns what is put into the textbox
            Return txtInput.Text
        ElseIf Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
            'The 'cx.False' value is returned when the user hits cancel
            Return "cx.False"
        ElseIf txtInput.Text = Nothing Then
            'This will return the blank if there's nothing typed into the textbox
            Return "cx.Blank"
        End If
        'This clause should never be met, but just in case it is, this is here.
        Return ""
    End Function

    ''' <summary>
    ''' DialogResult is only set when validation passes; setting it closes the modal form, so failed
    ''' input keeps the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        'Make sure it passes the test (aka does not meet the set criteria)
        If ValidateText() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            'ValidateText will already have shown the messagebox
        End If
    End Sub

    ''' <summary>
    ''' Cancel closes the dialog without validating the text.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Validates whether the text type by the user is OK or not. If not replys with a messagebox and returns "False". Else if OK returns "True"
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ValidateText() As Boolean
        'Validate the text here

        'Check if validation is even required
        If Validation_State = 0 Then Return True

        ' Every character is checked: for state 1, "a1" fails as "1a" does. State 2 works the same
        ' way with letters.
        If Validation_State = 1 Then
            'Check for numbers and symbols here
            If txtInput.Text.Any(Function(c) Char.IsNumber(c) = True Or Char.IsSymbol(c) = True) Then
                'Warn the user
                CMsgBox.Show("Invalid character entered into the textbox. Numbers are not allowed, please remove it from the textbox.", "Invalid Character", "OK", MessageBoxButtons.OK, MessageBoxIcon.Error, "No", "Cancel")
                Return False
            End If
        ElseIf Validation_State = 2 Then
            'Check for letters and symbols here
            If txtInput.Text.Any(Function(c) Char.IsLetter(c) = True Or Char.IsSymbol(c) = True) Then
                'Warn the user
                CMsgBox.Show("Invalid character entered into the textbox. Letters are not allowed, please remove it from the textbox.", "Invalid Character", "OK", MessageBoxButtons.OK, MessageBoxIcon.Error, "No", "Cancel")
                Return False
            End If
        Else
            'Warn user
            CMsgBox.Show("You entered a number that is too high or low into 'FilterType'!", "Coding Error", "OK", MessageBoxButtons.OK, MessageBoxIcon.Error, "No", "Cancel")
        End If

        ' Also reached for an unknown state after its message, so such input is accepted.
        Return True
    End Function

End Class
