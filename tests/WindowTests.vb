''' <summary>
''' Checks the notepad, new-file and debugger windows through their default form instances, in the
''' working folder that FormTest creates. Message boxes are caught by queuing Answer before the
''' click that opens them. The debugger tests run start.lua and read what appears in the debugger's
''' text box, first when the player runs and then when it cannot be found on PATH.
''' </summary>
Public Class WindowTests
    Inherits FormTest

    <Fact>
    Public Sub NotepadColoursKeywordsInAnyCaseButNotInsideWordsAndStrings()
        Forms.notepad.Show()
        Dim box = Forms.notepad.TextBox1
        ' Keywords match in any case but only as whole words, so done keeps ForeColor, and the
        ' quoted string takes its own colour.
        box.Text = "IF done then s = ""hi"" end"
        Assert.Equal(Color.Blue, ColourOf(box, "IF"))
        Assert.Equal(box.ForeColor, ColourOf(box, "done"))
        Assert.Equal(Color.Red, ColourOf(box, """hi"""))
        Assert.Equal(Color.Blue, ColourOf(box, "end"))
    End Sub

    <Fact>
    Public Sub NewFileMakesTheNamedFileAndOpensItInACodeWindow()
        Forms.Form1.Show()
        Forms.inputName.Show()
        Forms.inputName.TextBox1.Text = "level1"
        Forms.inputName.Button1.PerformClick()

        Dim file As String = Path.Combine(Folder, "level1.lua")
        Assert.True(IO.File.Exists(file))
        Assert.Equal(file, Forms.Form1.MdiChildren.OfType(Of LUA_Programmer.codeViewer)().Single().FileOpen)
    End Sub

    <Fact>
    Public Sub NewFileWithoutANameSaysSoAndStaysOpen()
        Forms.inputName.Show()
        Dim caption As String = Nothing
        Answer(Sub(dialog)
                   caption = dialog.Text
                   dialog.Close()
               End Sub)
        Forms.inputName.Button1.PerformClick()

        Assert.Equal("New File", caption)
        Assert.True(Forms.inputName.Visible)
        Assert.Empty(Directory.GetFiles(Folder))
    End Sub

    <Fact>
    Public Sub DebugShowsWhatThePlayerPrints()
        ' The flush sends the greeting before the loop keeps the player busy. EndOfStream then
        ' shows that all of its output was read.
        IO.File.WriteAllText(Path.Combine(Folder, "start.lua"), "print('hello from lua') io.stdout:flush() for i = 1, 1e7 do end")
        Forms.debugger.Show()
        Forms.debugger.ComboBox1.Text = "start.lua"
        Forms.debugger.Button2.PerformClick()

        Dim lines = Forms.debugger.TextBox1.Lines
        Assert.StartsWith("Started luaplayer on ", lines(0))
        Assert.Equal("hello from lua", lines(1))
        Assert.StartsWith("luaplayer ended on ", lines(3))
        Assert.True(Forms.debugger.StandardOutput.EndOfStream)

        ' Even after many lines of output and an error, the end message must come after the error
        ' text.
        IO.File.WriteAllText(Path.Combine(Folder, "start.lua"), "for i = 1, 20000 do print(i) end error('boom')")
        Forms.debugger.Button2.PerformClick()
        Dim text As String = Forms.debugger.TextBox1.Text
        Assert.True(text.IndexOf("luaplayer ended on ", text.IndexOf("boom")) > 0)
    End Sub

    <Fact>
    Public Sub DebugShowsWhyThePlayerCouldNotStart()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        ' With PATH set to the empty working folder the player cannot be found. Finally restores
        ' PATH even if the click throws.
        Environment.SetEnvironmentVariable("PATH", Folder)
        Try
            Forms.debugger.Show()
            Forms.debugger.ComboBox1.Text = "start.lua"
            Forms.debugger.Button2.PerformClick()
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try

        Assert.NotEmpty(Forms.debugger.TextBox1.Text)
        Assert.DoesNotContain("Started luaplayer", Forms.debugger.TextBox1.Text)
    End Sub
End Class
