' Stand-in for the application's sign-in, which is not rebuilt here: it takes a user id and role
' names, keeps them in the session where the page reads them, and sends the browser back.
Public Class SignInHandler
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' UserID, Roles (names joined by commas) and ReturnUrl; with no user id nothing is stored.
    ''' </summary>
    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest

        Dim ReturnUrl As String = context.Request("ReturnUrl")

        If context.Request("UserID") = "" Then
            context.Response.Write("<p>No user id given: nobody is signed in.</p>" &
                "<form method=""get""><input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(ReturnUrl) & """ />" &
                "User id <input name=""UserID"" /> Roles <input name=""Roles"" /> <input type=""submit"" value=""Sign in"" /></form>")
            Exit Sub
        End If

        context.Session("UserID") = context.Request("UserID")
        context.Session("Roles") = (context.Request("Roles") & "").Split(","c)
        context.Response.Redirect(If(ReturnUrl, "~/navigation/administration.aspx"))

    End Sub

End Class
