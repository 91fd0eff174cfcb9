''' <summary>
''' Sends a file and a folder through the compiler window to a picked drive folder and checks what
''' lands there. The constructor builds index.lua and a mygame folder with a nested image in the
''' working folder. SendAll drops both onto the list, selects them and clicks Button1, with the
''' dialog answers queued beforehand. The expected target is stick/PSP/GAME/LUA_GAME_MAKER under the
''' picked folder, and no LUA Programs folder may remain in the temp path.
''' </summary>
Public Class SendToPspTests
    Inherits FormTest

    Private ReadOnly game As String

    Public Sub New()
        game = Path.Combine(Folder, "stick", "PSP", "GAME", "LUA_GAME_MAKER")
        Directory.CreateDirectory(Path.Combine(Folder, "mygame", "images"))
        IO.File.WriteAllText(Path.Combine(Folder, "index.lua"), "main()")
        IO.File.WriteAllText(Path.Combine(Folder, "mygame", "level.lua"), "level()")
        IO.File.WriteAllText(Path.Combine(Folder, "mygame", "images", "hero.png"), "png")
    End Sub

    Private Sub SendAll()
        Forms.compiler.Show()
        Drop(Forms.compiler.ListBox1, DataFormats.FileDrop, New String() {Path.Combine(Folder, "index.lua"), Path.Combine(Folder, "mygame")})
        Forms.compiler.ListBox1.SetSelected(0, True)
        Forms.compiler.ListBox1.SetSelected(1, True)
        Forms.compiler.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub SelectedFilesAndFoldersLandInTheGameFolder()
        Answer(Choose(Path.Combine(Folder, "stick")), Click("OK"))
        SendAll()

        Assert.Equal("main()", IO.File.ReadAllText(Path.Combine(game, "index.lua")))
        Assert.Equal("level()", IO.File.ReadAllText(Path.Combine(game, "mygame", "level.lua")))
        Assert.Equal("png", IO.File.ReadAllText(Path.Combine(game, "mygame", "images", "hero.png")))
        ' Exactly two entries are expected: the copied file and the copied folder, whose inner
        ' files are checked above.
        Assert.Equal(2, Directory.GetFileSystemEntries(game).Length)
        Assert.False(Directory.Exists(Path.Combine(Path.GetTempPath(), "LUA Programs")))
    End Sub

    <Fact>
    Public Sub AnsweringNoLeavesTheGameOnThePspAlone()
        Directory.CreateDirectory(game)
        IO.File.WriteAllText(Path.Combine(game, "old.lua"), "old")
        Answer(Choose(Path.Combine(Folder, "stick")), Click("No"))
        SendAll()

        ' Answering No after the pick must leave the existing game folder exactly as it was.
        Assert.Equal({Path.Combine(game, "old.lua")}, Directory.GetFileSystemEntries(game))
        Assert.False(Directory.Exists(Path.Combine(Path.GetTempPath(), "LUA Programs")))
    End Sub

    <Fact>
    Public Sub CancellingThePickerCopiesNothing()
        Answer(Click("Cancel"))
        SendAll()

        Assert.False(Directory.Exists(Path.Combine(Path.GetPathRoot(Folder), "PSP")))
        Assert.False(Directory.Exists(Path.Combine(Path.GetTempPath(), "LUA Programs")))
    End Sub
End Class
