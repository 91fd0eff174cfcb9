Imports System.Reflection

''' <summary>
''' Each test here works in the empty working folder that FormTest creates for it.
''' </summary>
Public Class CodeWindowTests
    Inherits FormTest

    ''' <summary>
    ''' Writes game.lua in the working folder, opens it through fileSelecter and returns the code
    ''' window. Single fails the test unless Form1 holds exactly one.
    ''' </summary>
    Private Function OpenCodeWindow(ByVal text As String) As LUA_Programmer.codeViewer
        Dim file As String = Path.Combine(Folder, "game.lua")
        IO.File.WriteAllText(file, text)
        Forms.Form1.Show()
        LUA_Programmer.fileSelecter.OpenCodeWindow(file)
        Return Forms.Form1.MdiChildren.OfType(Of LUA_Programmer.codeViewer)().Single()
    End Function

    <Fact>
    Public Sub AddExistingFileOpensItInACodeWindowOfForm1()
        Dim file As String = Path.Combine(Folder, "game.lua")
        IO.File.WriteAllText(file, "local x = 1")
        Forms.Form1.Show()
        Dim selecter = Forms.fileSelecter
        selecter.Show()
        selecter.RadioButton1.Checked = True
        ' Choose is queued before the click because the dialog blocks inside PerformClick. The
        ' timer in Answer fills in the path and confirms it from inside the dialog's own loop.
        Answer(Choose(file))
        selecter.Button2.PerformClick()

        Dim code = Forms.Form1.MdiChildren.OfType(Of LUA_Programmer.codeViewer)().Single()
        Assert.Equal(file, code.FileOpen)
        Assert.Equal("local x = 1", code.TextBox1.Text)
        Assert.Equal(Color.Blue, ColourOf(code.TextBox1, "local"))
        ' NumOfTxt starts at 1 and each opened window counts it up, so one window leaves it at 2.
        Assert.Equal(2, Forms.Form1.NumOfTxt)
        Assert.True(selecter.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaveWritesTheFileAndTellsForm1()
        Dim code = OpenCodeWindow("x = 1")
        code.TextBox1.Text &= vbCrLf & "y = 2"
        code.SaveToolStripMenuItem.PerformClick()

        Assert.Equal(code.TextBox1.Text, IO.File.ReadAllText(code.FileOpen))
        Assert.Equal("Saved " & code.FileOpen, Forms.Form1.ToolStripStatusLabel1.Text)
        ' After saving, the window caption must no longer contain "* ".
        Assert.DoesNotContain("* ", code.Text)
    End Sub

    <Fact>
    Public Sub KeywordsFollowTheBoxCaseRuleAndCommentsRunToTheEnd()
        Dim code = OpenCodeWindow("END done /* open" & vbCrLf & "if")
        Assert.Equal(Color.Blue, ColourOf(code.TextBox1, "END"))
        Assert.Equal(code.TextBox1.ForeColor, ColourOf(code.TextBox1, "done"))
        Assert.Equal(Color.DarkGreen, ColourOf(code.TextBox1, "/* open" & vbCrLf & "if"))

        ' Setting Text fires OnTextChanged again, which now recolours with ordinal comparison, so
        ' only the lower-case end matches.
        code.TextBox1.CaseSensitive = True
        code.TextBox1.Text = "END end"
        Assert.Equal(code.TextBox1.ForeColor, ColourOf(code.TextBox1, "END"))
        Assert.Equal(Color.Blue, ColourOf(code.TextBox1, "end"))
    End Sub

    <Fact>
    Public Sub EncryptDecryptScramblesTheActiveCodeWindowAndRestoresIt()
        Dim code = OpenCodeWindow("print(""hi"")")
        ' Form1 acts on its active MDI child, here the only code window. A second SimpleCrypt of
        ' the scrambled text must give back the original.
        Forms.Form1.EncryptToolStripMenuItem.PerformClick()
        Assert.NotEqual("print(""hi"")", code.TextBox1.Text)
        Forms.Form1.EncryptToolStripMenuItem.PerformClick()
        Assert.Equal("print(""hi"")", code.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub DroppedFilesAndScriptNamesAreAppended()
        Dim code = OpenCodeWindow("a = 1")
        Dim dropped As String = Path.Combine(Folder, "more.lua")
        IO.File.WriteAllText(dropped, "b = 2")
        ' Drop raises DragEnter, and raises DragDrop only if an effect was allowed. The dropped
        ' file's text is expected after a line break.
        Drop(code.TextBox1, DataFormats.FileDrop, New String() {dropped})
        Assert.Equal("a = 1" & vbCrLf & "b = 2", code.TextBox1.Text)

        ' A dropped plain name is looked up as Scripts/<name>.sc under the working folder, and its
        ' text is appended below two header comment lines.
        Directory.CreateDirectory(Path.Combine(Folder, "Scripts"))
        IO.File.WriteAllText(Path.Combine(Folder, "Scripts", "intro.sc"), "c = 3")
        Drop(code.TextBox1, DataFormats.Text, "intro")
        Assert.EndsWith(vbCrLf & "/* Script Editor Code */" & vbCrLf & "/* intro */" & vbCrLf & "c = 3", code.TextBox1.Text)

        Dim before As String = code.TextBox1.Text
        ' A script name with no file behind it and a bitmap must both leave the text unchanged.
        Drop(code.TextBox1, DataFormats.Text, "missing")
        Drop(code.TextBox1, DataFormats.Bitmap, New Bitmap(1, 1))
        Assert.Equal(before, code.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub ContextMenuAddsImageSoundAndColourLines()
        Dim code = OpenCodeWindow("a = 1")
        Dim picture As String = Path.Combine(Folder, "hero.png")
        Dim sound As String = Path.Combine(Folder, "jump.wav")
        IO.File.WriteAllText(picture, "")
        IO.File.WriteAllText(sound, "")
        ' Picks the colour dialog's first small swatch by position, top row first and then
        ' leftmost. OnClick is protected on Control, so it is invoked through reflection before OK
        ' confirms.
        Dim pickFirstBaseColour As Action(Of Form) =
            Sub(dialog)
                Dim colours As Control = dialog.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "BaseColorControl")
                Dim first As Control = colours.Controls.Cast(Of Control)().Where(Function(c) c.GetType().Name = "SmallColorControl").OrderBy(Function(c) c.Top).ThenBy(Function(c) c.Left).First()
                GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(first, {EventArgs.Empty})
                Click("OK")(dialog)
            End Sub
        ' Answers go in the order the dialogs appear: the image file, the sound file, a cancelled
        ' second sound dialog that adds nothing, a colour dialog accepted as it opens, then the
        ' picked swatch.
        Answer(Choose(picture), Choose(sound), Click("Cancel"), Click("OK"), pickFirstBaseColour)
        code.AddSpriteToolStripMenuItem.PerformClick()
        code.AddSoundToolStripMenuItem.PerformClick()
        code.AddSoundToolStripMenuItem.PerformClick()
        code.AddColorToolStripMenuItem.PerformClick()
        code.AddColorToolStripMenuItem.PerformClick()

        ' Colour lines are named as Color.Name gives them: a known colour's name, otherwise its
        ' ARGB in hex, so opaque 255, 128, 128 reads ffff8080.
        Assert.Equal(String.Join(vbCrLf, "a = 1", "pic1 = image.load(""" & picture & """)", "sound1 = sound.load(""" & sound & """)",
                                 "Black = Color.new(0, 0, 0)", "ffff8080 = Color.new(255, 128, 128)"), code.TextBox1.Text)
    End Sub
End Class
