''' <summary>
''' Stand-in for the framework's mobile Form control, which Mono's System.Web.Mobile.dll does not
''' hold: a server form that renders itself and its children, as an HtmlForm does.
''' </summary>
Public Class Form
    Inherits Global.System.Web.UI.HtmlControls.HtmlForm
End Class
