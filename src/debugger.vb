Imports System.Diagnostics
Imports System.IO
''' <summary>
''' Runs luaplayer.exe with the chosen start script and appends its output to the text box.
''' </summary>
Public Class debugger
    Dim tenter As String = (Chr(13) + Chr(10)).ToString 'new line char
    Dim myProcess As Process
    Public ReadOnly Property StandardOutput() As StreamReader
        Get
            With myProcess
                Return .StandardOutput()
            End With
        End Get
    End Property
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            myProcess = New Process()
            ' The typed text is passed as the argument, so names outside the list work too.
            Dim mystartinfo As New ProcessStartInfo("luaplayer.exe", ComboBox1.Text)
            ' This must be False for RedirectStandardOutput, or Start throws.
            mystartinfo.UseShellExecute = False
            mystartinfo.RedirectStandardOutput = True
            myprocess.StartInfo = mystartinfo
            myprocess.Start()
            Dim myStreamReader As StreamReader = myprocess.StandardOutput
            running = True
            ' All output is read. ReadToEnd blocks until the player closes its output.
            Dim debugger As String = myStreamReader.ReadToEnd
            TextBox1.Text = TextBox1.Text + "Started luaplayer on " + myprocess.StartTime + tenter
            TextBox1.Text = TextBox1.Text + debugger + tenter
            ' ExitTime throws until the player has exited.
            myprocess.WaitForExit()
            TextBox1.Text = TextBox1.Text + "luaplayer ended on " + myprocess.ExitTime + tenter
        Catch ex As Exception
            ' Failures are shown in the output box rather than raised.
            TextBox1.Text = TextBox1.Text + ex.Message + tenter
        End Try
    End Sub

    Dim running As Boolean
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
    End Sub

    Private Sub debugger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
