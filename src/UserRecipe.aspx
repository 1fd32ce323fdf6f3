<%@ Page Language="vb" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Recipes</title>
</head>
<body>
    <form id="form1" runat="server">
    <h1>Recipes</h1>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateColumns="False" EmptyDataText="No recipe yet.">
        <Columns>
            <asp:BoundField HeaderText="Recipe" DataField="RecipeName" />
            <asp:BoundField HeaderText="Cooking time" DataField="CookTime" />
            <asp:BoundField HeaderText="Serves" DataField="Serves" />
            <asp:BoundField HeaderText="Difficulty" DataField="Difficulty" />
            <asp:BoundField HeaderText="Ingredients" DataField="Ingredients" />
            <asp:BoundField HeaderText="Cooking steps" DataField="CookingSteps" />
            <asp:BoundField HeaderText="Michelin stars" DataField="MichelinStars" />
            <asp:BoundField HeaderText="Added by" DataField="AddedBy" />
            <asp:ImageField HeaderText="Picture" DataImageUrlField="RecipePicture" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
        SelectCommand="SELECT * FROM UserRecipe ORDER BY ID" />
    <p><a href="AddRecipe.aspx">Add a recipe</a> | <a href="list.aspx">Restaurants</a></p>
    </form>
</body>
</html>
