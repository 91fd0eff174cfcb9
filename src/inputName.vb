''' <summary>
''' Asks for the name of a new Lua file, makes it in the working folder and opens it in a code
''' window.
''' </summary>
Public Class inputName

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("Please enter a name for the new file.", MsgBoxStyle.Exclamation, "New File")
            Exit Sub
        End If
        ' The working folder is the one codeViewer takes as currdir. A file that already exists is
        ' kept as it is.
        Dim path As String = IO.Path.Combine(IO.Directory.GetCurrentDirectory(), TextBox1.Text & ".lua")
        If Not IO.File.Exists(path) Then
            IO.File.WriteAllText(path, "")
        End If
        fileSelecter.OpenCodeWindow(path)
        Me.Close()
    End Sub
End Class
