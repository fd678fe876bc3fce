' Stand-in for Telerik.Web.UI, which no registry reached here serves: only the members that the
' administration page calls, written from its callers. No skins, animations or partial rendering:
' an AJAX request is a full postback, and the page renders again.
Namespace Telerik.Web.UI

    ''' <summary>
    ''' Renders through the render method that the page gives it.
    ''' </summary>
    Public Class RadCodeBlock
        Inherits Control
    End Class

    ''' <summary>
    ''' Writes the client side that the page's script calls ($find, the tree and the AJAX manager).
    ''' </summary>
    Public Class RadScriptManager
        Inherits Control

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            ' The form writes __doPostBack only when asked before it renders.
            Page.ClientScript.GetPostBackEventReference(Me, "")
        End Sub

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            Using Reader As New IO.StreamReader(GetType(RadScriptManager).Assembly.GetManifestResourceStream("ClientScript.html"))
                writer.Write(Reader.ReadToEnd())
            End Using
        End Sub
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    Public Class AjaxRequestEventArgs
        Inherits EventArgs

        Public Property Argument As String
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
        Public Property UpdatePanelHeight As Unit
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits List(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection
    End Class

    Public Class AjaxSettingsCollection
        Inherits List(Of AjaxSetting)

        Public Sub AddAjaxSetting(ByVal AjaxifiedControl As Control, ByVal UpdatedControl As Control)
            Dim Setting As New AjaxSetting With {.AjaxControlID = AjaxifiedControl.ID}
            Setting.UpdatedControls.Add(New AjaxUpdatedControl With {.ControlID = UpdatedControl.ID})
            Add(Setting)
        End Sub
    End Class

    ''' <summary>
    ''' The client's ajaxRequest(argument) posts back to the manager, which raises AjaxRequest.
    ''' </summary>
    Public Class RadAjaxManager
        Inherits Control
        Implements IPostBackEventHandler

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection

        Public Event AjaxRequest As EventHandler(Of AjaxRequestEventArgs)

        Public Sub RaisePostBackEvent(ByVal eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            RaiseEvent AjaxRequest(Me, New AjaxRequestEventArgs With {.Argument = eventArgument})
        End Sub

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            writer.Write("<span id=""" & ClientID & """ data-uniqueid=""" & UniqueID & """></span>")
        End Sub
    End Class

End Namespace
