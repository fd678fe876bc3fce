Imports Npgsql

Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' With no signed-in user, sends the browser to sign in and then back to ReturnPath.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(ByVal ReturnPath As String)

            If HttpContext.Current.Session("UserID") Is Nothing Then
                HttpContext.Current.Response.Redirect("~/signin.aspx?ReturnUrl=" & HttpUtility.UrlEncode(ReturnPath))
            End If

        End Sub

        ''' <summary>
        ''' The style element for the custom styling kept in the settings; nothing when none is kept.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String

            Dim CSS As String = QuerySystemSetting("CustomCSS")

            If CSS = "" Then
                Return ""
            End If

            Return "<style type=""text/css"">" & CSS & "</style>"

        End Function

        ''' <summary>
        ''' A value from the SystemSettings table; "" when none is kept.
        ''' </summary>
        Friend Shared Function QuerySystemSetting(ByVal Name As String) As String

            Dim dt As New DataTable
            dt = QueryDataTable("SELECT Value FROM SystemSettings WHERE Name = @p0", Name)

            If dt.Rows.Count = 0 Then
                Return ""
            End If

            Return dt.Rows(0)("Value").ToString

        End Function

        ''' <summary>
        ''' Runs SQL against the database named by the "Database" connection string, with the
        ''' Parameters as @p0, @p1 and so on, and returns what it reads.
        ''' </summary>
        Friend Shared Function QueryDataTable(ByVal SQL As String, ByVal ParamArray Parameters() As Object) As DataTable

            Dim dt As New DataTable

            Using Connection As New NpgsqlConnection(Configuration.WebConfigurationManager.ConnectionStrings("Database").ConnectionString)
                Using Command As New NpgsqlCommand(SQL, Connection)
                    For i As Integer = 0 To Parameters.Length - 1
                        Command.Parameters.AddWithValue("p" & i, Parameters(i))
                    Next
                    Connection.Open()
                    dt.Load(Command.ExecuteReader())
                End Using
            End Using

            Return dt

        End Function

    End Class

End Namespace
