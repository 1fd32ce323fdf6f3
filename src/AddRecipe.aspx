<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="AddRecipe.aspx.vb" Inherits="LondonItalianRestaurants.AddRecipe" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Add a recipe</title>
</head>
<body>
    <form id="form1" runat="server">
    <h1>Add a recipe</h1>
    <table>
        <tr>
            <td>Recipe name</td>
            <td><asp:TextBox ID="tb_RecipeName" runat="server" /></td>
            <td><asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="tb_RecipeName" ErrorMessage="Please enter the recipe name." /></td>
        </tr>
        <tr>
            <td>Cooking time</td>
            <td><asp:TextBox ID="tb_CookTime" runat="server" /></td>
            <td><asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="tb_CookTime" ErrorMessage="Please enter the cooking time." /></td>
        </tr>
        <tr>
            <td>Number served</td>
            <td><asp:TextBox ID="tb_Serves" runat="server" /></td>
            <td><asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="tb_Serves" ErrorMessage="Please enter the number served." /></td>
        </tr>
        <tr>
            <td>Difficulty</td>
            <td><asp:TextBox ID="tb_Difficulty" runat="server" /></td>
            <td><asp:RequiredFieldValidator ID="RequiredFieldValidator4" runat="server" ControlToValidate="tb_Difficulty" ErrorMessage="Please enter the difficulty." /></td>
        </tr>
        <tr>
            <td>Ingredients</td>
            <td><asp:TextBox ID="tb_Ingredients" runat="server" TextMode="MultiLine" Rows="5" Columns="50" /></td>
            <td><asp:RequiredFieldValidator ID="RequiredFieldValidator5" runat="server" ControlToValidate="tb_Ingredients" ErrorMessage="Please enter the ingredients." /></td>
        </tr>
        <tr>
            <td>Cooking steps</td>
            <td><asp:TextBox ID="tb_CookingSteps" runat="server" TextMode="MultiLine" Rows="5" Columns="50" /></td>
            <td><asp:RequiredFieldValidator ID="RequiredFieldValidator9" runat="server" ControlToValidate="tb_CookingSteps" ErrorMessage="Please enter the cooking steps." /></td>
        </tr>
        <tr>
            <td>Picture</td>
            <td><asp:FileUpload ID="fup_recipe" runat="server" /></td>
            <td><asp:RequiredFieldValidator ID="RequiredFieldValidator10" runat="server" ControlToValidate="fup_recipe" ErrorMessage="Please choose a picture." /></td>
        </tr>
        <tr>
            <td>Michelin stars</td>
            <td>
                <asp:RadioButtonList ID="rbl_MichelinStars" runat="server" RepeatDirection="Horizontal">
                    <asp:ListItem>0</asp:ListItem>
                    <asp:ListItem>1</asp:ListItem>
                    <asp:ListItem>2</asp:ListItem>
                    <asp:ListItem>3</asp:ListItem>
                </asp:RadioButtonList>
            </td>
            <td><asp:RequiredFieldValidator ID="RequiredFieldValidator8" runat="server" ControlToValidate="rbl_MichelinStars" ErrorMessage="Please choose the Michelin stars." /></td>
        </tr>
    </table>
    <asp:Button ID="btn_Submit" runat="server" Text="Add recipe" />
    <p><a href="UserRecipe.aspx">Recipes</a> | <a href="list.aspx">Restaurants</a></p>
    </form>
</body>
</html>
