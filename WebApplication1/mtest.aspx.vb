''' <summary>
''' Mobile page code-behind that adds no members; its behaviour comes from the inherited MobilePage.
''' </summary>
Public Class mtest
    Inherits Global.WebApplication1.System.Web.UI.MobileControls.MobilePage

End Class
