''' <summary>
''' Drives Quiz through IQuizEngine on the site's QAs.xml, which the build copies beside the tests.
''' </summary>
Public Class QuizEngineTests
    Private ReadOnly Engine As IQuizEngine

    Public Sub New()
        ' Sets the engine's "QAsFile" setting to the XML copied beside the tests before Quiz is
        ' built, so every test reads the same five-question file.
        Global.QuizEngine.My.MySettings.Default("QAsFile") = "App_Data/QAs.xml"
        Engine = New Quiz("1")
    End Sub

    ''' <summary>
    ''' Builds a card for quiz "1" with only its number and correct count set; its question stays
    ''' empty, so any question text in a result has come from the engine.
    ''' </summary>
    Private Shared Function CardAt(ByVal number As Integer, Optional ByVal correctCount As Integer = 0) As QuizCard
        Dim card As New QuizCard With {.QuizUniqueId = "1"}
        card.Status.CurrentQuestion = number
        card.Status.CorrectQuestionCount = correctCount
        Return card
    End Function

    <Fact>
    Public Sub GetNextQuestion_GivenNoCard_GivesCardOneFromTheXml()
        Dim card As QuizCard = Engine.GetNextQuestion(Nothing)
        Assert.Equal(1, card.Status.CurrentQuestion)
        Assert.Equal(5, card.QuestionCount)
        Assert.Equal("Which keyword declares a local variable in Visual Basic?", card.QusestionCard.Ques)
        Assert.Equal("Dim", card.QusestionCard.OptionOne)
    End Sub

    <Fact>
    Public Sub GetNextQuestion_NewCardCarriesTheCorrectCountAndQuizId()
        ' From card 3 with two right, the next card is number 4, keeps the count of 2 and the quiz
        ' id "1", and holds question 4 read from the XML.
        Dim card As QuizCard = Engine.GetNextQuestion(CardAt(3, 2))
        Assert.Equal(4, card.Status.CurrentQuestion)
        Assert.Equal(2, card.Status.CorrectQuestionCount)
        Assert.Equal("1", card.QuizUniqueId)
        Assert.Equal("POST", card.QusestionCard.OptionFour)
    End Sub

    <Fact>
    Public Sub GetNextQuestion_TakesTheNextNumberFromTheHistory()
        ' With card 2 (count 7) already in the history, the card after 1 is that stored card, so
        ' it has count 7 and its empty question rather than a fresh read from the XML.
        Engine.SubmitQuestionCardToCache(CardAt(2, 7))
        Dim card As QuizCard = Engine.GetNextQuestion(CardAt(1))
        Assert.Equal(2, card.Status.CurrentQuestion)
        Assert.Equal(7, card.Status.CorrectQuestionCount)
        Assert.Null(card.QusestionCard.Ques)
    End Sub

    <Fact>
    Public Sub GetNextQuestion_PastTheLastCard_FlagsACopyAsLast()
        ' Card 5 is the last of five, so the result is flagged last and keeps number 5 and count
        ' 4, while lastCard itself stays unflagged, which shows the flag is set on a copy.
        Dim lastCard As QuizCard = CardAt(5, 4)
        Dim card As QuizCard = Engine.GetNextQuestion(lastCard)
        Assert.True(card.Status.IsLastQuestion)
        Assert.Equal(5, card.Status.CurrentQuestion)
        Assert.Equal(4, card.Status.CorrectQuestionCount)
        Assert.False(lastCard.Status.IsLastQuestion)
    End Sub

    <Fact>
    Public Sub GetPrevQuestion_GivesThePreviousCardFromTheHistory()
        Engine.SubmitQuestionCardToCache(CardAt(2, 1))
        Dim card As QuizCard = Engine.GetPrevQuestion(CardAt(3, 2))
        Assert.Equal(2, card.Status.CurrentQuestion)
        Assert.Equal(1, card.Status.CorrectQuestionCount)
        ' Changing the returned card does not reach the history: a second lookup still gives a
        ' count of 1.
        card.Status.CorrectQuestionCount = 9
        Assert.Equal(1, Engine.GetPrevQuestion(CardAt(3)).Status.CorrectQuestionCount)
    End Sub

    <Fact>
    Public Sub GetPrevQuestion_BeforeCardOneOrGivenNone_GivesAFreshFirstCard()
        ' Both the card before number 1 and Nothing give a first card flagged first, with the
        ' count reset to 0 and the total of 5 questions.
        For Each card As QuizCard In {Engine.GetPrevQuestion(CardAt(1, 1)), Engine.GetPrevQuestion(Nothing)}
            Assert.True(card.Status.IsFirstQuestion)
            Assert.Equal(0, card.Status.CorrectQuestionCount)
            Assert.Equal(5, card.QuestionCount)
        Next
    End Sub

    <Fact>
    Public Sub GetPrevQuestion_WithAGapInTheHistory_Throws()
        ' Only card 1 is stored, so looking for card 2 from card 3 finds nothing and throws this
        ' message.
        Engine.SubmitQuestionCardToCache(CardAt(1))
        Dim e As Exception = Assert.Throws(Of Exception)(Function() Engine.GetPrevQuestion(CardAt(3)))
        Assert.Equal("Error ID:001 No Previous Question Found", e.Message)
    End Sub

    <Fact>
    Public Sub SubmitQuestionCardToCache_KeepsACopyOfTheFirstCardOfEachNumber()
        ' Changing `first` after it is submitted, and then submitting another card 2 with count 5,
        ' both leave the stored count at 1: the first submission is copied and later ones for the
        ' same number do not replace it.
        Dim first As QuizCard = CardAt(2, 1)
        Engine.SubmitQuestionCardToCache(first)
        first.Status.CorrectQuestionCount = 9
        Engine.SubmitQuestionCardToCache(CardAt(2, 5))
        Assert.Equal(1, Engine.GetPrevQuestion(CardAt(3)).Status.CorrectQuestionCount)
    End Sub

    <Fact>
    Public Sub ValidateAnswer_ReadsTheAnswerFromTheXmlByCardNumber()
        Dim card As QuizCard = CardAt(3)
        ' The card's own CorrectAnswer "1" is ignored; the answer "3" comes from question 3 in the
        ' XML.
        card.QusestionCard.CorrectAnswer = "1"
        Assert.Equal("3", Engine.ValidateAnswer(card))
    End Sub

    <Fact>
    Public Sub ReadAllQuestions_GivesEachQuestionTextInOrder()
        Dim questions As List(Of String) = Engine.ReadAllQuestions()
        Assert.Equal(5, questions.Count)
        Assert.Equal("Which keyword declares a local variable in Visual Basic?", questions(0))
        Assert.Equal("Which operator joins two strings in Visual Basic?", questions(4))
    End Sub
End Class
