''' <summary>
''' A card display implements this to show question, answer and results, and to hand the presenter
''' the card, quiz id and answer that the player sees.
''' </summary>
Public Interface card
    Property Card() As QuizCard
    ReadOnly Property Quiz_Id() As String
    ReadOnly Property SelectedAnswer() As Integer
    Sub ShowQuestion(ByVal quizCard As QuizCard)
    Sub ShowAnswer(ByVal quizCard As QuizCard)
    Sub ShowResults(ByVal quizCard As QuizCard)
    Sub FillQuizCardDetailsFromPage()
End Interface
