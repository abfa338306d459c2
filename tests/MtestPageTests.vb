''' <summary>
''' Opens WebApplication1's mobile test page on the site that test.sh serves.
''' </summary>
Public Class MtestPageTests
    <Fact>
    Public Sub MtestPage_RendersFormF1()
        Assert.Matches("<form [^>]*id=""f1""", New SiteClient(SiteClient.WebApplicationSite & "mtest.aspx").Html)
    End Sub
End Class
