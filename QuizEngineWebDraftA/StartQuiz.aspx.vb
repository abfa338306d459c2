''' <summary>
''' Web page whose Load handler runs no code on any request.
''' </summary>
Public Class StartQuiz
    Inherits System.Web.UI.Page
    Private _quiz As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
