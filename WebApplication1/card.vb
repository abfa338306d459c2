' Contract for views that show a QuizCard's question, answer and results.
Imports QuizEntities

Public Interface card
    Sub ShowQuestionCard(ByVal quizCard As QuizCard)
    Sub ShowResults(ByVal quizCard As QuizCard)
    Sub showAnswer(ByVal quizCard As QuizCard)
End Interface
