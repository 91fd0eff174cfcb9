' A Windows Forms editor window that shows Lua-style script text with syntax highlighting and
' saves it back to disk. Load sets up the highlighting text box and, when FileOpen holds a path,
' reads that file into it. Text is then typed, appended from dropped files or dropped script
' names, or appended as generated lines by the Add Image, Add Sound and Add Color menu items.
' Every edit puts a "* " prefix on the window title. Save writes the text to FileOpen and removes
' the prefix. FileOpen must be set before the form loads for a file to appear, and Save always
' writes to whatever path it holds.
Imports MANIAC_DLLs.SyntaxHighlightingTextBox

Public Class codeViewer
    ''' <summary>
    ''' Path of the file being edited. It is read once in Load and again by each Save. An empty
    ''' value means Load shows an empty box.
    ''' </summary>
    Public FileOpen As String = ""
    ''' <summary>
    ''' Captured when the form is constructed, so a later change of the process working directory
    ''' does not move the Scripts folder used by text drops.
    ''' </summary>
    Dim currdir As String = IO.Directory.GetCurrentDirectory()
    Dim lastSaved As String
    ''' <summary>
    ''' Separator placed before every chunk of appended text. Appended content therefore always
    ''' starts on a new line, and the box begins with a blank first line when it was empty.
    ''' </summary>
    Dim newLine As String = vbCrLf
    ''' <summary>
    ''' Appends the text of each dropped path in drop order, each one preceded by newLine. For
    ''' example, dropping files A and B onto a box holding X gives X, newline, A's text, newline,
    ''' B's text. Paths that are not existing files, such as folders, are skipped. The text box's
    ''' own drop handler also delegates here.
    ''' </summary>
    Private Sub codeViewer_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Dim files() As String
        ' Only a file drop carries this string array of full paths.
        files = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        For i As Integer = 0 To files.Length - 1
            If IO.File.Exists(files(i)) Then
                TextBox1.Text &= Me.newLine & System.IO.File.ReadAllText(files(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every descriptor takes its font from TextBox3. The string delimiter is read from TextBox2's
    ''' text at this moment, so editing TextBox2 afterwards does not change the highlighting.
    ''' </summary>
    Private Sub codeViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Dock = DockStyle.Fill
        TextBox1.AllowDrop = True
        ' Separators mark word boundaries for Word recognition. For example, "image.load" splits
        ' at the dot, so "image" is matched as a whole word and coloured.
        TextBox1.Seperators.Add(" "c)
        TextBox1.Seperators.Add("\"c)
        TextBox1.Seperators.Add(ControlChars.Tab)
        TextBox1.Seperators.Add(","c)
        TextBox1.Seperators.Add("."c)
        TextBox1.Seperators.Add("-"c)
        TextBox1.Seperators.Add("+"c)
        TextBox1.WordWrap = False
        TextBox1.FilterAutoComplete = False
        ' Single descriptors colour one whole word. Keywords are blue, literals such as false are
        ' dark red, and built-in library names further down are light sky blue.
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("elseif", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("EndIf", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("and", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("break", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("do", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))

        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("else", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("elseif", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("and", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("for", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("function", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("if", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("in", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("local", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("not", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("or", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("repeat", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("return", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("then", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("until", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("while", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("end", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))

        ' image and screen are given keyword colouring as well. They are the table names used in
        ' the lines that the Add Image menu item generates.
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("image", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("screen", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("/*", "*/", Color.DarkGreen, TextBox3.Font, DescriptorType.Pair, DescriptorRecognition.Symbol, False))  'This descriptor works in pair, specified by the const DescriptorType.Pair

        ' The opening and closing delimiter are the same text, so everything from one delimiter to
        ' the next is coloured red as a literal.
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor(TextBox2.Text, TextBox2.Text, Color.Red, TextBox3.Font, DescriptorType.Pair, DescriptorRecognition.Symbol, False))  'Starts literal string
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("false", Color.DarkRed, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("nil", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("true", Color.Blue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        'Lua related functions
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("assert", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("collectgarbage", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("dofile", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("error", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("_G", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("getfenv", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("getmetatable", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("gcinfo", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("print", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("setfenv", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("unpack", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("math", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("io", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor(":read", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor(":close", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("do", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Single, DescriptorRecognition.Word, True))
        ' A line comment opened by -- is coloured up to the closing delimiter given here, which is
        ' the end of the line.
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("--", vbLf, Color.DarkGreen, TextBox3.Font, DescriptorType.Pair, DescriptorRecognition.Symbol, False))   'Starts commentary in line

        ' Assigning Text raises TextChanged, which adds the "* " marker. Removing it right
        ' afterwards keeps a freshly opened file from appearing modified.
        If FileOpen = "" Then
        Else
            TextBox1.Text = System.IO.File.ReadAllText(FileOpen)
            Me.Text = Me.Text.Replace("* ", "")
        End If
    End Sub

    ''' <summary>
    ''' Handles drops onto the text box itself. DragEnter only allows the drop when files or text
    ''' are present.
    ''' </summary>
    Private Sub TextBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox1.DragDrop
        ' A drop that carries files appends their text, as a drop on the form does.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            codeViewer_DragDrop(sender, e)
            Exit Sub
        End If
        ' The dropped text is taken as a script name. For example, "intro" resolves to
        ' currdir\Scripts\intro.sc. A name with no such file adds nothing.
        Dim file As String = e.Data.GetData(DataFormats.Text).ToString()

        ' The script name is used exactly as dropped, with no trimming. Text containing a path
        ' separator therefore resolves relative to the Scripts folder.
        Dim fileLocation As String = Me.currdir & "\Scripts\" & file & ".sc"
        If Not IO.File.Exists(fileLocation) Then Exit Sub
        Dim contents As String = System.IO.File.ReadAllText(fileLocation)
        TextBox1.Text = TextBox1.Text & Me.newLine & "/* Script Editor Code */" & Me.newLine & "/* " & file & " */" & Me.newLine & contents
    End Sub

    Private Sub AddSpriteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSpriteToolStripMenuItem.Click
        ' The dialog's return value is ignored here. The chosen file is handled in the FileOk
        ' event, which WinForms raises only when the user confirms a file.
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Dim selectedfile As String = OpenFileDialog1.FileName
        ' Backslashes are doubled so the path stays intact inside a Lua string literal. For
        ' example, C:\img\a.png becomes "C:\\img\\a.png". The variable name is always pic1, so
        ' adding a second image produces a second assignment to the same name.
        TextBox1.Text = TextBox1.Text & newLine & "pic1 = image.load(""" & selectedfile.Replace("\", "\\") & """)"
    End Sub

    Private Sub AddSoundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSoundToolStripMenuItem.Click
        ' As with Add Image, cancelling the dialog adds nothing.
        Dim soundDialog As New OpenFileDialog
        ' A new dialog is created on each click, so it does not remember the previous folder or
        ' file name the way the designer's OpenFileDialog1 can.
        soundDialog.Title = "Add Sound"
        If soundDialog.ShowDialog() = DialogResult.OK Then
            ' Path escaping matches the image case. The variable is always sound1.
            TextBox1.Text = TextBox1.Text & newLine & "sound1 = sound.load(""" & soundDialog.FileName.Replace("\", "\\") & """)"
        End If
    End Sub

    Private Sub TextBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox1.DragEnter
        ' Unless Effect is set to something other than None, WinForms never raises DragDrop on the
        ' text box. Move is granted only to files or text.
        If e.Data.GetDataPresent(DataFormats.FileDrop) OrElse e.Data.GetDataPresent(DataFormats.Text) Then e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Fires on every change, including the text that is appended programmatically by the menu
    ''' items and drops.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' The title prefix "* " marks unsaved edits, and the Contains check keeps it from stacking
        ' on each keystroke. Load clears the marker that setting the opened file's text adds.
        If Me.Text.Contains("*") Then
        Else
            Me.Text = "* " & Me.Text
        End If

    End Sub

    ''' <summary>
    ''' The title marker is removed only after WriteAllText succeeds. A failed write leaves it in
    ''' place, so the edits still show as unsaved.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Try
            ' Overwrites the whole file with the current text, or creates the file if it does not
            ' exist.
            IO.File.WriteAllText(Me.FileOpen, Me.TextBox1.Text)
            Me.lastSaved = Me.TextBox1.Text
            Me.Text = Me.Text.Replace("* ", "")
            ' Uses the default instance of Form1 to report the save in its status bar.
            Form1.ToolStripStatusLabel1.Text = "Saved " & Me.FileOpen

        Catch ex As Exception
            ' Any exception from the write, such as an invalid or empty path or a denied access,
            ' ends up here instead of propagating out of the handler.
            MsgBox("An error writing to the file has occured! Please ensure you have to correct permission to write to this directory." & Me.newLine & Me.newLine & "Details: " & ex.Message, MsgBoxStyle.Exclamation, "Error!")
        End Try
    End Sub

    Private Sub AddColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddColorToolStripMenuItem.Click
        Dim mycolordialog1 As New ColorDialog
        If mycolordialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Only the red, green and blue components are emitted, so the alpha channel is dropped.
        ' For example, a colour named Red with components 255, 0, 0 produces "Red = Color.new(255,
        ' 0, 0)". The left-hand name comes directly from Color.Name.
        Dim result As String = mycolordialog1.Color.Name & " = Color.new(" & mycolordialog1.Color.R & ", " & mycolordialog1.Color.G & ", " & mycolordialog1.Color.B & ")"
        TextBox1.Text = TextBox1.Text & newLine & result
    End Sub
End Class
