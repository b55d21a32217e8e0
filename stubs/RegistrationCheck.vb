''' <summary>
''' Stand-in for the maker's registration check, which can't be had here. It refuses every key, so
''' no copy is ever registered through it.
''' </summary>
Module RegistrationCheck

    Public Function CheckKey(ByVal Key As String) As Boolean
        Return False
    End Function

End Module
