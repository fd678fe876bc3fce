' Stand-in for the tree view of Telerik.Web.UI, which no registry reached here serves: only the
' members that the administration page calls, written from its callers. Nodes are controls in the
' tree's control tree, so ASP.NET's view state keeps what the page sets on them.
Namespace Telerik.Web.UI

    Public Enum TreeNodeExpandMode
        ClientSide
        ServerSide
    End Enum

    Public Enum AnimationType
        None
        OutQuint
    End Enum

    Public Class AnimationSettings
        Public Property Type As AnimationType
        Public Property Duration As Integer
    End Class

    Public Class RadTreeNodeEventArgs
        Inherits EventArgs

        Public Property Node As RadTreeNode
    End Class

    ''' <summary>
    ''' The child nodes of a tree or a node: the owner's child controls.
    ''' </summary>
    Public Class RadTreeNodeCollection
        Private ReadOnly Owner As Control

        ''' <summary>
        ''' This stub's collection only adds nodes, while Telerik's node collection also counts,
        ''' indexes, inserts and removes them.
        ''' </summary>
        Public Sub New(ByVal Owner As Control)
            Me.Owner = Owner
        End Sub

        Public Sub Add(ByVal Node As RadTreeNode)
            Owner.Controls.Add(Node)
        End Sub
    End Class

    Public Class RadTreeNode
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Li)
        End Sub

        Public Property Text As String
        Public Property Value As String
        Public Property ImageUrl As String
        ''' <summary>
        ''' Only ServerSide gives the toggle a click handler in this stub, so a ClientSide node
        ''' cannot be opened or closed in the browser, unlike Telerik, where ClientSide expands and
        ''' collapses without any postback.
        ''' </summary>
        Public Property ExpandMode As TreeNodeExpandMode
        Public ReadOnly Property Nodes As New RadTreeNodeCollection(Me)

        Public Property Expanded As Boolean
            Get
                Return CBool(ViewState("Expanded"))
            End Get
            Set(ByVal value As Boolean)
                ViewState("Expanded") = value
            End Set
        End Property

        ''' <summary>
        ''' With the tree's MultipleSelect False, selecting a node unselects the others.
        ''' </summary>
        Public Property Selected As Boolean
            Get
                Return CBool(ViewState("Selected"))
            End Get
            Set(ByVal value As Boolean)
                Dim Tree As RadTreeView = CType(NamingContainer, RadTreeView)
                If value = True And Tree.MultipleSelect = False Then
                    For Each Node As RadTreeNode In Tree.AllNodes
                        Node.ViewState("Selected") = False
                    Next
                End If
                ViewState("Selected") = value
            End Set
        End Property

        Protected Overrides Sub AddAttributesToRender(ByVal writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddAttribute("data-value", Value)
            If Selected = True Then
                writer.AddAttribute(HtmlTextWriterAttribute.Class, "rtSelected")
            End If
        End Sub

        ''' <summary>
        ''' Toggle (for a node with children), icon, text, then the children, hidden when collapsed.
        ''' A ServerSide toggle posts the node's UniqueID back to the tree.
        ''' </summary>
        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            Dim HasNodes As Boolean = Controls.OfType(Of RadTreeNode).Any()
            If HasNodes = True Then
                writer.AddAttribute(HtmlTextWriterAttribute.Class, If(Expanded, "rtMinus", "rtPlus"))
                If ExpandMode = TreeNodeExpandMode.ServerSide Then
                    writer.AddAttribute(HtmlTextWriterAttribute.Onclick, Page.ClientScript.GetPostBackEventReference(NamingContainer, UniqueID))
                End If
                writer.RenderBeginTag(HtmlTextWriterTag.Span)
                writer.Write(If(Expanded, "-", "+"))
                writer.RenderEndTag()
            End If
            writer.AddAttribute(HtmlTextWriterAttribute.Src, ResolveUrl(ImageUrl))
            writer.AddAttribute(HtmlTextWriterAttribute.Alt, "")
            writer.RenderBeginTag(HtmlTextWriterTag.Img)
            writer.RenderEndTag()
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "rtIn")
            writer.RenderBeginTag(HtmlTextWriterTag.Span)
            writer.WriteEncodedText(Text)
            writer.RenderEndTag()
            If HasNodes = True Then
                If Expanded = False Then
                    writer.AddStyleAttribute(HtmlTextWriterStyle.Display, "none")
                End If
                writer.RenderBeginTag(HtmlTextWriterTag.Ul)
                RenderChildren(writer)
                writer.RenderEndTag()
            End If
        End Sub
    End Class

    Public Class RadTreeView
        Inherits WebControl
        Implements IPostBackEventHandler, INamingContainer

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public Property Skin As String
        Public Property CausesValidation As Boolean
        Public Property OnClientNodeClicking As String
        Public Property MultipleSelect As Boolean
        Public ReadOnly Property Nodes As New RadTreeNodeCollection(Me)
        Public ReadOnly Property CollapseAnimation As New AnimationSettings
        Public ReadOnly Property ExpandAnimation As New AnimationSettings

        Public Event NodeExpand As EventHandler(Of RadTreeNodeEventArgs)
        Public Event NodeCollapse As EventHandler(Of RadTreeNodeEventArgs)

        ''' <summary>
        ''' Every node at every level, each before its children.
        ''' </summary>
        Friend ReadOnly Property AllNodes As IEnumerable(Of RadTreeNode)
            Get
                Return Descendants(Me)
            End Get
        End Property

        Private Shared Function Descendants(ByVal Owner As Control) As IEnumerable(Of RadTreeNode)
            Return Owner.Controls.OfType(Of RadTreeNode).SelectMany(Function(Node) {Node}.Concat(Descendants(Node)))
        End Function

        Public Function FindNodeByText(ByVal Text As String) As RadTreeNode
            Return AllNodes.FirstOrDefault(Function(Node) Node.Text = Text)
        End Function

        Public Function FindNodeByValue(ByVal Value As String) As RadTreeNode
            Return AllNodes.FirstOrDefault(Function(Node) Node.Value = Value)
        End Function

        ''' <summary>
        ''' A toggle's postback: the node named by its UniqueID changes state, then the matching
        ''' event is raised with it.
        ''' </summary>
        Public Sub RaisePostBackEvent(ByVal eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            Dim Node As RadTreeNode = AllNodes.First(Function(Item) Item.UniqueID = eventArgument)
            Node.Expanded = Not Node.Expanded
            If Node.Expanded = True Then
                RaiseEvent NodeExpand(Me, New RadTreeNodeEventArgs With {.Node = Node})
            Else
                RaiseEvent NodeCollapse(Me, New RadTreeNodeEventArgs With {.Node = Node})
            End If
        End Sub

        Protected Overrides Sub AddAttributesToRender(ByVal writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadTreeView")
            writer.AddAttribute("data-onclientnodeclicking", OnClientNodeClicking)
        End Sub

        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            writer.RenderBeginTag(HtmlTextWriterTag.Ul)
            RenderChildren(writer)
            writer.RenderEndTag()
        End Sub
    End Class

End Namespace
