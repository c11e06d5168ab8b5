' Stand-in for the obfuscator's string table: the program's hidden strings stay hidden, so
' every key answers an empty string (see README).
Module Module1
    Function bc(Of T)(key As UInteger) As T
        Return CType(CObj(""), T)
    End Function
    Function bd(Of T)(key As UInteger) As T
        Return CType(CObj(""), T)
    End Function
    Function be(Of T)(key As UInteger) As T
        Return CType(CObj(""), T)
    End Function
    Function bf(Of T)(key As UInteger) As T
        Return CType(CObj(""), T)
    End Function
    Function bg(Of T)(key As UInteger) As T
        Return CType(CObj(""), T)
    End Function
End Module
