Imports System.Collections.Specialized
Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' A page of a site that test.sh serves, posted back as a browser posts its form.
''' </summary>
Public Class SiteClient
    Public Const QuizSite As String = "http://127.0.0.1:8080/"
    Public Const WebApplicationSite As String = "http://127.0.0.1:8090/"

    Private ReadOnly Url As String
    Public Html As String

    Public Sub New(ByVal url As String)
        Me.Url = url
        Html = New WebClient().DownloadString(url)
    End Sub

    ''' <summary>The text of the element with this id.</summary>
    Public Function Text(ByVal id As String) As String
        Return Regex.Match(Html, "id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value
    End Function

    Private Function Field(ByVal id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Html, "id=""" & id & """[^>]*value=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>Clicks option number index (from 0) of the answer list.</summary>
    Public Sub Choose(ByVal index As Integer)
        PostBack("RBLQuestionCard_" & index, "RBLQuestionCard", Field("RBLQuestionCard_" & index))
    End Sub

    Public Sub ClickNext()
        PostBack("", "btnNext", "Next")
    End Sub

    Private Sub PostBack(ByVal target As String, ByVal name As String, ByVal value As String)
        Dim form As New NameValueCollection From {
            {"__EVENTTARGET", target},
            {"__EVENTARGUMENT", ""},
            {"__VIEWSTATE", Field("__VIEWSTATE")},
            {"__EVENTVALIDATION", Field("__EVENTVALIDATION")},
            {"quizId", Field("quizId")},
            {name, value}}
        Html = Global.System.Text.Encoding.UTF8.GetString(New WebClient().UploadValues(Url, form))
    End Sub
End Class
