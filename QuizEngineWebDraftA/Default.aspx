<%@ Page Language="C#" AutoEventWireup="false" Inherits="QuizEngineWebDraft_A._Default" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Quiz</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:HyperLink ID="hlink1" runat="server" NavigateUrl="Default.aspx?qid=1">Quiz 1</asp:HyperLink> |
        <asp:HyperLink ID="hlink2" runat="server" NavigateUrl="Default.aspx?qid=2">Quiz 2</asp:HyperLink> |
        <asp:HyperLink ID="hlink3" runat="server" NavigateUrl="Default.aspx?qid=3">Quiz 3</asp:HyperLink> |
        <asp:HyperLink ID="hlink4" runat="server" NavigateUrl="Default.aspx?qid=4">Quiz 4</asp:HyperLink> |
        <asp:HyperLink ID="hlink5" runat="server" NavigateUrl="Default.aspx?qid=5">Quiz 5</asp:HyperLink>
        <p>
            Card <asp:Label ID="lblCurrentCardNo" runat="server" /> of <asp:Label ID="lblTotalQuestion" runat="server" /> |
            Answered: <asp:Label ID="lblIsAnswered" runat="server" /> |
            Correct: <asp:Label ID="lblIsCorrectAnswered" runat="server" /> |
            Correct count: <asp:Label ID="lblCorrectAnswerCount" runat="server" /> |
            Score: <asp:Label ID="lblScore" runat="server" />
        </p>
        <h2><asp:Label ID="lblQuestion" runat="server" /></h2>
        <asp:RadioButtonList ID="RBLQuestionCard" runat="server" AutoPostBack="true" />
        <div id="AnswerBar" runat="server"><asp:Label ID="lblAnswerText" runat="server" /></div>
        <asp:Button ID="btnNext" runat="server" Text="Next" />
        <asp:HiddenField ID="quizId" runat="server" />
    </form>
</body>
</html>
