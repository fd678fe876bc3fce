''' <summary>
''' Drives the page over HTTP as a browser does: one session cookie, redirects not followed. The
''' site's address and the database's connection string come from SITE_URL and DB_CONNECTION.
''' </summary>
Public Class PageClient

    Public Const PagePath As String = "/navigation/administration.aspx"

    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New Net.CookieContainer})

    Public Shared Sub ExecuteSQL(ByVal SQL As String, ByVal ParamArray Parameters() As Object)
        Using Connection As New Npgsql.NpgsqlConnection(Environment.GetEnvironmentVariable("DB_CONNECTION"))
            Using Command As New Npgsql.NpgsqlCommand(SQL, Connection)
                For i As Integer = 0 To Parameters.Length - 1
                    Command.Parameters.AddWithValue("p" & i, Parameters(i))
                Next
                Connection.Open()
                Command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function GetPage(ByVal PathAndQuery As String) As HttpResponseMessage
        Return Client.GetAsync(Environment.GetEnvironmentVariable("SITE_URL") & PathAndQuery).Result
    End Function

    Public Function GetHtml(ByVal PathAndQuery As String) As String
        Dim Response As HttpResponseMessage = GetPage(PathAndQuery)
        Assert.AreEqual(Net.HttpStatusCode.OK, Response.StatusCode)
        Return Response.Content.ReadAsStringAsync().Result
    End Function

    Public Sub SignIn(ByVal UserID As String, ByVal Roles As String)
        Assert.AreEqual(Net.HttpStatusCode.Found, GetPage("/signin.aspx?UserID=" & Uri.EscapeDataString(UserID) & "&Roles=" & Uri.EscapeDataString(Roles)).StatusCode)
    End Sub

    ''' <summary>
    ''' Posts the page's form back as __doPostBack(Target, Argument) does.
    ''' </summary>
    Public Function PostBack(ByVal Html As String, ByVal Target As String, ByVal Argument As String) As HttpResponseMessage
        Dim Fields As New Dictionary(Of String, String)
        For Each Input As Match In Regex.Matches(Html, "<input [^>]*>")
            Fields(Regex.Match(Input.Value, "name=""([^""]*)""").Groups(1).Value) = Net.WebUtility.HtmlDecode(Regex.Match(Input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        Fields("__EVENTTARGET") = Target
        Fields("__EVENTARGUMENT") = Argument
        Return Client.PostAsync(Environment.GetEnvironmentVariable("SITE_URL") & PagePath, New FormUrlEncodedContent(Fields)).Result
    End Function

    ''' <summary>
    ''' The start tag of the tree node whose Value is given, with its state as attributes.
    ''' </summary>
    Public Shared Function NodeTag(ByVal Html As String, ByVal Value As String) As String
        Return Regex.Match(Html, "<li [^>]*data-value=""" & Regex.Escape(Net.WebUtility.HtmlEncode(Value)) & """[^>]*>").Value
    End Function

    ''' <summary>
    ''' The value of one of the page's hidden status TextBoxes.
    ''' </summary>
    Public Shared Function TextBoxValue(ByVal Html As String, ByVal Name As String) As String
        Dim Tag As String = Regex.Match(Html, "<input [^>]*name=""" & Name & """[^>]*>").Value
        Return Regex.Match(Tag, "value=""([^""]*)""").Groups(1).Value
    End Function

End Class
