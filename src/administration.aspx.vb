' Builds the administration navigation tree. On the first request it greys out nodes that the
' user's security administrator roles do not cover, then greys out module nodes when the password
' reset or remote site license checks fail or auditing is unavailable, and then restores each
' top-level branch's stored expand state. DisableNode is the shared way to grey a node, and it
' picks its tooltip from Session("ValidStatus"). The two license methods set that value just
' before they disable nodes, so the role pass must run first and the license passes last for the
' license tooltips to win. Expand and collapse events save the new state and re-apply it. AJAX
' requests either reselect the top node or redirect back with a SelectNode query value, which
' Page_Load turns into a selection.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI
Imports System.Data
Imports Passwordstate

Partial Class navigation_administration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Everything here runs only on the first request; postbacks from tree events or AJAX leave the
    ''' tree to view state and to their own handlers.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Page.IsPostBack = False Then

            Call Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = Environment.NewLine & Common.ReturnCSSStyling()

            ' Lookups by display text return nothing if the node's text in the markup changes, so
            ' each of these lines depends on the exact captions.
            RadTreeView1.FindNodeByText("Passwordstate Administration").Selected = True

            ' The emergency-access account takes the Else branch: it gets no role filtering, its
            ' stored expand state is ignored, and all three branches are forced open.
            If Session("UserID") <> "Passwordstate\EmergencyAccess" Then

                ' With ValidStatus removed, a missing value matches neither 4 nor 3, so
                ' DisableNode calls made during the role pass get the role tooltip instead of a
                ' stale license message from an earlier request.
                Session.Remove("ValidStatus")
                ' The role pass runs before the license passes so that a node disabled by both
                ' ends with the license tooltip, because a later DisableNode call overwrites the
                ' earlier one.
                Call ShowHideTreeNodes()
                Call ExpandCollapseNodes()

                Call EnableDisableResetPortalTreeNodes()
                Call EnableDisableSiteLocationTreeNodes()

                ' SelectNode values arrive from the redirects in RadAjaxManager1_AjaxRequest; "3"
                ' is the Value of the password reset top node, the same number ExpandCollapseNodes
                ' stores for it.
                If Request.QueryString("SelectNode") = "PRAdministration" Then
                    RadTreeView1.FindNodeByValue("3").Selected = True
                End If

                If Request.QueryString("SelectNode") = "LicenseInformation" Then
                    RadTreeView1.FindNodeByValue("PS License Information").Selected = True
                End If

            Else
                ' The emergency account still gets the license greying; only the role checks are
                ' skipped.
                Call EnableDisableResetPortalTreeNodes()
                Call EnableDisableSiteLocationTreeNodes()

                RadTreeView1.FindNodeByText("Passwordstate Administration").Expanded = True
                RadTreeView1.FindNodeByText("Remote Site Administration").Expanded = True
                RadTreeView1.FindNodeByText("Password Reset Portal Administration").Expanded = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Each argument is tested on its own. RefreshAdminTree updates the tree in place, while the
    ''' other two restart the page as a first request so that Page_Load can apply its SelectNode
    ''' handling.
    ''' </summary>
    Protected Sub RadAjaxManager1_AjaxRequest(ByVal sender As Object, ByVal e As Telerik.Web.UI.AjaxRequestEventArgs) Handles RadAjaxManager1.AjaxRequest

        If e.Argument = "RefreshAdminTree" Then
            RadTreeView1.FindNodeByText("Passwordstate Administration").Selected = True
            ' Registers the tree as a control to refresh in this AJAX response, so the new
            ' selection reaches the browser.
            RadAjaxManager1.AjaxSettings.AddAjaxSetting(RadAjaxManager1, RadTreeView1)
        End If

        If e.Argument = "Refresh_Licenses" Then
            ' Response.Redirect ends the current response, so no later check in this handler runs
            ' after it.
            Response.Redirect("administration.aspx?SelectNode=LicenseInformation")
        End If

        If e.Argument = "RefreshPR_Administration" Then
            Response.Redirect("administration.aspx?SelectNode=PRAdministration")
        End If
    End Sub

    ''' <summary>
    ''' Defaults to expanded, so a branch with no stored row, or an empty table, shows open.
    ''' </summary>
    Public Sub ExpandCollapseNodes()

        Dim Port_Reset_Expand As Boolean = True
        Dim Remote_Sites_Expand As Boolean = True
        Dim PS_Expand As Boolean = True

        Dim dt As New DataTable

        dt = SecurityAdmin.QueryAdminTreeViewStatus

        If dt.Rows.Count = 0 Then
        Else
            ' Rows whose Node is not 1, 2 or 3 are ignored, and if a node appears twice the last
            ' row wins. For example, a single row with Node "2" and Expanded False collapses only
            ' Remote Site Administration and leaves the other two open.
            For Each dr As DataRow In dt.Rows

                If dr("Node").ToString = "1" Then
                    ' Expanded is converted implicitly to Boolean, so a DBNull value in that
                    ' column cannot convert and throws.
                    PS_Expand = dr("Expanded")
                End If

                If dr("Node").ToString = "2" Then
                    Remote_Sites_Expand = dr("Expanded")
                End If

                If dr("Node").ToString = "3" Then
                    Port_Reset_Expand = dr("Expanded")
                End If

            Next
        End If

        dt.Dispose()

        RadTreeView1.FindNodeByText("Passwordstate Administration").Expanded = PS_Expand
        RadTreeView1.FindNodeByText("Remote Site Administration").Expanded = Remote_Sites_Expand
        RadTreeView1.FindNodeByText("Password Reset Portal Administration").Expanded = Port_Reset_Expand

    End Sub

    ''' <summary>
    ''' Each role name passed here is also the Value of a tree node, and DisableNode finds the node
    ''' by that string. A new admin node therefore needs a matching block with the identical string
    ''' in both places. This pass only disables nodes and never re-enables them.
    ''' </summary>
    Public Sub ShowHideTreeNodes()

        ' The session's role list is passed as stored; what counts as holding the role is decided
        ' inside QueryIfSecurityAdminRole.
        If SecurityAdmin.QueryIfSecurityAdminRole("PS Account Discovery", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Account Discovery")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Active Directory Domains", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Active Directory Domains")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Auditing", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Auditing")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Auditing Graphs", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Auditing Graphs")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Authorized Web Servers", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Authorized Web Servers")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Backups and Upgrades", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Backups and Upgrades")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Bad Passwords", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Bad Passwords")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Browser Extension Settings", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Browser Extension Settings")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Email Notification Groups", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Email Notification Groups")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Email Templates", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Email Templates")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Emergency Access", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Emergency Access")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Encryption Keys", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Encryption Keys")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Error Console", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Error Console")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Export All Passwords", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Export All Passwords")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Host Types & Operating Systems", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Host Types & Operating Systems")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Images and Account Types", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Images and Account Types")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS License Information", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS License Information")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Menu Access", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Menu Access")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Password Folders", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Password Folders")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Password Generator Policies", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Password Generator Policies")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Password Lists", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Password Lists")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Password List Templates", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Password List Templates")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS PowerShell Scripts", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS PowerShell Scripts")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Password Strength Policies", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Password Strength Policies")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Privileged Account Credentials", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Privileged Account Credentials")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Remote Sessions", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Remote Sessions")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Reporting", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Reporting")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Security Administrators", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Security Administrators")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS Security Groups", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS Security Groups")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS System Settings", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS System Settings")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS User Accounts", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS User Accounts")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PS User Account Policies", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PS User Account Policies")
        End If


        ' The remote site branch has a single role-controlled node.
        If SecurityAdmin.QueryIfSecurityAdminRole("RS Site Locations", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("RS Site Locations")
        End If


        ' These are the nine PR-prefixed nodes that EnableDisableResetPortalTreeNodes may also
        ' disable for license or auditing reasons.
        If SecurityAdmin.QueryIfSecurityAdminRole("PR Active Directory Domains", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PR Active Directory Domains")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PR Auditing", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PR Auditing")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PR Auditing Graphs", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PR Auditing Graphs")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PR Privileged Account Credentials", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PR Privileged Account Credentials")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PR Reporting", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PR Reporting")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PR Security Groups", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PR Security Groups")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PR System Settings", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PR System Settings")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PR User Account Management", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PR User Account Management")
        End If

        If SecurityAdmin.QueryIfSecurityAdminRole("PR Verification Policies", System.Web.HttpContext.Current.Session("Roles")) = False Then
            DisableNode("PR Verification Policies")
        End If

    End Sub

    Public Sub EnableDisableResetPortalTreeNodes()

        Dim LicenseCheck As Integer
        ' A result of 3 disables all nine PR nodes with the expired tooltip. Any other result
        ' moves on to the auditing check.
        LicenseCheck = PasswordResetPortal.License.ValidateLicenseKey()

        ' DisableNode reads this to choose the tooltip, so it must be set before the DisableNode
        ' calls below. EnableDisableSiteLocationTreeNodes overwrites it, so after Page_Load it
        ' holds the remote-site status.
        Session("ValidStatus") = LicenseCheck

        ' The status codes written to this control are 0 when nothing is disabled here, 3 when the
        ' license result is 3, and 4 when auditing is unavailable.
        PasswordResetHome.Text = "0"

        If LicenseCheck = 3 Then
            DisableNode("PR Active Directory Domains")
            DisableNode("PR Auditing")
            DisableNode("PR Auditing Graphs")
            DisableNode("PR Privileged Account Credentials")
            DisableNode("PR Reporting")
            DisableNode("PR Security Groups")
            DisableNode("PR System Settings")
            DisableNode("PR User Account Management")
            DisableNode("PR Verification Policies")
            PasswordResetHome.Text = "3"
        Else
            Dim AuditingEnabled As Boolean
            AuditingEnabled = PasswordResetPortal.Audit.HasAuditing()
            ' The same nine nodes are disabled, but the tooltip follows the license result still
            ' in ValidStatus: 4 gives the setup wizard text, and any other value gives the role
            ' text.
            If AuditingEnabled = False Then
                DisableNode("PR Active Directory Domains")
                DisableNode("PR Auditing")
                DisableNode("PR Auditing Graphs")
                DisableNode("PR Privileged Account Credentials")
                DisableNode("PR Reporting")
                DisableNode("PR Security Groups")
                DisableNode("PR System Settings")
                DisableNode("PR User Account Management")
                DisableNode("PR Verification Policies")
                PasswordResetHome.Text = "4"
            End If
        End If

    End Sub

    ''' <summary>
    ''' This method runs after the password reset pass, so it overwrites ValidStatus. Its result
    ''' then decides the tooltip for the RS Site Locations node only.
    ''' </summary>
    Public Sub EnableDisableSiteLocationTreeNodes()

        Dim LicenseCheck As Integer
        LicenseCheck = License.ValidateRemoteSiteLicenseKey()

        Session("ValidStatus") = LicenseCheck

        RemoteSitesHome.Text = "0"

        ' A result of 4 disables the single RS node with the remote site setup wizard tooltip.
        If LicenseCheck = 4 Then
            DisableNode("RS Site Locations")
            RemoteSitesHome.Text = "4"
        End If

        ' A result of 3 only sets the status code; the node keeps whatever state the role pass
        ' gave it.
        If LicenseCheck = 3 Then
            RemoteSitesHome.Text = "3"
        End If

    End Sub

    ''' <summary>
    ''' NodeName must match an existing node Value, because each line repeats the lookup and would
    ''' fail on a missing node.
    ''' </summary>
    Public Sub DisableNode(ByVal NodeName As String)

        RadTreeView1.FindNodeByValue(NodeName).Enabled = False
        RadTreeView1.FindNodeByValue(NodeName).ForeColor = System.Drawing.Color.DarkGray
        RadTreeView1.FindNodeByValue(NodeName).Font.Italic = True

        ' The two tooltip branches differ only in which administration node's setup wizard they
        ' name.
        If NodeName = "RS Site Locations" Then
            ' ValidStatus holds the Integer license result, and the loose comparison against "4"
            ' and "3" matches those numbers.
            If Session("ValidStatus") = "4" Then
                RadTreeView1.FindNodeByValue(NodeName).ToolTip = "You must click on Remote Site Administration and complete the initial Setup Wizard"
            ElseIf Session("ValidStatus") = "3" Then
                RadTreeView1.FindNodeByValue(NodeName).ToolTip = "Your subscription to this module has expired, preventing access to these menus"
            Else
                RadTreeView1.FindNodeByValue(NodeName).ToolTip = "You do not have the correct Security Administrator role to access this menu"
            End If
        Else
            If Session("ValidStatus") = "4" Then
                RadTreeView1.FindNodeByValue(NodeName).ToolTip = "You must click on Password Reset Portal Administration and complete the initial Setup Wizard"
            ElseIf Session("ValidStatus") = "3" Then
                RadTreeView1.FindNodeByValue(NodeName).ToolTip = "Your subscription to this module has expired, preventing access to these menus"
            Else
                RadTreeView1.FindNodeByValue(NodeName).ToolTip = "You do not have the correct Security Administrator role to access this menu"
            End If
        End If

    End Sub

    Private Sub RadTreeView1_NodeCollapse(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadTreeNodeEventArgs) Handles RadTreeView1.NodeCollapse

        ' Saving is skipped while the session's PassiveNode flag is True, but the stored state is
        ' still re-applied below.
        If Session("PassiveNode") = False Then
            ' CInt needs a numeric node Value, and the top-level nodes' values 1 to 3 line up with
            ' the Node rows that ExpandCollapseNodes reads. e.Node.Expanded already holds the new
            ' state.
            Call SecurityAdmin.UpdateTreeViewExpandStatus(CInt(e.Node.Value), e.Node.Expanded)
        End If

        ' Re-reading the stored rows sets all three branches at once, so the tree matches what was
        ' saved and not only the node that was clicked.
        Call ExpandCollapseNodes()

    End Sub

    ''' <summary>
    ''' Mirrors the collapse handler: it saves the newly expanded state unless PassiveNode is True,
    ''' then re-applies the stored state to all three branches.
    ''' </summary>
    Private Sub RadTreeView1_NodeExpand(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadTreeNodeEventArgs) Handles RadTreeView1.NodeExpand

        If Session("PassiveNode") = False Then
            Call SecurityAdmin.UpdateTreeViewExpandStatus(CInt(e.Node.Value), e.Node.Expanded)
        End If

        Call ExpandCollapseNodes()

    End Sub

End Class
