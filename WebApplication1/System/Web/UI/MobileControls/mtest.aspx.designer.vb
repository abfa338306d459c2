Option Strict On
Option Explicit On

Namespace System.Web.UI.MobileControls
    Public Class MobilePage
        Inherits Global.System.Web.UI.Page

        '''<summary>
        '''f1 control.
        '''</summary>
        Protected WithEvents f1 As Global.System.Web.UI.MobileControls.Form
    End Class
End Namespace
