Namespace Passwordstate.PasswordResetPortal

    ''' <summary>
    ''' Shares the module check in License with the remote site version, differing only in the
    ''' setting name it reads.
    ''' </summary>
    Public Class License

        Public Shared Function ValidateLicenseKey() As Integer

            Return Global.Passwordstate.License.ValidateModuleLicenseKey("PasswordResetLicenseKey")

        End Function

    End Class

    Public Class Audit

        ''' <summary>
        ''' True when the portal's auditing table holds a record.
        ''' </summary>
        Public Shared Function HasAuditing() As Boolean

            ' LIMIT 1 stops the read at the first row, so the count is 0 or 1 however large the
            ' table grows.
            Return Common.QueryDataTable("SELECT 1 FROM PasswordResetAuditing LIMIT 1").Rows.Count > 0

        End Function

    End Class

End Namespace
