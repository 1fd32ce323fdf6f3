<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="MembersDetails.aspx.vb" Inherits="LondonItalianRestaurants.MembersDetails" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Members' details</title>
</head>
<body>
    <form id="form1" runat="server">
    <h1>Members' details</h1>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" />
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT DinerId, FirstName, LastName, Gender, Address, Telephone, Email, DateOfBirth FROM UserProfile ORDER BY DinerId" />
    <p><a href="Members.aspx">Members</a> | <a href="list.aspx">Restaurants</a></p>
    </form>
</body>
</html>
