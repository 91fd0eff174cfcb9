' Sets up a form around a syntax-highlighting text box from the imported MANIAC_DLLs library, plus
' a menu item that closes the form. All configuration happens once, in the Load handler. There the
' editor is docked, given its word separators, and loaded with highlight descriptors for keywords,
' literals, built-in names, comment blocks and whatever delimiter TextBox2 holds. The descriptors
' take their font from TextBox3 and one pattern from TextBox2, so both controls must hold their
' values before the form loads. Later edits to those two controls do not change the highlighting
' already registered.
Imports MANIAC_DLLs.SyntaxHighlightingTextBox
Public Class notepad
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Runs once when the form is first shown, before the user can type. Every separator and
    ''' descriptor is added here, so adding a new keyword means adding one more line to this method.
    ''' </summary>
    Private Sub notepad_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Filling the form makes the editor resize with the window, which matters because word
        ' wrap is turned off below and long lines scroll horizontally.
        TextBox1.Dock = DockStyle.Fill
        TextBox1.AllowDrop = True
        ' These characters split the text into the words that Word descriptors are matched
        ' against. For example, "x.y" becomes "x" and "y" because '.' is listed. Characters not in
        ' this list, such as parentheses, do not split words.
        TextBox1.Seperators.Add(" "c)
        TextBox1.Seperators.Add("\"c)
        TextBox1.Seperators.Add(ControlChars.Tab)
        TextBox1.Seperators.Add(","c)
        TextBox1.Seperators.Add("."c)
        TextBox1.Seperators.Add("-"c)
        TextBox1.Seperators.Add("+"c)

        ' With wrapping off, each source line stays on one visual line, so the column a user sees
        ' matches the column in the script.
        TextBox1.WordWrap = False
        TextBox1.FilterAutoComplete = False

        ' Each Word descriptor colours one whole word. Because recognition is case-insensitive,
        ' "AND" and "And" are coloured the same as "and". TextBox3.Font is read at this moment for
        ' every descriptor, so the font must be set on TextBox3 beforehand.
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("and", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("break", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("do", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("else", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("elseif", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("and", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("for", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("function", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("if", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("in", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("local", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("not", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("or", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("repeat", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("return", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("then", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("until", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("while", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("end", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("image", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("screen", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))

        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("/*", "*/", Color.DarkGreen, TextBox3.Font, DescriptorType.Pattern, DescriptorRecognition.CaseSensitive, False))
        ' Uses the current text of TextBox2 as both the opening and closing token. If TextBox2
        ' holds a quote mark, for example, text between a pair of quote marks turns red. The value
        ' is copied at load time, so changing TextBox2 afterwards has no effect.
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor(TextBox2.Text, TextBox2.Text, Color.Red, TextBox3.Font, DescriptorType.Pattern, DescriptorRecognition.CaseSensitive, False))

        ' Literal values share the blue of the control keywords above and are matched the same
        ' way.
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("false", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("nil", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("true", Color.Blue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))

        ' Built-in function and library names get a lighter blue so they stand apart from
        ' keywords.
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("assert", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("collectgarbage", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("dofile", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("error", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("_G", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("getfenv", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("getmetatable", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("gcinfo", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("print", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("setfenv", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("unpack", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("math", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("io", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        ' These two entries include a leading colon, so they can only match when the colon ends up
        ' inside the same word as the name. That depends on ':' not being one of the separators
        ' added above.
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor(":read", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor(":close", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))

        TextBox1.HighlightDescriptors.Add(New HighlightDescriptor("do", Color.LightSkyBlue, TextBox3.Font, DescriptorType.Word, DescriptorRecognition.CaseInsensitive, True))
    End Sub


    ''' <summary>
    ''' Closes this form through the normal WinForms close path, which raises the form's closing
    ''' events.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
