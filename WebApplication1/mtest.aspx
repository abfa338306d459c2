<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebApplication1.mtest" %>
<%@ Register TagPrefix="mobile" Namespace="System.Web.UI.MobileControls" Assembly="MobileControls" %>
<!DOCTYPE html>
<html>
<head>
    <title>Mobile test</title>
</head>
<body>
    <mobile:Form ID="f1" runat="server">Mobile test page</mobile:Form>
</body>
</html>
