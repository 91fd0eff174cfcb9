' Collects dropped file and folder paths in ListBox1, copies the selected ones into a temporary
' staging folder, then copies that folder's contents into PSP\GAME\LUA_GAME_MAKER under a folder
' the user picks. Button1_Click does the staging, calling the recursive CopyFiles for folders, and
' then hands over to MakeZip. MakeZip calls Clean on each of its return paths, and the form's Load
' calls it too, so a new run starts from an empty staging folder.
Imports System.IO

Public Class compiler
    Dim currdir As String = Directory.GetCurrentDirectory
    Private Sub ListBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragDrop
        ' Dropped folders arrive as plain paths just like files, so Button1_Click must test each
        ' entry; dropping the same path twice adds it twice.
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        For i = 0 To files.Length - 1
            ListBox1.Items.Add(files(i))
        Next
    End Sub

    Private Sub ListBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragEnter
        ' The DragDrop event only fires once an effect other than None is set here, for files alone.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Directory.Exists(My.Computer.FileSystem.SpecialDirectories.Temp + "\LUA Programs\") Then ' if the temp dir exists, do
        Else
            Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp + "\LUA Programs\") ' create a new directory if it already doesn't exist.
        End If
        ' Only selected rows are staged; with no selection MakeZip still runs and creates an empty
        ' game folder.
        For Each i As Integer In ListBox1.SelectedIndices '  we want to check each item if it is a file or a folder
            If Directory.Exists(ListBox1.Items(i)) Then
                Dim folderFrom As String = ListBox1.Items(i)
                Dim FolderTo As String = My.Computer.FileSystem.SpecialDirectories.Temp + "\LUA Programs\"
                Dim Folder As DirectoryInfo = New DirectoryInfo(ListBox1.Items(i))
                ' A folder keeps its own name inside staging, e.g. C:\games\demo becomes LUA
                ' Programs\demo; it is created here because CopyFiles does not create its target.
                Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp + "\LUA Programs\" + Folder.Name)
                CopyFiles(folderFrom, FolderTo + Folder.Name)
            Else
                If File.Exists(ListBox1.Items(i)) Then
                    ' Single files go to the staging root with overwrite on, so of two selected
                    ' files with the same name the later one wins.
                    File.Copy(ListBox1.Items(i), My.Computer.FileSystem.SpecialDirectories.Temp + "\LUA Programs\" + New FileInfo(ListBox1.Items(i)).Name, True)
                End If
            End If
        Next
        MakeZip()
    End Sub
    ''' <summary>
    ''' Copies this level's files first, then creates each subfolder in the target and recurses into
    ''' it, so FolderTo must already exist.
    ''' </summary>
    Private Sub CopyFiles(ByVal FolderFrom As String, ByVal FolderTo As String)
        Dim index As Integer

        Dim targetFiles(), targetFolders() As String
        targetFiles = Directory.GetFiles(FolderFrom)
        targetFolders = Directory.GetDirectories(FolderFrom)
        ' For an empty folder the bounds are 0 to -1 and the loop runs zero times.
        For index = targetFiles.GetLowerBound(0) To targetFiles.GetUpperBound(0)
            File.Copy(targetFiles(index), FolderTo + "\" + New FileInfo(targetFiles(index)).Name, True)
        Next
        For index = targetFolders.GetLowerBound(0) To targetFolders.GetUpperBound(0)
            Dim currFolderName As String = New DirectoryInfo(targetFolders(index)).Name
            Dim currFolder As New DirectoryInfo(FolderTo + "\" + currFolderName)
            currFolder.Create()
            CopyFiles(FolderFrom + "\" + currFolderName, currFolder.FullName)
        Next
    End Sub
    Private Sub MakeZip()
        Dim location As String
        Dim BrowseLocation As New FolderBrowserDialog
        ' A cancelled dialog discards the staged files without copying anything.
        If BrowseLocation.ShowDialog() <> DialogResult.OK Then
            Clean()
            Exit Sub
        End If
        location = BrowseLocation.SelectedPath
        If Directory.Exists(location + "\PSP\GAME\LUA_GAME_MAKER\") Then
            If MsgBox("There is already a game in the folder 'LUA_GAME_MAKER' on your PSP. Ovewrite?", MsgBoxStyle.YesNo, "Copy files to PSP") = MsgBoxResult.Yes Then
                ' The whole existing game folder is removed, including files that were not part of
                ' this staging.
                Directory.Delete(location + "\PSP\GAME\LUA_GAME_MAKER\", True)
            Else
                Clean()
                Exit Sub
            End If
        End If
        Directory.CreateDirectory(location + "\PSP\GAME\LUA_GAME_MAKER\")
        ' The staging folder's contents, not the folder itself, become the direct children of
        ' LUA_GAME_MAKER.
        CopyFiles(My.Computer.FileSystem.SpecialDirectories.Temp + "\LUA Programs\", location + "\PSP\GAME\LUA_GAME_MAKER\")
        Clean()
        MsgBox("Operation Complete!", MsgBoxStyle.Exclamation, "Success!")

    End Sub
    Private Sub Clean()
        If Directory.Exists(My.Computer.FileSystem.SpecialDirectories.Temp + "\LUA Programs\") Then
            Directory.Delete(My.Computer.FileSystem.SpecialDirectories.Temp + "\LUA Programs\", True)
        End If
    End Sub

    ''' <summary>
    ''' Staged files left by an earlier run are removed here so they are not copied along with the
    ''' next selection.
    ''' </summary>
    Private Sub compiler_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Clean() ' if the user cancels, clean up remainder files
    End Sub

End Class
