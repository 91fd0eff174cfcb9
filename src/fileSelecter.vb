Public Class fileSelecter

    ''' <summary>
    ''' If neither option is checked, clicking does nothing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If RadioButton2.Checked = True Then ' if it is a new file
            inputName.Show()
            Me.Close()
        End If
        If RadioButton1.Checked = True Then
            ' The form closes once the dialog has returned: Mono ignores Close while the dialog is open.
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                Me.Close()
            End If
        End If

    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        OpenCodeWindow(OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Opens the file in a new code window, an MDI child of Form1. inputName opens a new file the
    ''' same way.
    ''' </summary>
    Friend Shared Sub OpenCodeWindow(ByVal fileName As String)
        Dim Newfile As New codeViewer ' open the form
        ' logic to open the file in a new window
        Newfile.MdiParent = Form1
        Newfile.FileOpen = fileName
        Newfile.Text = Newfile.FileOpen + " - PSP Programmer Notepad Window " + Form1.NumOfTxt.ToString
        Newfile.Name = Newfile.Name & Form1.NumOfTxt
        ' The number goes into both the title and the name and then increases, so each opened
        ' window gets a distinct number.
        Form1.NumOfTxt = Form1.NumOfTxt + 1
        Newfile.Show()
    End Sub

    Private Sub fileSelecter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
