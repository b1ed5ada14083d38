''' <summary>
''' Lists the syntax lexer XML files kept under the lang folder beside the executable, and lets the
''' user import, delete or open them for editing. On load, LexerDir is set and UpdateList fills the
''' list box and the count label. Import, delete and refresh each call UpdateList again, so the list
''' follows what is on disk. Delete joins the listed relative name back onto LexerDir, and its
''' button is enabled only while an item is selected. Edit passes the selected name to
''' TextStyle_EditDialog before showing it.
''' </summary>
Public Class SyntaxManager
    Public LexerDir As String
    Private times_ran As Integer, errors As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SyntaxManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GetCurrentDir()

    End Sub

    'Sets the lexer directory below the installation path
    Sub GetCurrentDir()
        Me.LexerDir = Application.StartupPath & "\data\lang"
        UpdateList()
    End Sub

    Sub UpdateList()
        lstSyntax.Items.Clear()
        Dim di As New IO.DirectoryInfo(Me.LexerDir)
        ' Searches subfolders too, and "*.xml*" also matches names like "c.xml.bak"; each file is
        ' listed by its path below the lang folder, so Delete finds one in a subfolder.
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.xml*", IO.SearchOption.AllDirectories)
        Dim fi As IO.FileInfo

        For Each fi In aryFi
            ' The +1 also drops the backslash after the lang folder, so "…\data\lang\sub\c.xml"
            ' becomes "sub\c.xml".
            Me.lstSyntax.Items.Add(fi.FullName.Substring(di.FullName.Length + 1))
        Next

        lblStyleNum.Text = lstSyntax.Items.Count
    End Sub

    Private Sub lstSyntax_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSyntax.SelectedIndexChanged
        If lstSyntax.SelectedItems.Count > 0 Then
            btnDelete.Enabled = True

        Else : btnDelete.Enabled = False
        End If
    End Sub

    Sub loadfile()
    End Sub

    Public Edited As Boolean

    Private Sub btnEdit_Click(sender As Object, e As EventArgs)
        If Not lstSyntax.SelectedIndex < 0 Then

            If Edited = True Then
                ' Disposing the default form instance makes the next reference to
                ' TextStyle_EditDialog create a fresh form rather than reuse the old one.
                TextStyle_EditDialog.Dispose()
            End If

            TextStyle_EditDialog.editing = True
            TextStyle_EditDialog.DocName = lstSyntax.SelectedItem

            TextStyle_EditDialog.Show()
        End If
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        UpdateList()
        ' Delete stays disabled until the user selects an item again.
        btnDelete.Enabled = False
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If lstSyntax.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim confirm As MsgBoxResult = MessageBox.Show("Are you sure you want to delete " + lstSyntax.SelectedItem + "? You will lose the ability to use this language!", "Syntax Manager", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

        If confirm = MsgBoxResult.Yes Then
            Try
                IO.File.Delete(Me.LexerDir + "\" + lstSyntax.SelectedItem)

                ' SelectedItem is read here before UpdateList clears the list on the next line;
                ' after the clear it would no longer hold the deleted name.
                MessageBox.Show("Deleted " + lstSyntax.SelectedItem, "Syntax Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)
                UpdateList()
            Catch ex As Exception
                MessageBox.Show("Couldn't delete " + lstSyntax.SelectedItem + "! " + ex.Message, "Syntax Manager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub btnCreateStyle_Click(sender As Object, e As EventArgs) Handles btnCreateStyle.Click
        Dim importdlg = New OpenFileDialog
        importdlg.DefaultExt = "*.xml"
        importdlg.Filter = "Syntax lexer XML file (*.xml)|*.xml"

        If importdlg.ShowDialog() = DialogResult.OK Then
            Try
                ' Copies to the top of the lang folder without overwriting, so a file with the
                ' same name already there throws and is reported in the error box.
                IO.File.Copy(importdlg.FileName, Me.LexerDir & "\" & importdlg.SafeFileName)

                MessageBox.Show("Added the lexer " & importdlg.SafeFileName & " to the lang directory.", "Syntax Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)
                UpdateList()
            Catch ex As Exception
                MessageBox.Show("Couldn't add " & importdlg.SafeFileName & " to the lang directory. " & ex.Message, "Syntax Manager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub lblSetlink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblSetlink.LinkClicked
        Me.Close()
    End Sub
End Class
