' Stand-in for the program's hidden strings: it decodes nothing and returns the id itself in
' brackets, so GetString(581678999) gives "[581678999]".
Friend Module ResourceText

    Friend Function GetString(ByVal id As Integer) As String
        Return "[" & id & "]"
    End Function

End Module
