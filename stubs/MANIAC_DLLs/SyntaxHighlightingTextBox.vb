' Stand-in for the MANIAC_DLLs syntax highlighting text box library, which no package registry
' serves. Written from what notepad and codeViewer call: a RichTextBox that, whenever its text
' changes, colours every match of its highlight descriptors. Mono's RichTextBox lays out a line
' that mixes fonts wrongly (characters overlap), so the text keeps the box's own font and only
' the descriptor's colour is applied.
Namespace SyntaxHighlightingTextBox

    Public Enum DescriptorType
        Word
        Pattern
        [Single]
        Pair
    End Enum

    Public Enum DescriptorRecognition
        CaseInsensitive
        CaseSensitive
        Word
        Symbol
    End Enum

    Public Class HighlightDescriptor
        Public ReadOnly Token As String
        Public ReadOnly CloseToken As String
        Public ReadOnly Color As Color
        Public ReadOnly DescriptorType As DescriptorType
        Public ReadOnly DescriptorRecognition As DescriptorRecognition

        ''' <summary>A Word or Single descriptor. The font goes unused (see the top of this file); the last argument marks words for auto-complete, which this stand-in does not offer.</summary>
        Public Sub New(ByVal token As String, ByVal color As Color, ByVal font As Font, ByVal descriptorType As DescriptorType, ByVal descriptorRecognition As DescriptorRecognition, ByVal useForAutoComplete As Boolean)
            Me.New(token, Nothing, color, font, descriptorType, descriptorRecognition, useForAutoComplete)
        End Sub

        ''' <summary>A Pattern or Pair descriptor, coloured from token through closeToken.</summary>
        Public Sub New(ByVal token As String, ByVal closeToken As String, ByVal color As Color, ByVal font As Font, ByVal descriptorType As DescriptorType, ByVal descriptorRecognition As DescriptorRecognition, ByVal useForAutoComplete As Boolean)
            Me.Token = token
            Me.CloseToken = closeToken
            Me.Color = color
            Me.DescriptorType = descriptorType
            Me.DescriptorRecognition = descriptorRecognition
        End Sub
    End Class

    Public Class SyntaxHighlightingTextBox
        Inherits RichTextBox

        Public Property CaseSensitive As Boolean
        Public Property FilterAutoComplete As Boolean
        Public Property MaxUndoRedoSteps As Integer
        Public ReadOnly Property Seperators As New List(Of Char)
        Public ReadOnly Property HighlightDescriptors As New List(Of HighlightDescriptor)

        Private highlighting As Boolean

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not highlighting Then
                highlighting = True
                Try
                    Highlight()
                Finally
                    highlighting = False
                End Try
            End If
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>Colours the whole text again, descriptors in the order they were added, and puts the caret and selection back.</summary>
        Private Sub Highlight()
            Dim text As String = Me.Text
            Dim selStart As Integer = SelectionStart
            Dim selLength As Integer = SelectionLength
            ColourRange(0, text.Length, ForeColor)
            For Each descriptor As HighlightDescriptor In HighlightDescriptors
                If String.IsNullOrEmpty(descriptor.Token) Then Continue For
                Dim comparison As StringComparison = StringComparison.OrdinalIgnoreCase
                Select Case descriptor.DescriptorRecognition
                    Case DescriptorRecognition.CaseSensitive
                        comparison = StringComparison.Ordinal
                    Case DescriptorRecognition.Word, DescriptorRecognition.Symbol
                        If CaseSensitive Then comparison = StringComparison.Ordinal
                End Select
                Dim start As Integer = text.IndexOf(descriptor.Token, comparison)
                While start >= 0
                    Dim finish As Integer = start + descriptor.Token.Length
                    If descriptor.DescriptorType = DescriptorType.Pattern OrElse descriptor.DescriptorType = DescriptorType.Pair Then
                        Dim close As Integer = -1
                        If Not String.IsNullOrEmpty(descriptor.CloseToken) Then close = text.IndexOf(descriptor.CloseToken, finish, comparison)
                        finish = If(close < 0, text.Length, close + descriptor.CloseToken.Length)
                        ColourRange(start, finish - start, descriptor.Color)
                    ElseIf IsBoundary(text, start - 1) AndAlso IsBoundary(text, finish) Then
                        ColourRange(start, finish - start, descriptor.Color)
                    End If
                    start = If(finish < text.Length, text.IndexOf(descriptor.Token, finish, comparison), -1)
                End While
            Next
            [Select](selStart, selLength)
        End Sub

        ''' <summary>Whether the character at index ends a word: a separator, a line break or outside the text.</summary>
        Private Function IsBoundary(ByVal text As String, ByVal index As Integer) As Boolean
            If index < 0 OrElse index >= text.Length Then Return True
            Dim c As Char = text(index)
            Return c = vbCr OrElse c = vbLf OrElse Seperators.Contains(c)
        End Function

        Private Sub ColourRange(ByVal start As Integer, ByVal length As Integer, ByVal color As Color)
            [Select](start, length)
            SelectionColor = color
        End Sub
    End Class
End Namespace
