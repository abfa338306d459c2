''' <summary>
''' Runs a card display against the quiz engine. Each call builds the Quiz for the display's quiz id.
''' </summary>
Public Class CardPresenter

    Public Function GetFirstCard(ByVal quizId As String) As QuizCard
        Dim firstCard As QuizCard = New Quiz(quizId).GetNextQuestion(Nothing)
        firstCard.QuizUniqueId = quizId
        Return firstCard
    End Function

    ''' <summary>
    ''' Checks the selected answer against the quiz, marks the card answered and counts a right answer.
    ''' </summary>
    Public Sub Validate_Handler(ByVal view As View.card)
        Dim card As QuizCard = view.Card
        card.Status.IsAnswered = True
        card.Status.IsCorrectAnswered = (view.SelectedAnswer = New Quiz(view.Quiz_Id).ValidateAnswer(card))
        If card.Status.IsCorrectAnswered Then
            card.Status.CorrectQuestionCount += 1
        End If
        view.ShowAnswer(card)
    End Sub

    ''' <summary>
    ''' Submits the answered card and shows the next one, or the results past the last card.
    ''' </summary>
    Public Sub Submit_Handler(ByVal view As View.card)
        Dim quiz As New Quiz(view.Quiz_Id)
        quiz.SubmitQuestionCardToCache(view.Card)
        Dim nextCard As QuizCard = quiz.GetNextQuestion(view.Card)
        If nextCard.Status.IsLastQuestion Then
            view.ShowResults(nextCard)
        Else
            view.ShowQuestion(nextCard)
        End If
    End Sub
End Class
