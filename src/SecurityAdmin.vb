Namespace Passwordstate

    Public Class SecurityAdmin

        ''' <summary>
        ''' True when Roles, the role names the sign-in stored for the session, hold RoleName exactly.
        ''' </summary>
        Public Shared Function QueryIfSecurityAdminRole(ByVal RoleName As String, ByVal Roles As String()) As Boolean

            Return Array.IndexOf(Roles, RoleName) >= 0

        End Function

        ''' <summary>
        ''' The signed-in user's saved branch states: columns Node and Expanded.
        ''' </summary>
        Public Shared Function QueryAdminTreeViewStatus() As DataTable

            Return Common.QueryDataTable("SELECT Node AS ""Node"", Expanded AS ""Expanded"" FROM AdminTreeViewStatus WHERE UserID = @p0", HttpContext.Current.Session("UserID"))

        End Function

        ''' <summary>
        ''' Writes or replaces the signed-in user's state for one branch.
        ''' </summary>
        Public Shared Sub UpdateTreeViewExpandStatus(ByVal Node As Integer, ByVal Expanded As Boolean)

            Call Common.QueryDataTable("INSERT INTO AdminTreeViewStatus (UserID, Node, Expanded) VALUES (@p0, @p1, @p2) " &
                "ON CONFLICT (UserID, Node) DO UPDATE SET Expanded = @p2", HttpContext.Current.Session("UserID"), Node, Expanded)

        End Sub

    End Class

End Namespace
