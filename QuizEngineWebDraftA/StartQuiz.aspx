<%@ Page Language="C#" AutoEventWireup="false" Inherits="QuizEngineWebDraft_A.StartQuiz" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Start a Quiz</title>
</head>
<body>
    <form id="form2" runat="server">
        <h1>Choose a quiz</h1>
        <asp:HyperLink ID="hlink1" runat="server" NavigateUrl="Default.aspx?qid=1">Quiz 1</asp:HyperLink><br />
        <asp:HyperLink ID="hlink2" runat="server" NavigateUrl="Default.aspx?qid=2">Quiz 2</asp:HyperLink><br />
        <asp:HyperLink ID="hlink3" runat="server" NavigateUrl="Default.aspx?qid=3">Quiz 3</asp:HyperLink><br />
        <asp:HyperLink ID="hlink4" runat="server" NavigateUrl="Default.aspx?qid=4">Quiz 4</asp:HyperLink><br />
        <asp:HyperLink ID="hlink5" runat="server" NavigateUrl="Default.aspx?qid=5">Quiz 5</asp:HyperLink>
    </form>
</body>
</html>
