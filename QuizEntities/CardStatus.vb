''' <summary>
''' Where the player stands on a card: its number, whether it was answered and answered right, and
''' the running count of correct answers.
''' </summary>
Public Class CardStatus
    Property CurrentQuestion() As Integer
    Property IsAnswered() As Boolean
    Property IsCorrectAnswered() As Boolean
    Property CorrectQuestionCount() As Integer
    Property IsFirstQuestion() As Boolean
    Property IsLastQuestion() As Boolean
    Property HowManyAnsweredThisCorrectly() As Integer
    Property AlertUser() As Boolean
End Class
