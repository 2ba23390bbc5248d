' Stand-in for Telerik UI for ASP.NET AJAX, which no registry serves: only the controls that AccountInformation.aspx uses.
Namespace Telerik.Web.UI

    ''' <summary>
    ''' The page's script manager: ASP.NET's own, with its AsyncPostBackTimeout and client scripts.
    ''' </summary>
    Public Class RadScriptManager
        Inherits System.Web.UI.ScriptManager
    End Class

    ''' <summary>
    ''' The page's AJAX manager: holds its timeout, in seconds.
    ''' </summary>
    Public Class RadAjaxManager
        Inherits System.Web.UI.Control

        Public Property AsyncPostBackTimeout As Integer
    End Class

    ''' <summary>
    ''' A div with Width, Height and CssClass around the page's content.
    ''' </summary>
    Public Class RadAjaxPanel
        Inherits System.Web.UI.WebControls.Panel
    End Class

    ''' <summary>
    ''' A plain control that renders what it holds.
    ''' </summary>
    Public Class RadCodeBlock
        Inherits System.Web.UI.Control
    End Class

End Namespace
