''' <summary>
''' Loads a quiz XML file into memory once and only reads from it. Each Question element carries its
''' Id attribute, its text in Ques, four options and CorrectAnswer.
''' </summary>
Public Class XmlHandler
    Private ReadOnly Questions As XElement

    Public Sub New(ByVal fileName As String)
        Questions = XElement.Load(fileName)
    End Sub

    Public Function GetQuestionById(ByVal id As String) As QuestionCard
        Dim question As XElement = Questions.<Question>.First(Function(q) q.@Id = id)
        Return New QuestionCard With {
            .QuesId = id,
            .Ques = question.<Ques>.Value,
            .OptionOne = question.<OptionOne>.Value,
            .OptionTwo = question.<OptionTwo>.Value,
            .OptionThree = question.<OptionThree>.Value,
            .OptionFour = question.<OptionFour>.Value,
            .CorrectAnswer = question.<CorrectAnswer>.Value}
    End Function
End Class
