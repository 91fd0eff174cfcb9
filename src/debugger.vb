' Runs luaplayer.exe with ComboBox1's text as its argument string and appends the start time,
' everything it wrote to standard output and the exit time to TextBox1. The run happens on the UI
' thread, so the form does not respond until the player exits.
Imports System.IO
Public Class debugger
    Dim newLine As String = vbCrLf
    Dim myProcess As Process
    ''' <summary>
    ''' Returns the redirected reader of the last started process; before Button2 is first clicked
    ''' myProcess is Nothing and this throws.
    ''' </summary>
    Public ReadOnly Property StandardOutput() As StreamReader
        Get
            Return myProcess.StandardOutput
        End Get
    End Property
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            myProcess = New Process()
            Dim myStartInfo As New ProcessStartInfo("luaplayer.exe", ComboBox1.Text)
            ' Output can only be redirected when the shell is not used to start the process.
            myStartInfo.UseShellExecute = False
            myStartInfo.RedirectStandardOutput = True
            myProcess.StartInfo = myStartInfo
            myProcess.Start()
            running = True
            ' All output is read. ReadToEnd blocks until the player closes its output.
            Dim output As String = myProcess.StandardOutput.ReadToEnd
            TextBox1.Text = TextBox1.Text + "Started luaplayer on " + myProcess.StartTime + newLine
            TextBox1.Text = TextBox1.Text + output + newLine
            ' ExitTime throws until the player has exited.
            myProcess.WaitForExit()
            TextBox1.Text = TextBox1.Text + "luaplayer ended on " + myProcess.ExitTime + newLine
        Catch ex As Exception
            ' A failure such as luaplayer.exe not being found is logged to the text box instead of
            ' ending the program.
            TextBox1.Text = TextBox1.Text + ex.Message + newLine
        End Try
    End Sub

    Dim running As Boolean
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
    End Sub

    Private Sub debugger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
