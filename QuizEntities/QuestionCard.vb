''' <summary>
''' A question of the quiz as read from the XML file, with its options and the number (1-4) of the
''' correct one.
''' </summary>
Public Class QuestionCard
    Property QuesId() As String
    Property Ques() As String
    Property OptionOne() As String
    Property OptionTwo() As String
    Property OptionThree() As String
    Property OptionFour() As String
    Property OptionFive() As String
    Property OptionSix() As String
    Property CorrectAnswer() As String
    Property QuesHint() As String
    Property QuesCategory() As String
    Property QuizCategory() As String
    Property TopicCategory() As String
    Property QuizId() As String
    Property AdditionalInfo() As String
    Property ExtraInfo() As String
End Class
