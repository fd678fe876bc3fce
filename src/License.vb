Namespace Passwordstate

    Public Class License

        Public Shared Function ValidateRemoteSiteLicenseKey() As Integer

            Return ValidateModuleLicenseKey("RemoteSiteLicenseKey")

        End Function

        ''' <summary>
        ''' 4 when no key is kept for the module (its setup wizard not yet completed), 3 when the
        ''' licence check refuses the key kept (expired), else 0.
        ''' </summary>
        Friend Shared Function ValidateModuleLicenseKey(ByVal SettingName As String) As Integer

            Dim LicenseKey As String = Common.QuerySystemSetting(SettingName)

            If LicenseKey = "" Then
                Return 4
            End If

            If LicenseCheck.ValidateLicenseKey(LicenseKey) = False Then
                Return 3
            End If

            Return 0

        End Function

    End Class

End Namespace
