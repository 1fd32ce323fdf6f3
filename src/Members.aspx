<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Members.aspx.vb" Inherits="LondonItalianRestaurants.Members" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Members</title>
</head>
<body>
    <form id="form1" runat="server">
    <h1>Members</h1>
    <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateRows="False">
        <Fields>
            <asp:BoundField HeaderText="Member" DataField="DinerId" />
            <asp:BoundField HeaderText="First name" DataField="FirstName" />
            <asp:BoundField HeaderText="Last name" DataField="LastName" />
            <asp:BoundField HeaderText="Gender" DataField="Gender" />
            <asp:BoundField HeaderText="Email" DataField="Email" />
            <asp:ImageField HeaderText="Portrait" DataImageUrlField="Portrait" />
        </Fields>
    </asp:DetailsView>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource2" DataKeyNames="DinerId">
        <LayoutTemplate>
            <ul><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></ul>
        </LayoutTemplate>
        <ItemTemplate>
            <li><%# Eval("FirstName") %> <%# Eval("LastName") %> <asp:LinkButton ID="btn_Select" runat="server" CommandName="Select" Text="Select" /></li>
        </ItemTemplate>
        <SelectedItemTemplate>
            <li><b><%# Eval("FirstName") %> <%# Eval("LastName") %></b></li>
        </SelectedItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT * FROM UserProfile WHERE DinerId = ?">
        <SelectParameters>
            <asp:ControlParameter Name="DinerId" ControlID="ListView1" PropertyName="SelectedValue" />
        </SelectParameters>
    </asp:SqlDataSource>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT DinerId, FirstName, LastName FROM UserProfile ORDER BY DinerId" />
    <p><a href="MembersDetails.aspx">All members' details</a> | <a href="list.aspx">Restaurants</a></p>
    </form>
</body>
</html>
