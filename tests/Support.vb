Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs in a new empty working folder and closes every window it opened.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly previousFolder As String = Directory.GetCurrentDirectory()

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
        ' Mono's file dialogs open on the desktop folder and stop on a message when it is missing.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Folder)
    End Sub

    ''' <summary>The program's default form instances, such as Form1.</summary>
    Friend ReadOnly Property Forms As LUA_Programmer.My.MyProject.MyForms
        Get
            Return LUA_Programmer.My.MyProject.Forms
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Dispose()
        Next
        Directory.SetCurrentDirectory(previousFolder)
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Answers the dialogs that the program shows next, in order, from inside each dialog's own loop.</summary>
    Protected Sub Answer(ByVal ParamArray answers() As Action(Of Form))
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso Not answered.Contains(f))
                If dialog Is Nothing Then Return
                answered.Add(dialog)
                If pending.Count = 1 Then timer.Stop()
                pending.Dequeue()(dialog)
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Clicks the dialog's button with this text.</summary>
    Protected Function Click(ByVal text As String) As Action(Of Form)
        Return Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Function

    ''' <summary>Picks this path in a file or folder dialog and confirms it.</summary>
    Protected Function Choose(ByVal chosen As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim owner As Object = dialog.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
                   If TypeOf owner Is FolderBrowserDialog Then
                       DirectCast(owner, FolderBrowserDialog).SelectedPath = chosen
                   Else
                       dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = chosen
                   End If
                   dialog.AcceptButton.PerformClick()
               End Sub
    End Function

    ''' <summary>Drops the data on the control, as WinForms does when the user lets go of a drag.</summary>
    Protected Sub Drop(ByVal target As Control, ByVal format As String, ByVal data As Object)
        Dim args As New DragEventArgs(New DataObject(format, data), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        GetType(Control).GetMethod("OnDragEnter", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
        If args.Effect <> DragDropEffects.None Then GetType(Control).GetMethod("OnDragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    ''' <summary>The colour of the first occurrence of the text in the box.</summary>
    Protected Function ColourOf(ByVal box As RichTextBox, ByVal text As String) As Color
        box.Select(box.Text.IndexOf(text), text.Length)
        Return box.SelectionColor
    End Function
End Class
