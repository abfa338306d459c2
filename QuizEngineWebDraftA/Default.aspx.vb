' Shows one quiz card at a time and acts as the view that CardPresenter works through. On first
' load it asks the presenter for the first card of the quiz named by the "qid" query string and
' renders it. The page keeps no card between requests, so the card's state lives in labels and the
' hidden quizId field. FillQuizCardDetailsFromPage rebuilds a QuizCard from those before each
' presenter call. Choosing an option locks the list and hands the page to Validate_Handler, and
' Next hands it to Submit_Handler only once the card is marked answered.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Presenter
Imports View
Imports QuizEntities
Partial Public Class _Default
    Inherits System.Web.UI.Page
    Implements View.card

    ''' <summary>
    ''' A new presenter is created with each page instance, so it lasts for one request only.
    ''' </summary>
    Private CardPresenter As New CardPresenter
    ''' <summary>
    ''' Set on first load or rebuilt from the page on postbacks; it is not carried across requests.
    ''' </summary>
    Private _card As QuizCard
    Private _quiz_Id As String
    Private _selectedAnswer As Integer


    Public Property Card() As QuizCard Implements View.card.Card
        Get
            Return Me._card
        End Get
        Set(ByVal value As QuizCard)
            Me._card = value
        End Set
    End Property

    Public ReadOnly Property Quiz_Id() As String Implements View.card.Quiz_Id
        Get
            ' Reads the hidden field on every call, so it returns the value that was posted back.
            Me._quiz_Id = quizId.Value
            Return _quiz_Id
        End Get
    End Property


    Public ReadOnly Property SelectedAnswer() As Integer Implements View.card.SelectedAnswer
        Get
            ' SelectedIndex is zero-based and -1 with no selection, so the result is one-based:
            ' the third option gives 3, and no selection gives 0.
            _selectedAnswer = RBLQuestionCard.SelectedIndex
            _selectedAnswer = _selectedAnswer + 1
            Return _selectedAnswer
        End Get
    End Property
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Skips loading on postbacks so the first card does not overwrite the state posted back
        ' from the labels.
        If IsPostBack Then
            Return
        End If
        Dim quizCard As QuizCard = CardPresenter.GetFirstCard(Request.QueryString("qid"))
        Card = quizCard
        ShowQuestionCard(quizCard)
    End Sub

    Public Sub ShowQuestionCard(ByVal quizCard As QuizEntities.QuizCard) Implements View.card.ShowQuestion
        lblQuestion.Text = quizCard.QusestionCard.Ques

        RBLQuestionCard.Items.Clear()
        ' The order added here fixes the numbering SelectedAnswer returns, with OptionOne as 1
        ' through OptionFour as 4.
        RBLQuestionCard.Items.Add(quizCard.QusestionCard.OptionOne)
        RBLQuestionCard.Items.Add(quizCard.QusestionCard.OptionTwo)
        RBLQuestionCard.Items.Add(quizCard.QusestionCard.OptionThree)
        RBLQuestionCard.Items.Add(quizCard.QusestionCard.OptionFour)

        ' Carries the quiz id across postbacks for Quiz_Id and FillQuizCardDetailsFromPage.
        quizId.Value = quizCard.QuizUniqueId

        ' These labels also store state; FillQuizCardDetailsFromPage converts their text back, so
        ' the two must change together.
        lblTotalQuestion.Text = quizCard.QuestionCount
        lblCurrentCardNo.Text = quizCard.Status.CurrentQuestion
        lblIsAnswered.Text = quizCard.Status.IsAnswered
        lblIsCorrectAnswered.Text = quizCard.Status.IsCorrectAnswered
        lblCorrectAnswerCount.Text = quizCard.Status.CorrectQuestionCount


    End Sub
    Private Function TranslateAnswerBooleanToText(ByVal IsCorrect As Boolean)
        If IsCorrect = True Then
            ' Inline background that ClearUIFromAnswerChanges removes before the next card.
            AnswerBar.Attributes.CssStyle.Add("Background", "#00FF00")
            Return "Correct Answer"
        Else
            AnswerBar.Attributes.CssStyle.Add("Background", "#FF0000")
            Return "Incorrect Answer"
        End If
    End Function

    Private Function GetScore(ByVal quizCard As QuizEntities.QuizCard)
        ' Percentage of correct answers up to the current question; 3 correct at question 4 gives
        ' 75, and 2 of 3 gives a long decimal string.
        Return ((quizCard.Status.CorrectQuestionCount / quizCard.Status.CurrentQuestion) * 100).ToString
    End Function

    Public Sub showAnswer(ByVal quizCard As QuizEntities.QuizCard) Implements View.card.ShowAnswer
        lblIsCorrectAnswered.Text = quizCard.Status.IsCorrectAnswered
        lblCorrectAnswerCount.Text = quizCard.Status.CorrectQuestionCount
        lblScore.Text = GetScore(quizCard)
        lblIsAnswered.Text = quizCard.Status.IsAnswered
        lblAnswerText.Text = TranslateAnswerBooleanToText(quizCard.Status.IsCorrectAnswered)
    End Sub
    Public Sub ShowResults(ByVal quizCard As QuizEntities.QuizCard) Implements View.card.ShowResults
        lblQuestion.Text = "Thanks"
        lblCurrentCardNo.Text = quizCard.Status.CurrentQuestion
        lblIsAnswered.Text = quizCard.Status.IsAnswered
        lblIsCorrectAnswered.Text = quizCard.Status.IsCorrectAnswered
        lblScore.Text = GetScore(quizCard)
        lblCorrectAnswerCount.Text = quizCard.Status.CorrectQuestionCount

        RBLQuestionCard.Visible = False
        btnNext.Visible = False
    End Sub

    Protected Sub RBLQuestionCard_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBLQuestionCard.SelectedIndexChanged
        ' Locks the choice after the first selection; btnNext_Click turns it back on.
        RBLQuestionCard.Enabled = False
        FillQuizCardDetailsFromPage()
        CardPresenter.Validate_Handler(Me.Page)
    End Sub
    Public Sub FillQuizCardDetailsFromPage() Implements View.card.FillQuizCardDetailsFromPage
        ' Only the status and quiz id are restored; question text and options are not.
        Card = New QuizCard
        ' Label text is converted implicitly to the status property types.
        Card.Status.CurrentQuestion = lblCurrentCardNo.Text
        Card.Status.IsAnswered = lblIsAnswered.Text
        Card.Status.IsCorrectAnswered = lblIsCorrectAnswered.Text
        Card.Status.CorrectQuestionCount = lblCorrectAnswerCount.Text
        Card.QuizUniqueId = quizId.Value
    End Sub

    Private Sub ClearUIFromAnswerChanges()
        AnswerBar.Attributes.CssStyle.Clear()
        lblAnswerText.Text = ""
    End Sub

    Protected Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ClearUIFromAnswerChanges()
        FillQuizCardDetailsFromPage()
        ' Next does nothing until the card is recorded as answered, though the answer display is
        ' already cleared.
        If Card.Status.IsAnswered = False Then
            Return
        End If

        RBLQuestionCard.Enabled = True
        CardPresenter.Submit_Handler(Me)
    End Sub

End Class
