' Stand-in for the program's hidden-string decoder. The program hides its own texts behind
' numeric ids; they stay hidden here, so every id decodes to an empty string. This file holds no
' string table and no decoding logic.
Module TextDecoder

    Public Function DecodeString(ByVal id As Integer) As String
        Return String.Empty
    End Function

    Public Function Lookup(ByVal id As Integer) As String
        Return String.Empty
    End Function

End Module
