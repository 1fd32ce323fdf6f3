<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Login.aspx.vb" Inherits="LondonItalianRestaurants.Login" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Sign in</title>
</head>
<body>
    <form id="form1" runat="server">
    <h1>Sign in</h1>
    <p>User name: <asp:TextBox ID="tb_UserName" runat="server" /></p>
    <p>Password: <asp:TextBox ID="tb_Password" runat="server" TextMode="Password" /></p>
    <asp:Button ID="btn_Login" runat="server" Text="Sign in" />
    <p><asp:Label ID="lbl_Message" runat="server" /></p>
    </form>
</body>
</html>
