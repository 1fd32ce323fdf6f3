Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

Public Class RecipeTests
    <Fact>
    Public Sub SignedInUserAddsTwoRecipesThatAreListedWithTheirPictures()
        Dim site As New Browser
        site.SignIn("anna")
        Dim picture As Byte() = File.ReadAllBytes(Path.Combine(Browser.SiteDir, "pictures", "event2.png"))
        For Each recipe In {"Risotto alla Milanese", "Tiramisu"}
            site.Open("AddRecipe.aspx")
            site.Post(New Dictionary(Of String, String) From {
                {"tb_RecipeName", recipe}, {"tb_CookTime", "40 minutes"}, {"tb_Serves", "4"}, {"tb_Difficulty", "Easy"},
                {"tb_Ingredients", "Rice, saffron"}, {"tb_CookingSteps", "Stir"}, {"rbl_MichelinStars", "2"}, {"btn_Submit", "Add recipe"}},
                "fup_recipe", "dish.png", picture)
            Assert.EndsWith("/UserRecipe.aspx", site.Address.AbsolutePath)
        Next
        Dim rows As MatchCollection = Regex.Matches(site.Page, "<td>([^<]*)</td><td>40 minutes</td>.*?<td>2</td><td>([^<]*)</td><td><img src=""([^""]*)""", RegexOptions.Singleline)
        Assert.Equal({"Risotto alla Milanese", "Tiramisu"}, From row As Match In rows Select row.Groups(1).Value)
        For Each row As Match In rows
            Assert.Equal("anna", row.Groups(2).Value)
            Assert.Matches("^pictures/[0-9a-f-]{36}\.png$", row.Groups(3).Value)
            Assert.True(site.Served(row.Groups(3).Value))
        Next
    End Sub
End Class
