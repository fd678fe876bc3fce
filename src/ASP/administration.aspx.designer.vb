Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI

Namespace ASP
Public Class navigation_administration_aspx
    Inherits Global.navigation_administration
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/navigation/administration.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies As String() = New String(1) {}
            dependencies(0) = "~/navigation/administration.aspx"
            dependencies(1) = "~/navigation/administration.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        __ctrl.Href = "~/App_Themes/stylesheet-8000.css"
        DirectCast(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        DirectCast(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim __ctrl As HtmlTitle = New HtmlTitle()
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllitHead() As Literal
        Dim __ctrl As Literal = New Literal()
        Me.litHead = __ctrl
        __ctrl.ID = "litHead"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadCodeBlock1() As RadCodeBlock
        Dim __ctrl As RadCodeBlock = New RadCodeBlock()
        Me.RadCodeBlock1 = __ctrl
        __ctrl.ID = "RadCodeBlock1"
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderRadCodeBlock1))
        Return __ctrl
    End Function

    Private Sub __RenderRadCodeBlock1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 0, 212, True)
        __w.Write(Me.RadTreeView1.ClientID)
        Me.WriteUTF8ResourceString(__w, 212, 70, True)
        __w.Write(Me.RadAjaxManager1.ClientID)
        __w.Write(""");" & vbCrLf & "        ajaxManager.ajaxRequest(""RefreshAdminTree"");" & vbCrLf & "        return false;" & vbCrLf & "    }" & vbCrLf & vbCrLf & "    function highlightNodes(nodesToHighlight) {" & vbCrLf & vbCrLf & "        var tree = $find(""")
        __w.Write(Me.RadTreeView1.ClientID)
        Me.WriteUTF8ResourceString(__w, 282, 284, True)
        __w.Write(Me.RadTreeView1.ClientID)
        Me.WriteUTF8ResourceString(__w, 566, 97, True)
        __w.Write(Me.RadAjaxManager1.ClientID)
        __w.Write(""").ajaxRequest(""RefreshPR_Administration"");" & vbCrLf & vbCrLf & "        if (SelectNode == 'Refresh_Licenses')" & vbCrLf & "            $find(""")
        __w.Write(Me.RadAjaxManager1.ClientID)
        Me.WriteUTF8ResourceString(__w, 663, 772, True)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As HtmlHead
        Dim __ctrl As HtmlHead = New HtmlHead("head")
        Me.Head1 = __ctrl
        __ctrl.ID = "Head1"
        Dim link As HtmlLink = Me.__BuildControl__control2()
        Dim title As HtmlTitle
        Dim headLiteral As Literal
        Dim codeBlock As RadCodeBlock
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(link)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.9.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8136.min.js""></script>" & vbCrLf))
        title = Me.__BuildControl__control3()
        __parser.AddParsedSubObject(title)
        headLiteral = Me.__BuildControllitHead()
        __parser.AddParsedSubObject(headLiteral)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & " <style type=""text/css"">" & vbCrLf & "    .highlightedNode {" & vbCrLf & "        color: white;" & vbCrLf & "        background-color: #686e70;" & vbCrLf & "    }" & vbCrLf & vbCrLf & "    div.RadTreeView {" & vbCrLf & "        line-height: 15px;" & vbCrLf & "    }" & vbCrLf & vbCrLf & "    div.RadTreeView .rtSp {" & vbCrLf & "        height: 15px;" & vbCrLf & "    }" & vbCrLf & "</style>" & vbCrLf & vbCrLf))
        codeBlock = Me.__BuildControlRadCodeBlock1()
        __parser.AddParsedSubObject(codeBlock)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadScriptManager1() As RadScriptManager
        Dim __ctrl As RadScriptManager = New RadScriptManager()
        Me.RadScriptManager1 = __ctrl
        __ctrl.ID = "RadScriptManager1"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "RadTreeView1"
        __ctrl.UpdatePanelHeight = Unit.Empty
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As AjaxUpdatedControlsCollection)
        Dim updated As AjaxUpdatedControl = Me.__BuildControl__control7()
        __ctrl.Add(updated)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As AjaxSetting
        Dim __ctrl As AjaxSetting = New AjaxSetting()
        __ctrl.AjaxControlID = "RadTreeView1"
        Me.__BuildControl__control6(__ctrl.UpdatedControls)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "RadTreeView1"
        __ctrl.UpdatePanelHeight = Unit.Empty
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As AjaxUpdatedControlsCollection)
        Dim updated As AjaxUpdatedControl = Me.__BuildControl__control10()
        __ctrl.Add(updated)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As AjaxSetting
        Dim __ctrl As AjaxSetting = New AjaxSetting()
        __ctrl.AjaxControlID = "RadAjaxManager1"
        Me.__BuildControl__control9(__ctrl.UpdatedControls)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As AjaxSettingsCollection)
        Dim treeSetting As AjaxSetting = Me.__BuildControl__control5()
        __ctrl.Add(treeSetting)
        Dim managerSetting As AjaxSetting = Me.__BuildControl__control8()
        __ctrl.Add(managerSetting)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadAjaxManager1() As RadAjaxManager
        Dim __ctrl As RadAjaxManager = New RadAjaxManager()
        Me.RadAjaxManager1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RadAjaxManager1"
        Me.__BuildControl__control4(__ctrl.AjaxSettings)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Account and Host Discovery"
        __ctrl.Value = "PS Account Discovery"
        __ctrl.ImageUrl = "~/images/black-discover-hosts-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Active Directory Domains"
        __ctrl.Value = "PS Active Directory Domains"
        __ctrl.ImageUrl = "~/images/black-active-directory-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Auditing"
        __ctrl.Value = "PS Auditing"
        __ctrl.ImageUrl = "~/images/black-auditing-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Auditing Graphs"
        __ctrl.Value = "PS Auditing Graphs"
        __ctrl.ImageUrl = "~/images/black-reporting-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Authorized Web Servers"
        __ctrl.Value = "PS Authorized Web Servers"
        __ctrl.ImageUrl = "~/images/black-web-servers-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Backups and Upgrades"
        __ctrl.Value = "PS Backups and Upgrades"
        __ctrl.ImageUrl = "~/images/black-backups-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Bad Passwords"
        __ctrl.Value = "PS Bad Passwords"
        __ctrl.ImageUrl = "~/images/black-bad-passwords-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Browser Extension Settings"
        __ctrl.Value = "PS Browser Extension Settings"
        __ctrl.ImageUrl = "~/images/black-internet-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Email Notification Groups"
        __ctrl.Value = "PS Email Notification Groups"
        __ctrl.ImageUrl = "~/images/black-notification-groups-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Email Templates"
        __ctrl.Value = "PS Email Templates"
        __ctrl.ImageUrl = "~/images/black-email-templates-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Emergency Access"
        __ctrl.Value = "PS Emergency Access"
        __ctrl.ImageUrl = "~/images/black-emergency-access-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Encryption Keys"
        __ctrl.Value = "PS Encryption Keys"
        __ctrl.ImageUrl = "~/images/black-credentials-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Error Console"
        __ctrl.Value = "PS Error Console"
        __ctrl.ImageUrl = "~/images/black-warning-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Export All Passwords"
        __ctrl.Value = "PS Export All Passwords"
        __ctrl.ImageUrl = "~/images/black-export-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Feature Access"
        __ctrl.Value = "PS Menu Access"
        __ctrl.ImageUrl = "~/images/black-feature-access-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Host Types & Operating Systems"
        __ctrl.Value = "PS Host Types & Operating Systems"
        __ctrl.ImageUrl = "~/images/black-hosts-os-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Images and Account Types"
        __ctrl.Value = "PS Images and Account Types"
        __ctrl.ImageUrl = "~/images/black-custom-images-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "License Information"
        __ctrl.Value = "PS License Information"
        __ctrl.ImageUrl = "~/images/black-licensing-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Password Folders"
        __ctrl.Value = "PS Password Folders"
        __ctrl.ImageUrl = "~/images/black-password-folders-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Password Generator Policies"
        __ctrl.Value = "PS Password Generator Policies"
        __ctrl.ImageUrl = "~/images/black-password-generators-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Password Lists"
        __ctrl.Value = "PS Password Lists"
        __ctrl.ImageUrl = "~/images/black-password-lists-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Password List Templates"
        __ctrl.Value = "PS Password List Templates"
        __ctrl.ImageUrl = "~/images/black-password-list-templates-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Password Strength Policies"
        __ctrl.Value = "PS Password Strength Policies"
        __ctrl.ImageUrl = "~/images/black-strength-policies-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Privileged Account Credentials"
        __ctrl.Value = "PS Privileged Account Credentials"
        __ctrl.ImageUrl = "~/images/black-privileged-accounts-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "PowerShell Scripts"
        __ctrl.Value = "PS PowerShell Scripts"
        __ctrl.ImageUrl = "~/images/black-powershell-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Remote Sessions Credentials"
        __ctrl.Value = "PS Remote Sessions"
        __ctrl.ImageUrl = "~/images/black-credentials-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Reporting"
        __ctrl.Value = "PS Reporting"
        __ctrl.ImageUrl = "~/images/black-reporting-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Security Administrators"
        __ctrl.Value = "PS Security Administrators"
        __ctrl.ImageUrl = "~/images/black-security-admins-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Security Groups"
        __ctrl.Value = "PS Security Groups"
        __ctrl.ImageUrl = "~/images/black-security-groups-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "System Settings"
        __ctrl.Value = "PS System Settings"
        __ctrl.ImageUrl = "~/images/black-system-settings-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "User Accounts"
        __ctrl.Value = "PS User Accounts"
        __ctrl.ImageUrl = "~/images/black-user-accounts-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "User Account Policies"
        __ctrl.Value = "PS User Account Policies"
        __ctrl.ImageUrl = "~/images/black-user-account-policies-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As RadTreeNodeCollection)
        Dim node1 As RadTreeNode = Me.__BuildControl__control14()
        __ctrl.Add(node1)
        Dim node2 As RadTreeNode = Me.__BuildControl__control15()
        __ctrl.Add(node2)
        Dim node3 As RadTreeNode = Me.__BuildControl__control16()
        __ctrl.Add(node3)
        Dim node4 As RadTreeNode = Me.__BuildControl__control17()
        __ctrl.Add(node4)
        Dim node5 As RadTreeNode = Me.__BuildControl__control18()
        __ctrl.Add(node5)
        Dim node6 As RadTreeNode = Me.__BuildControl__control19()
        __ctrl.Add(node6)
        Dim node7 As RadTreeNode = Me.__BuildControl__control20()
        __ctrl.Add(node7)
        Dim node8 As RadTreeNode = Me.__BuildControl__control21()
        __ctrl.Add(node8)
        Dim node9 As RadTreeNode = Me.__BuildControl__control22()
        __ctrl.Add(node9)
        Dim node10 As RadTreeNode = Me.__BuildControl__control23()
        __ctrl.Add(node10)
        Dim node11 As RadTreeNode = Me.__BuildControl__control24()
        __ctrl.Add(node11)
        Dim node12 As RadTreeNode = Me.__BuildControl__control25()
        __ctrl.Add(node12)
        Dim node13 As RadTreeNode = Me.__BuildControl__control26()
        __ctrl.Add(node13)
        Dim node14 As RadTreeNode = Me.__BuildControl__control27()
        __ctrl.Add(node14)
        Dim node15 As RadTreeNode = Me.__BuildControl__control28()
        __ctrl.Add(node15)
        Dim node16 As RadTreeNode = Me.__BuildControl__control29()
        __ctrl.Add(node16)
        Dim node17 As RadTreeNode = Me.__BuildControl__control30()
        __ctrl.Add(node17)
        Dim node18 As RadTreeNode = Me.__BuildControl__control31()
        __ctrl.Add(node18)
        Dim node19 As RadTreeNode = Me.__BuildControl__control32()
        __ctrl.Add(node19)
        Dim node20 As RadTreeNode = Me.__BuildControl__control33()
        __ctrl.Add(node20)
        Dim node21 As RadTreeNode = Me.__BuildControl__control34()
        __ctrl.Add(node21)
        Dim node22 As RadTreeNode = Me.__BuildControl__control35()
        __ctrl.Add(node22)
        Dim node23 As RadTreeNode = Me.__BuildControl__control36()
        __ctrl.Add(node23)
        Dim node24 As RadTreeNode = Me.__BuildControl__control37()
        __ctrl.Add(node24)
        Dim node25 As RadTreeNode = Me.__BuildControl__control38()
        __ctrl.Add(node25)
        Dim node26 As RadTreeNode = Me.__BuildControl__control39()
        __ctrl.Add(node26)
        Dim node27 As RadTreeNode = Me.__BuildControl__control40()
        __ctrl.Add(node27)
        Dim node28 As RadTreeNode = Me.__BuildControl__control41()
        __ctrl.Add(node28)
        Dim node29 As RadTreeNode = Me.__BuildControl__control42()
        __ctrl.Add(node29)
        Dim node30 As RadTreeNode = Me.__BuildControl__control43()
        __ctrl.Add(node30)
        Dim node31 As RadTreeNode = Me.__BuildControl__control44()
        __ctrl.Add(node31)
        Dim node32 As RadTreeNode = Me.__BuildControl__control45()
        __ctrl.Add(node32)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Passwordstate Administration"
        __ctrl.Value = "1"
        __ctrl.ImageUrl = "~/images/black-system-settings-16.png"
        __ctrl.ExpandMode = TreeNodeExpandMode.ServerSide
        Me.__BuildControl__control13(__ctrl.Nodes)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Remote Site Locations"
        __ctrl.Value = "RS Site Locations"
        __ctrl.ImageUrl = "~/images/black-building-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As RadTreeNodeCollection)
        Dim node1 As RadTreeNode = Me.__BuildControl__control48()
        __ctrl.Add(node1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Remote Site Administration"
        __ctrl.Value = "2"
        __ctrl.ImageUrl = "~/images/black-system-settings-16.png"
        __ctrl.ExpandMode = TreeNodeExpandMode.ServerSide
        Me.__BuildControl__control47(__ctrl.Nodes)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Active Directory Domains"
        __ctrl.Value = "PR Active Directory Domains"
        __ctrl.ImageUrl = "~/images/black-active-directory-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Auditing"
        __ctrl.Value = "PR Auditing"
        __ctrl.ImageUrl = "~/images/black-auditing-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Auditing Graphs"
        __ctrl.Value = "PR Auditing Graphs"
        __ctrl.ImageUrl = "~/images/black-reporting-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Privileged Account Credentials"
        __ctrl.Value = "PR Privileged Account Credentials"
        __ctrl.ImageUrl = "~/images/black-privileged-accounts-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Reporting"
        __ctrl.Value = "PR Reporting"
        __ctrl.ImageUrl = "~/images/black-reporting-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Security Groups"
        __ctrl.Value = "PR Security Groups"
        __ctrl.ImageUrl = "~/images/black-security-groups-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "System Settings"
        __ctrl.Value = "PR System Settings"
        __ctrl.ImageUrl = "~/images/black-system-settings-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "User Account Management"
        __ctrl.Value = "PR User Account Management"
        __ctrl.ImageUrl = "~/images/black-user-accounts-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Verification Policies"
        __ctrl.Value = "PR Verification Policies"
        __ctrl.ImageUrl = "~/images/black-user-account-policies-16.png"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As RadTreeNodeCollection)
        Dim node1 As RadTreeNode = Me.__BuildControl__control51()
        __ctrl.Add(node1)
        Dim node2 As RadTreeNode = Me.__BuildControl__control52()
        __ctrl.Add(node2)
        Dim node3 As RadTreeNode = Me.__BuildControl__control53()
        __ctrl.Add(node3)
        Dim node4 As RadTreeNode = Me.__BuildControl__control54()
        __ctrl.Add(node4)
        Dim node5 As RadTreeNode = Me.__BuildControl__control55()
        __ctrl.Add(node5)
        Dim node6 As RadTreeNode = Me.__BuildControl__control56()
        __ctrl.Add(node6)
        Dim node7 As RadTreeNode = Me.__BuildControl__control57()
        __ctrl.Add(node7)
        Dim node8 As RadTreeNode = Me.__BuildControl__control58()
        __ctrl.Add(node8)
        Dim node9 As RadTreeNode = Me.__BuildControl__control59()
        __ctrl.Add(node9)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As RadTreeNode
        Dim __ctrl As RadTreeNode = New RadTreeNode()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Password Reset Portal Administration"
        __ctrl.Value = "3"
        __ctrl.ImageUrl = "~/images/black-system-settings-16.png"
        __ctrl.ExpandMode = TreeNodeExpandMode.ServerSide
        Me.__BuildControl__control50(__ctrl.Nodes)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As RadTreeNodeCollection)
        Dim adminNode As RadTreeNode = Me.__BuildControl__control12()
        __ctrl.Add(adminNode)
        Dim remoteSitesNode As RadTreeNode = Me.__BuildControl__control46()
        __ctrl.Add(remoteSitesNode)
        Dim passwordResetNode As RadTreeNode = Me.__BuildControl__control49()
        __ctrl.Add(passwordResetNode)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(ByVal __ctrl As AnimationSettings)
        __ctrl.Type = AnimationType.OutQuint
        __ctrl.Duration = 100
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As AnimationSettings)
        __ctrl.Duration = 100
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadTreeView1() As RadTreeView
        Dim __ctrl As RadTreeView = New RadTreeView()
        Me.RadTreeView1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RadTreeView1"
        __ctrl.Skin = "Metro"
        __ctrl.CausesValidation = False
        __ctrl.OnClientNodeClicking = "onNodeClicking"
        __ctrl.MultipleSelect = False
        Dim fontNames As String() = New String(3) {}
        fontNames(0) = "'Segoe UI'"
        fontNames(1) = "Tahoma"
        fontNames(2) = "arial"
        fontNames(3) = "sans-serif"
        __ctrl.Font.Names = fontNames
        Dim fontSize As Unit = New Unit(13.0, UnitType.Pixel)
        __ctrl.Font.Size = New FontUnit(fontSize)
        Me.__BuildControl__control11(__ctrl.Nodes)
        Me.__BuildControl__control60(__ctrl.CollapseAnimation)
        Me.__BuildControl__control61(__ctrl.ExpandAnimation)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlMainPanel() As RadAjaxPanel
        Dim __ctrl As RadAjaxPanel = New RadAjaxPanel()
        Me.MainPanel = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "MainPanel"
        Dim treeView As RadTreeView
        Dim __parser As IParserAccessor
        __ctrl.Width = New Unit(100.0, UnitType.Percentage)
        __ctrl.Height = New Unit(100.0, UnitType.Percentage)
        __ctrl.CssClass = "mainPanel"
        __parser = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""padding: 0px;"">" & vbCrLf & "<div style=""height: 10px;""></div>" & vbCrLf & "           "))
        treeView = Me.__BuildControlRadTreeView1()
        __parser.AddParsedSubObject(treeView)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <br />" & vbCrLf & "    </div>" & vbCrLf & "    "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlPasswordResetHome() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.PasswordResetHome = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "PasswordResetHome"
        DirectCast(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlRemoteSitesHome() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.RemoteSitesHome = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RemoteSitesHome"
        DirectCast(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim __ctrl As HtmlForm = New HtmlForm()
        Me.form1 = __ctrl
        __ctrl.ID = "form1"
        Dim scriptManager As RadScriptManager
        Dim ajaxManager As RadAjaxManager
        Dim panel As RadAjaxPanel
        Dim passwordResetBox As TextBox
        Dim remoteSitesBox As TextBox
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        scriptManager = Me.__BuildControlRadScriptManager1()
        __parser.AddParsedSubObject(scriptManager)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        ajaxManager = Me.__BuildControlRadAjaxManager1()
        __parser.AddParsedSubObject(ajaxManager)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & " <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        "))
        panel = Me.__BuildControlMainPanel()
        __parser.AddParsedSubObject(panel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "      "))
        passwordResetBox = Me.__BuildControlPasswordResetHome()
        __parser.AddParsedSubObject(passwordResetBox)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     "))
        remoteSitesBox = Me.__BuildControlRemoteSitesHome()
        __parser.AddParsedSubObject(remoteSitesBox)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As navigation_administration_aspx)
        __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
        Me.InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.1//EN"" ""http://www.w3.org/TR/xhtml11/DTD/xhtml11.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = Me.__BuildControlHead1()
        __parser.AddParsedSubObject(head)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf))
        form = Me.__BuildControlform1()
        __parser.AddParsedSubObject(form)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>"))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1787879595
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
