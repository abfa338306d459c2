''' <summary>
''' One card of a quiz: the question shown and where the player stands. A new card holds an empty
''' question and status, ready to be filled in.
''' </summary>
Public Class QuizCard
    Property QuestionCount() As Integer
    Property QuizUniqueId() As String
    Property QusestionCard() As New QuestionCard
    Property Status() As New CardStatus
End Class
