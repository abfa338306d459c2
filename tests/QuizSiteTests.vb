''' <summary>
''' Plays the quiz site that test.sh serves, as a browser does.
''' </summary>
Public Class QuizSiteTests
    Private Const FirstQuestion As String = "Which keyword declares a local variable in Visual Basic?"

    Private Shared Function OpenQuiz() As SiteClient
        ' Each SiteClient posts back to the URL it opened, so the quiz's state travels between
        ' requests in the view state and the hidden quizId field.
        Return New SiteClient(SiteClient.QuizSite & "Default.aspx?qid=2")
    End Function

    Private Shared Sub AssertLinksToEachQuiz(ByVal page As SiteClient)
        For quiz As Integer = 1 To 5
            ' For each quiz n from 1 to 5, the page must hold a link with id hlinkn pointing at
            ' Default.aspx?qid=n.
            Assert.Contains("id=""hlink" & quiz & """ href=""Default.aspx?qid=" & quiz & """", page.Html)
        Next
    End Sub

    <Fact>
    Public Sub StartPage_LinksEachQuiz()
        AssertLinksToEachQuiz(New SiteClient(SiteClient.QuizSite & "StartQuiz.aspx"))
    End Sub

    <Fact>
    Public Sub QuizPage_ShowsCardOne()
        Dim page As SiteClient = OpenQuiz()
        Assert.Equal(FirstQuestion, page.Text("lblQuestion"))
        For Each optionText As String In {"Dim", "Var", "Let", "Def"}
            Assert.Contains("value=""" & optionText & """", page.Html)
        Next
        Assert.Equal("1", page.Text("lblCurrentCardNo"))
        Assert.Equal("5", page.Text("lblTotalQuestion"))
        Assert.Equal("False", page.Text("lblIsAnswered"))
        Assert.Equal("0", page.Text("lblCorrectAnswerCount"))
        AssertLinksToEachQuiz(page)
    End Sub

    <Fact>
    Public Sub Answering_LocksTheListAndShowsTheVerdictAndCounts()
        Dim page As SiteClient = OpenQuiz()
        ' Option 1 is wrong on card 1, so the verdict is red, the list is disabled and both the
        ' count and the score stay 0.
        page.Choose(1)
        Assert.Equal("Incorrect Answer", page.Text("lblAnswerText"))
        Assert.Contains("#FF0000", page.Html)
        Assert.Contains("disabled=""disabled""", page.Html)
        Assert.Equal("True", page.Text("lblIsAnswered"))
        Assert.Equal("0", page.Text("lblCorrectAnswerCount"))
        Assert.Equal("0", page.Text("lblScore"))

        ' Option 1 is right on card 2, so one right answer out of two cards gives a score of 50.
        page.ClickNext()
        page.Choose(1)
        Assert.Equal("Correct Answer", page.Text("lblAnswerText"))
        Assert.Contains("#00FF00", page.Html)
        Assert.Equal("1", page.Text("lblCorrectAnswerCount"))
        Assert.Equal("50", page.Text("lblScore"))
    End Sub

    <Fact>
    Public Sub Next_KeepsAnUnansweredCardAndCarriesTheCountOn()
        Dim page As SiteClient = OpenQuiz()
        ' Next on an unanswered card keeps card 1 on the page.
        page.ClickNext()
        Assert.Equal(FirstQuestion, page.Text("lblQuestion"))
        Assert.Equal("1", page.Text("lblCurrentCardNo"))

        ' Option 0 is right on card 1, so card 2 arrives unanswered, with a count of 1 and an
        ' empty verdict.
        page.Choose(0)
        page.ClickNext()
        Assert.Equal("Which file extension do ASP.NET Web Forms pages use?", page.Text("lblQuestion"))
        Assert.Equal("2", page.Text("lblCurrentCardNo"))
        Assert.Equal("False", page.Text("lblIsAnswered"))
        Assert.Equal("1", page.Text("lblCorrectAnswerCount"))
        Assert.Equal("", page.Text("lblAnswerText"))
    End Sub

    <Fact>
    Public Sub Next_AfterCardFive_ThanksWithTheScore()
        Dim page As SiteClient = OpenQuiz()
        ' The choices 0, 1, 2, 3, 1 get four of the five cards right, so the score is 80; after
        ' card 5 the page shows Thanks and drops both the answer list and the Next button.
        For Each chosen As Integer In {0, 1, 2, 3, 1}
            page.Choose(chosen)
            page.ClickNext()
        Next
        Assert.Equal("Thanks", page.Text("lblQuestion"))
        Assert.Equal("80", page.Text("lblScore"))
        Assert.Equal("4", page.Text("lblCorrectAnswerCount"))
        Assert.DoesNotContain("RBLQuestionCard", page.Html)
        Assert.DoesNotContain("btnNext", page.Html)
    End Sub
End Class
