' Stand-in for the maker's licence check, which is not to be had here: it refuses every key.
Public Class LicenseCheck

    Public Shared Function ValidateLicenseKey(ByVal LicenseKey As String) As Boolean
        Return False
    End Function

End Class
