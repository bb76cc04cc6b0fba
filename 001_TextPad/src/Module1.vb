''' <summary>
''' Returns the text after a path's last backslash by walking backward from the end; a string
''' without any backslash comes back whole.
''' </summary>
Module Module1

    Public Function GetFileNameNoPath(ByVal fname As String) As String
        Dim FoundBackslash As Boolean = False
        Dim I As Integer
        Dim fn As String
        Dim f As String = ""
        Dim t As Integer
        t = fname.Length()
        If t = 0 Then Return ""
        I = t - 1
        While I >= 0 And FoundBackslash = False
            fn = fname.Substring(I, 1)
            If fn <> "\" Then
                ' Prepending keeps the characters in order: "C:\a\b.txt" yields "b.txt".
                f = fn & f
                I = I - 1
            Else
                FoundBackslash = True
            End If
        End While
        Return f
    End Function

End Module
