''' <summary>
''' Shifts each character code by 128, up when below 128 and down otherwise, and returns the changed
''' string.
''' </summary>
Public Class Encryption
    Public Function SimpleCrypt(ByVal Text As String) As String
        ' ===== ALL CHARACTERS USED !!! SIMPLE ALGO !!! ====================
        Dim i As Integer
        Dim Lng As Integer
        Dim charCode As Integer

        Lng = Len(Text)
        For i = 1 To Lng
            ' For example, "A" (code 65) becomes code 193, and code 200 becomes 72.
            If (Asc(Mid$(Text, i, 1)) < 128) Then
                charCode = Asc(Mid$(Text, i, 1)) + 128
            ElseIf (Asc(Mid$(Text, i, 1)) >= 128) Then
                charCode = Asc(Mid$(Text, i, 1)) - 128
            End If
            ' Text is passed ByVal, so rewriting it here leaves the caller's string unchanged.
            Mid(Text, i, 1) = Chr(charCode)
        Next
        Return Text
    End Function
End Class
