''' <summary>
''' The main window: an MDI container for the code windows, with a menu that opens each window of
''' the program and a status bar that codeViewer writes to.
''' </summary>
Public Class Form1
    ''' <summary>Numbers the code windows; each opened window takes this number and counts it up.</summary>
    Public NumOfTxt As Integer = 1

    Private Sub NewFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewFileToolStripMenuItem.Click
        fileSelecter.Show()
    End Sub

    Private Sub NotepadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotepadToolStripMenuItem.Click
        notepad.Show()
    End Sub

    Private Sub DebugToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebugToolStripMenuItem.Click
        debugger.Show()
    End Sub

    Private Sub SendToPSPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToPSPToolStripMenuItem.Click
        compiler.Show()
    End Sub

    ''' <summary>Replaces the text of the active code window with SimpleCrypt of it; a second click gives it back.</summary>
    Private Sub EncryptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncryptToolStripMenuItem.Click
        Dim code As codeViewer = TryCast(Me.ActiveMdiChild, codeViewer)
        If code IsNot Nothing Then
            code.TextBox1.Text = New Encryption().SimpleCrypt(code.TextBox1.Text)
        End If
    End Sub
End Class
