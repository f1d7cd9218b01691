Namespace ___codefort
''' <summary>
''' The program's own strings are kept hidden behind this class. It hands each text back
''' unchanged: keys, paths and captions stay the hidden text.
''' </summary>
Friend NotInheritable Class StringDecoder

    Public Shared Function aud(ByVal text As String) As String
        Return text
    End Function

    Public Shared Function Decode(ByVal text As String) As String
        Return text
    End Function

End Class
End Namespace
