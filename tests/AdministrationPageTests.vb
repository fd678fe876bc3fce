''' <summary>
''' The administration page's jobs, through the running page, each with its state set in the
''' database first.
''' </summary>
<TestFixture>
Public Class AdministrationPageTests

    ''' <summary>
    ''' AssertDisabled compares these texts with the title attribute of a disabled node, so any
    ''' change to the page's wording must be made here too.
    ''' </summary>
    Private Const MissingRole As String = "You do not have the correct Security Administrator role to access this menu"
    Private Const Expired As String = "Your subscription to this module has expired, preventing access to these menus"
    Private Const PortalWizard As String = "You must click on Password Reset Portal Administration and complete the initial Setup Wizard"
    Private Const RemoteSiteWizard As String = "You must click on Remote Site Administration and complete the initial Setup Wizard"

    ''' <summary>
    ''' Each name is both the Value of a portal node and a role name, so signing in with all of them
    ''' passes the role check and leaves only the module's gating to disable the nodes.
    ''' </summary>
    Private ReadOnly PortalNodes As String() = {"PR Active Directory Domains", "PR Auditing", "PR Auditing Graphs", "PR Privileged Account Credentials",
        "PR Reporting", "PR Security Groups", "PR System Settings", "PR User Account Management", "PR Verification Policies"}

    Private Page As PageClient

    <SetUp>
    Public Sub SetUp()
        ' Empties the three tables the page reads, so each test starts with no settings, no saved
        ' branch states and no portal audit rows; the new PageClient has an empty cookie jar and
        ' so no session.
        PageClient.ExecuteSQL("DELETE FROM SystemSettings; DELETE FROM AdminTreeViewStatus; DELETE FROM PasswordResetAuditing")
        Page = New PageClient
    End Sub

    Private Shared Sub SetSetting(ByVal Name As String, ByVal Value As String)
        PageClient.ExecuteSQL("INSERT INTO SystemSettings (Name, Value) VALUES (@p0, @p1)", Name, Value)
    End Sub

    ''' <summary>
    ''' rtMinus is the toggle class of an expanded node with children; a node without children
    ''' renders no toggle and never matches.
    ''' </summary>
    Private Shared Function IsExpanded(ByVal Html As String, ByVal Branch As String) As Boolean
        Return Regex.IsMatch(Html, "<li data-value=""" & Branch & """[^>]*><span class=""rtMinus""")
    End Function

    Private Shared Sub AssertDisabled(ByVal Html As String, ByVal Value As String, ByVal ToolTip As String)
        ' An empty Tag, when no node has that Value, fails both checks; the Value is the failure
        ' message so it names the node.
        Dim Tag As String = PageClient.NodeTag(Html, Value)
        StringAssert.Contains("disabled=""disabled""", Tag, Value)
        StringAssert.Contains("title=""" & ToolTip & """", Tag, Value)
    End Sub

    <Test>
    Public Sub OpensTheTreeForASignedInAdministrator()
        SetSetting("CustomCSS", "body { margin: 0; }")
        Page.SignIn("alice", "PS Auditing,PS Reporting")

        Dim Html As String = Page.GetHtml(PageClient.PagePath)

        ' The page is expected to render 45 nodes, each as one li start tag.
        Dim Tags As List(Of String) = Regex.Matches(Html, "<li [^>]*>").Cast(Of Match).Select(Function(Item) Item.Value).ToList()
        Assert.AreEqual(45, Tags.Count)
        For Each Tag As String In Tags
            Dim Value As String = Regex.Match(Tag, "data-value=""([^""]*)""").Groups(1).Value
            ' Only the three branch roots, valued 1 to 3, and the two nodes whose roles alice
            ' holds stay enabled, and with no SelectNode in the query node 1 alone is selected.
            Dim Enabled As Boolean = {"1", "2", "3", "PS Auditing", "PS Reporting"}.Contains(Value)
            Assert.AreEqual(Enabled, Tag.Contains("disabled=") = False, Value)
            Assert.AreEqual(Value = "1", Tag.Contains("rtSelected"), Value)
        Next
        ' Cutting the page at </head> checks that the CustomCSS style element is written into the
        ' head, not merely somewhere in the body.
        StringAssert.Contains("<style type=""text/css"">body { margin: 0; }</style>", Html.Substring(0, Html.IndexOf("</head>")))
    End Sub

    <Test>
    Public Sub SendsAVisitorWithNoSessionToSignInAndBack()
        ' With no SignIn the session holds no UserID, so the page answers 302 toward the sign-in
        ' handler instead of rendering.
        Dim Response As HttpResponseMessage = Page.GetPage(PageClient.PagePath)
        Assert.AreEqual(Net.HttpStatusCode.Found, Response.StatusCode)
        Dim SignInUrl As String = Response.Headers.Location.OriginalString
        StringAssert.StartsWith("/signin.aspx?ReturnUrl=", SignInUrl)

        ' SignInUrl already carries the encoded ReturnUrl, so the handler redirects back to
        ' exactly PagePath.
        Response = Page.GetPage(SignInUrl & "&UserID=alice&Roles=PS%20Auditing")

        Assert.AreEqual(PageClient.PagePath, Response.Headers.Location.OriginalString)
        ' GetHtml asserts 200, proving the session now holds the user.
        Page.GetHtml(PageClient.PagePath)
    End Sub

    <Test>
    Public Sub SignInWithNoUserIdStoresNothing()
        ' With UserID empty the handler only writes its form, so the next page request still
        ' redirects.
        StringAssert.Contains("No user id given", Page.GetHtml("/signin.aspx?Roles=PS%20Auditing"))
        Assert.AreEqual(Net.HttpStatusCode.Found, Page.GetPage(PageClient.PagePath).StatusCode)
    End Sub

    <Test>
    Public Sub DisablesMenuNodesWhoseRoleTheUserLacks()
        Page.SignIn("alice", "PS Auditing")

        Dim Html As String = Page.GetHtml(PageClient.PagePath)

        ' Role matching is exact, so holding PS Auditing does not grant PS Auditing Graphs: that
        ' node is disabled, greyed and italic, while PS Auditing stays enabled.
        AssertDisabled(Html, "PS Auditing Graphs", MissingRole)
        StringAssert.Contains("style=""color:DarkGray;font-style:italic;""", PageClient.NodeTag(Html, "PS Auditing Graphs"))
        Assert.IsFalse(PageClient.NodeTag(Html, "PS Auditing").Contains("disabled="))
    End Sub

    <Test>
    Public Sub ReloadKeepsTheMissingRoleToolTip()
        ' An empty Roles string splits into one empty name that matches no node, so every
        ' role-gated node is disabled; the second load checks the tooltip is written again on a
        ' repeat request.
        Page.SignIn("alice", "")
        Page.GetHtml(PageClient.PagePath)

        AssertDisabled(Page.GetHtml(PageClient.PagePath), "PS Auditing", MissingRole)
    End Sub

    <Test>
    Public Sub SavesAndReappliesABranchState()
        Page.SignIn("alice", "")
        Dim Html As String = Page.GetHtml(PageClient.PagePath)
        ' With no saved states every branch opens; the pattern captures the target and argument of
        ' branch 2's __doPostBack call, whose quotes the page encodes as &#39;.
        Assert.IsTrue(IsExpanded(Html, "1") And IsExpanded(Html, "2") And IsExpanded(Html, "3"))
        Dim Toggle As Match = Regex.Match(Html, "<li data-value=""2""[^>]*><span class=""rtMinus"" onclick=""__doPostBack\(&#39;(.*?)&#39;,&#39;(.*?)&#39;\)")

        ' Posting that toggle collapses branch 2 and leaves branch 1 as it was.
        Html = Page.PostBack(Html, Toggle.Groups(1).Value, Toggle.Groups(2).Value).Content.ReadAsStringAsync().Result

        Assert.IsFalse(IsExpanded(Html, "2"))
        Assert.IsTrue(IsExpanded(Html, "1"))
        ' What the first load set is still there after the postback.
        AssertDisabled(Html, "PS Auditing", MissingRole)
        StringAssert.Contains("rtSelected", PageClient.NodeTag(Html, "1"))

        ' A second client has its own cookie and so a new session, so branch 2 still opening
        ' collapsed shows the state was kept in AdminTreeViewStatus rather than in view state.
        Dim LaterSession As New PageClient
        LaterSession.SignIn("alice", "")
        Assert.IsFalse(IsExpanded(LaterSession.GetHtml(PageClient.PagePath), "2"))
    End Sub

    ''' <summary>
    ''' The stub licence check refuses every key, so a kept key gives status 3 and no key gives 4;
    ''' each portal node then carries that status's tooltip and PasswordResetHome holds the number.
    ''' </summary>
    <TestCase("KEY", Expired, "3")>
    <TestCase("", PortalWizard, "4")>
    Public Sub DisablesThePortalNodesWhenExpiredOrWithoutPortalAuditing(ByVal LicenseKey As String, ByVal ToolTip As String, ByVal PasswordResetHome As String)
        If LicenseKey <> "" Then
            SetSetting("PasswordResetLicenseKey", LicenseKey)
        End If
        Page.SignIn("alice", String.Join(",", PortalNodes))

        Dim Html As String = Page.GetHtml(PageClient.PagePath)

        For Each Node As String In PortalNodes
            AssertDisabled(Html, Node, ToolTip)
        Next
        Assert.AreEqual(PasswordResetHome, PageClient.TextBoxValue(Html, "PasswordResetHome"))
    End Sub

    <Test>
    Public Sub LeavesThePortalNodesToTheRoleCheckWithPortalAuditing()
        ' One audit row makes HasAuditing true; no PasswordResetLicenseKey is kept, yet the field
        ' reads 0 and each portal node is enabled or disabled by role alone.
        PageClient.ExecuteSQL("INSERT INTO PasswordResetAuditing DEFAULT VALUES")
        Page.SignIn("alice", "PR Auditing")

        Dim Html As String = Page.GetHtml(PageClient.PagePath)

        Assert.IsFalse(PageClient.NodeTag(Html, "PR Auditing").Contains("disabled="))
        AssertDisabled(Html, "PR Reporting", MissingRole)
        Assert.AreEqual("0", PageClient.TextBoxValue(Html, "PasswordResetHome"))
    End Sub

    <Test>
    Public Sub GatesRemoteSiteLocationsByTheRemoteSiteStatus()
        ' Without RemoteSiteLicenseKey the status is 4 and the node shows the wizard tooltip; once
        ' a key is kept the stub refuses it, giving 3, yet the node becomes enabled because alice
        ' holds its role.
        Page.SignIn("alice", "RS Site Locations")

        Dim Html As String = Page.GetHtml(PageClient.PagePath)
        AssertDisabled(Html, "RS Site Locations", RemoteSiteWizard)
        Assert.AreEqual("4", PageClient.TextBoxValue(Html, "RemoteSitesHome"))

        SetSetting("RemoteSiteLicenseKey", "KEY")
        Html = Page.GetHtml(PageClient.PagePath)
        Assert.IsFalse(PageClient.NodeTag(Html, "RS Site Locations").Contains("disabled="))
        Assert.AreEqual("3", PageClient.TextBoxValue(Html, "RemoteSitesHome"))
    End Sub

    <TestCase("PRAdministration", "3")>
    <TestCase("LicenseInformation", "PS License Information")>
    Public Sub SelectsTheNodeNamedInTheQueryString(ByVal SelectNode As String, ByVal Value As String)
        Page.SignIn("alice", "")

        Dim Html As String = Page.GetHtml(PageClient.PagePath & "?SelectNode=" & SelectNode)

        StringAssert.Contains("rtSelected", PageClient.NodeTag(Html, Value))
        Assert.AreEqual(1, Regex.Matches(Html, "class=""rtSelected""").Count)
    End Sub

    <Test>
    Public Sub OpensEveryBranchForTheEmergencyAccessAccount()
        Const EmergencyAccess As String = "Passwordstate\EmergencyAccess"
        ' Collapsed states and no roles are planted for this account, yet the page opens all three
        ' branches and enables the role-gated PS nodes for it, while portal and remote site nodes
        ' keep their module gating.
        PageClient.ExecuteSQL("INSERT INTO AdminTreeViewStatus (UserID, Node, Expanded) VALUES (@p0, 1, false), (@p0, 2, false), (@p0, 3, false)", EmergencyAccess)
        Page.SignIn(EmergencyAccess, "")

        Dim Html As String = Page.GetHtml(PageClient.PagePath)

        Assert.IsTrue(IsExpanded(Html, "1") And IsExpanded(Html, "2") And IsExpanded(Html, "3"))
        Assert.IsFalse(PageClient.NodeTag(Html, "PS Auditing").Contains("disabled="))
        AssertDisabled(Html, "PR Auditing", PortalWizard)
        AssertDisabled(Html, "RS Site Locations", RemoteSiteWizard)
    End Sub

    <Test>
    Public Sub AnswersTheClientScriptsAjaxRequests()
        Page.SignIn("alice", "")
        Dim Html As String = Page.GetHtml(PageClient.PagePath & "?SelectNode=PRAdministration")

        ' RefreshAdminTree redraws the tree with node 1 selected again, dropping the selection of
        ' branch 3 that the first load made from the query string.
        Dim Refreshed As String = Page.PostBack(Html, "RadAjaxManager1", "RefreshAdminTree").Content.ReadAsStringAsync().Result
        StringAssert.Contains("rtSelected", PageClient.NodeTag(Refreshed, "1"))
        Assert.IsFalse(PageClient.NodeTag(Refreshed, "3").Contains("rtSelected"))

        ' The other two arguments answer with a redirect that reloads the page on a named node
        ' rather than rendering.
        Assert.AreEqual(PageClient.PagePath & "?SelectNode=LicenseInformation", Page.PostBack(Html, "RadAjaxManager1", "Refresh_Licenses").Headers.Location.OriginalString)
        Assert.AreEqual(PageClient.PagePath & "?SelectNode=PRAdministration", Page.PostBack(Html, "RadAjaxManager1", "RefreshPR_Administration").Headers.Location.OriginalString)
    End Sub

    <Test>
    Public Sub WritesTheClientScriptWithTheControlsClientIds()
        Page.SignIn("alice", "")

        Dim Html As String = Page.GetHtml(PageClient.PagePath)

        For Each Expected As String In {"function RefreshAdminTree() {", "var ajaxManager = $find(""RadAjaxManager1"");",
                "function highlightNodes(nodesToHighlight) {", "function RefreshSelectNode(SelectNode) {",
                "$find(""RadAjaxManager1"").ajaxRequest(""RefreshPR_Administration"");", "$find(""RadAjaxManager1"").ajaxRequest(""Refresh_Licenses"");",
                "function onNodeClicking(sender, args) {", "data-onclientnodeclicking=""onNodeClicking"""}
            StringAssert.Contains(Expected, Html)
        Next
        ' The tree is looked up by its server id three times in the script, and the last check
        ' requires the script block to close the head.
        Assert.AreEqual(3, Regex.Matches(Html, "\$find\(""RadTreeView1""\)").Count)
        StringAssert.EndsWith("</script>", Html.Substring(0, Html.IndexOf("</head>")).TrimEnd())
    End Sub

End Class
