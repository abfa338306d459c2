Imports QuizBase
Imports QuizEntities
''' <summary>
''' Serves a quiz one card at a time. Card numbers run from 1 to QuestionCount. Submitted cards are
''' kept in CardHistory, and stepping back or forward to a number already there returns a copy of
''' the stored card instead of reading the XML file again.
''' </summary>
Public Class Quiz
    Implements IQuizEngine

    ''' <summary>
    ''' Cache of all the question cards which were already submitted
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property CardHistory() As List(Of QuizCard)

    ''' <summary>
    ''' Collection of all the questions we will be using a file 
    ''' to provide the following functionatility      
    ''' A XML file will be the main source of uploading this questions
    ''' We will be using Xml file with In-Memory Storage.
    ''' We will load all data in memory only and will ONLY read from xml and Won't WRITE from XML
    ''' Xml file Support following funtionalities:
    ''' 1.Question Data 
    ''' 2.Answer Of that question
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property XmlHandler() As XmlHandler

    Private QuestionCount As Integer

    Private CurrentQuestion As Integer
    ''' <summary>
    ''' Holds the correct count from the last card passed to GetNextQuestion, and is copied onto
    ''' each new card built there.
    ''' </summary>
    Public Score As Integer

    Public Sub New(ByVal QuizUniqueID As String)
        CardHistory = New List(Of QuizCard)

        ' TranslateQuizUniqueIdToFileName also sets QuestionCount, so it must run before any card
        ' is built or the end-of-quiz check will compare against zero.
        Me.XmlHandler = New XmlHandler(TranslateQuizUniqueIdToFileName(QuizUniqueID))
    End Sub

    Private Function TranslateQuizUniqueIdToFileName(ByVal QuizUniqueID As String) As String
        'In a real scenario, there will be a database table which will give this mapping between cat id and Xml file name
        QuestionCount = 5
        ' The QAsFile setting holds the file's path; a relative one is taken from the application's folder.
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, My.Settings.QAsFile)
    End Function

    Public Function ReadAllQuestions() As System.Collections.Generic.List(Of String) Implements IQuizEngine.ReadAllQuestions
        ReadAllQuestions = New List(Of String)
        For questionNumber As Integer = 1 To QuestionCount
            ReadAllQuestions.Add(XmlHandler.GetQuestionById(questionNumber.ToString).Ques)
        Next
    End Function

    ''' <summary>
    ''' This function will search a card from History cache
    ''' If found, will return the card
    ''' else will return null
    ''' </summary>
    ''' <param name="currentCardNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SearchCard(ByVal currentCardNumber As Integer) As QuizCard
        ' Returns the first history card with a matching number. Numbers in the history are
        ' unique, because SubmitQuestionCardToCache never adds one that already exists.
        For Each tempCard As QuizCard In CardHistory
            If tempCard.Status.CurrentQuestion = currentCardNumber Then
                Return tempCard
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' This function will check whether the card already exists in the cache or not
    ''' </summary>
    ''' <param name="currentCardNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Exists(ByVal currentCardNumber As Integer) As Boolean
        For Each tempCard As QuizCard In CardHistory
            If tempCard.Status.CurrentQuestion = currentCardNumber Then
                Return True
            End If
        Next

        Return False
    End Function



    ''' <summary>
    ''' This function will return the previous card from the History cache
    ''' If there is no previous question, a new first card will be returned
    ''' </summary>
    ''' <param name="quizCard"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPrevQuestion(ByVal quizCard As QuizCard) As QuizCard Implements IQuizEngine.GetPrevQuestion
        Dim currentQuestionIterator As Integer = 1

        If Not quizCard Is Nothing Then


            'decrement the current Question count but store the result in temp variable
            currentQuestionIterator = quizCard.Status.CurrentQuestion
            currentQuestionIterator -= 1

            ' Stepping back from card 1 gives 0, so a fresh card flagged as first is returned
            ' instead of a cached one.
            If (currentQuestionIterator < 1) Then
                'this is beginning of quiz 
                Dim firstCard = GetNewQuestionCard()
                firstCard.Status.IsFirstQuestion = True
                Return firstCard
            End If

            ' Every earlier card is expected to have been submitted on the way forward. A gap in
            ' the history makes this throw.
            Dim tempCard As QuizCard = SearchCard(currentQuestionIterator)
            'previous can never be null
            If Not tempCard Is Nothing Then
                Return Me.DeepCopy(tempCard)

            Else
                'this is not a good scenario
                Throw New Exception("Error ID:001 No Previous Question Found")
            End If
        Else

            ' With no current card there is nothing to step back to, so an empty first card is
            ' returned.
            Dim firstCard = GetNewQuestionCard()
            firstCard.Status.IsFirstQuestion = True
            Return firstCard
        End If
    End Function

    ''' <summary>
    ''' this function will submit a question card to cache
    ''' it will compare with existing cache and determines whether to save 
    ''' the question card to cache or not
    ''' </summary>
    ''' <param name="quizCard"></param>
    ''' <remarks></remarks>
    Public Sub SubmitQuestionCardToCache(ByVal quizCard As QuizCard) Implements IQuizEngine.SubmitQuestionCardToCache
        If Not quizCard Is Nothing Then

            'check if card already exists
            If Not Me.Exists(quizCard.Status.CurrentQuestion) Then
                ' A card number already in the history is never replaced, so the first submission
                ' of each number is the one kept. The history stores the copy made by DeepCopy,
                ' not the caller's card.
                Me.CardHistory.Add(Me.DeepCopy(quizCard))

            End If

        End If

    End Sub
    ''' <summary>
    ''' This function will return the next card from the History cache
    ''' If it is not in the cache, a brand new card will be loaded from the XML file
    ''' </summary>
    ''' <param name="quizCard"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNextQuestion(ByVal quizCard As QuizCard) As QuizCard Implements IQuizEngine.GetNextQuestion

        Dim currentQuestionIterator As Integer = 1


        If Not quizCard Is Nothing Then

            ' The score is read from the incoming card so that a brand new card carries the
            ' running correct count forward. A card served from the cache keeps the count it was
            ' submitted with.
            Score = quizCard.Status.CorrectQuestionCount
            'increment the current Question count but store the result in temp variable
            currentQuestionIterator = quizCard.Status.CurrentQuestion
            currentQuestionIterator += 1

        End If

        ' The next number is one past the incoming card's, or 1 when no card is given. For
        ' example, card 3 asks for 4, and 4 is looked up in the history first.
        Dim tempCard As QuizCard = SearchCard(currentQuestionIterator)
        'if a new card moved was clicked
        If Not tempCard Is Nothing Then
            'this will return from cache
            Return Me.DeepCopy(tempCard)
        Else 'if a brand new question is asked

            'see if it is no last question
            If currentQuestionIterator > QuestionCount Then
                'this is end of quiz 
                Dim lastCard = DeepCopy(quizCard)
                ' With QuestionCount 5, moving on from card 5 gives 6, so the player gets a copy
                ' of the current card flagged as last.
                lastCard.Status.IsLastQuestion = True
                Return lastCard
            End If


            'this will return a brand new card from XML
            Dim newCard = GetNewQuestionCard()
            newCard.Status.CurrentQuestion = currentQuestionIterator
            newCard.Status.CorrectQuestionCount = Score
            If Not quizCard Is Nothing Then
                newCard.QuizUniqueId = quizCard.QuizUniqueId
            End If
            newCard.QuestionCount = QuestionCount
            ' The question is looked up by the card number as text, so card 4 reads the question
            ' with id "4".
            newCard.QusestionCard = XmlHandler.GetQuestionById(currentQuestionIterator.ToString)
            Return newCard
        End If
    End Function

    ''' <summary>
    ''' This function will create a new empty card
    ''' with the question count of the quiz
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetNewQuestionCard() As QuizCard
        Dim newCard As New QuizCard
        newCard.QuestionCount = QuestionCount
        Return newCard
    End Function

    ''' <summary>
    ''' Copies field by field into a new card, and source must not be Nothing. A field added to the
    ''' card, its question or its status must be added here too, or it is lost when cards pass
    ''' through the history.
    ''' </summary>
    Private Function DeepCopy(ByVal source As QuizCard) As QuizCard
        Dim newCard As New QuizCard
        newCard.QuestionCount = source.QuestionCount
        newCard.QuizUniqueId = source.QuizUniqueId

        newCard.QusestionCard.AdditionalInfo = source.QusestionCard.AdditionalInfo
        newCard.QusestionCard.CorrectAnswer = source.QusestionCard.CorrectAnswer
        newCard.QusestionCard.ExtraInfo = source.QusestionCard.ExtraInfo
        newCard.QusestionCard.OptionFive = source.QusestionCard.OptionFive
        newCard.QusestionCard.OptionFour = source.QusestionCard.OptionFour
        newCard.QusestionCard.OptionOne = source.QusestionCard.OptionOne
        newCard.QusestionCard.OptionSix = source.QusestionCard.OptionSix
        newCard.QusestionCard.OptionThree = source.QusestionCard.OptionThree
        newCard.QusestionCard.OptionTwo = source.QusestionCard.OptionTwo
        newCard.QusestionCard.Ques = source.QusestionCard.Ques
        newCard.QusestionCard.QuesCategory = source.QusestionCard.QuesCategory
        newCard.QusestionCard.QuesHint = source.QusestionCard.QuesHint
        newCard.QusestionCard.QuesId = source.QusestionCard.QuesId
        newCard.QusestionCard.QuizCategory = source.QusestionCard.QuizCategory
        newCard.QusestionCard.QuizId = source.QusestionCard.QuizId
        newCard.QusestionCard.TopicCategory = source.QusestionCard.TopicCategory

        newCard.Status.AlertUser = source.Status.AlertUser
        newCard.Status.CurrentQuestion = source.Status.CurrentQuestion
        newCard.Status.HowManyAnsweredThisCorrectly = source.Status.HowManyAnsweredThisCorrectly
        newCard.Status.IsAnswered = source.Status.IsAnswered
        newCard.Status.IsCorrectAnswered = source.Status.IsCorrectAnswered
        newCard.Status.IsFirstQuestion = source.Status.IsFirstQuestion
        newCard.Status.IsLastQuestion = source.Status.IsLastQuestion
        newCard.Status.CorrectQuestionCount = source.Status.CorrectQuestionCount 'Score


        Return newCard

    End Function

    ''' <summary>
    ''' This functions validates the answers of a card
    ''' Provided from the Framework and Checks whether answer is correct or not
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ValidateAnswer(ByVal currentCard As QuizCard) As String Implements IQuizEngine.ValidateAnswer
        ' The answer is read from the XML file by the card's number, not from the answer carried
        ' on the card.
        Return XmlHandler.GetQuestionById(CStr(currentCard.Status.CurrentQuestion)).CorrectAnswer

    End Function

End Class


Public Interface IQuizEngine

    Function ReadAllQuestions() As List(Of String)
    Function GetNextQuestion(ByVal quizCard As QuizCard) As QuizCard
    Sub SubmitQuestionCardToCache(ByVal quizCard As QuizCard)
    Function GetPrevQuestion(ByVal quizCard As QuizCard) As QuizCard
    Function ValidateAnswer(ByVal card As QuizCard) As String


End Interface
