' Stand-in for Enigma_IDE64, the outside licence protection that the program calls for its registration
' and trial checks. No registry serves it and it is not rebuilt here: this stand-in always refuses.
' Every check answers not registered / not protected, the trial has 0 days, protected strings come back
' empty, and nothing throws (the program treats an exception in its registration check as registered).
Public NotInheritable Class Enigma_IDE64

    Private Sub New()
    End Sub

    Public Shared Function EP_RegCheckAndSaveKey(name As String, key As String) As Boolean
        Return False
    End Function

    Public Shared Function EP_RegCheckKey(name As String, key As String) As Boolean
        Return False
    End Function

    Public Shared Function EP_RegLoadKey(ByRef name As String, ByRef key As String) As Boolean
        Return False
    End Function

    Public Shared Function EP_CheckupIsProtected() As Boolean
        Return False
    End Function

    Public Shared Function EP_TrialDaysTotal() As Integer
        Return 0
    End Function

    Public Shared Function EP_TrialDaysLeft() As Integer
        Return 0
    End Function

    Public Shared Function EP_ProtectedStringByKeyAsAnsiString(key As String) As String
        Return ""
    End Function

End Class
