<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="list.aspx.vb" Inherits="LondonItalianRestaurants.list" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>London's Italian Restaurants</title>
</head>
<body>
    <form id="form1" runat="server">
    <h1>London's Italian Restaurants</h1>
    <p>
        Search by tag: <asp:TextBox ID="tb_TagSearch" runat="server" />
        <asp:Button ID="btn_TagSearch" runat="server" Text="Search" />
    </p>
    <p>
        Tags:
        <asp:Repeater ID="Repeater1" runat="server" DataSourceID="SqlDataSource2">
            <ItemTemplate><a href='list.aspx?TagName=<%# Server.UrlEncode(Eval("TagName")) %>'><%# Eval("TagName") %></a></ItemTemplate>
            <SeparatorTemplate> | </SeparatorTemplate>
        </asp:Repeater>
    </p>
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" EmptyDataText="No restaurant carries this tag.">
        <Columns>
            <asp:HyperLinkField HeaderText="Restaurant" DataTextField="RestaurantName" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="details.aspx?ID={0}" />
            <asp:BoundField HeaderText="Address" DataField="Address" />
            <asp:TemplateField HeaderText="Rating">
                <ItemTemplate><%# ShowStars(Eval("Rating")) %></ItemTemplate>
            </asp:TemplateField>
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT * FROM Restaurants ORDER BY RestaurantName" />
    <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT DISTINCT Restaurants.* FROM (Restaurants INNER JOIN RestaurantTags ON Restaurants.ID = RestaurantTags.Restaurant_fkid) INNER JOIN Tags ON RestaurantTags.Tag_fkID = Tags.ID WHERE Tags.TagName = ? ORDER BY RestaurantName">
        <SelectParameters>
            <asp:QueryStringParameter Name="TagName" QueryStringField="TagName" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT ID, TagName FROM Tags ORDER BY TagName" />
    <p><a href="events.aspx">Events</a> | <a href="Members.aspx">Members</a> | <a href="ProfileEditing.aspx">My profile</a> | <a href="AddRecipe.aspx">Add a recipe</a> | <a href="UserRecipe.aspx">Recipes</a></p>
    </form>
</body>
</html>
