Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

Public Class RecipeTests
    ''' <summary>
    ''' A full recipe form; "40 minutes" and 2 stars are the cell values that the row pattern below
    ''' looks for.
    ''' </summary>
    Private Shared Function Recipe(ByVal name As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"tb_RecipeName", name}, {"tb_CookTime", "40 minutes"}, {"tb_Serves", "4"}, {"tb_Difficulty", "Easy"},
            {"tb_Ingredients", "Rice, saffron"}, {"tb_CookingSteps", "Stir"}, {"rbl_MichelinStars", "2"}, {"btn_Submit", "Add recipe"}}
    End Function

    <Fact>
    Public Sub SignedInUserAddsTwoRecipesThatAreListedWithTheirPictures()
        Dim site As New Browser
        site.SignIn("anna")
        Dim picture As Byte() = File.ReadAllBytes(Path.Combine(Browser.SiteDir, "pictures", "event2.png"))
        For Each name In {"Risotto alla Milanese", "Tiramisu"}
            site.Open("AddRecipe.aspx")
            ' Each recipe is posted from a freshly opened AddRecipe page so that the post carries
            ' that page's hidden fields.
            site.Post(Recipe(name), "fup_recipe", "dish.png", picture)
            Assert.EndsWith("/UserRecipe.aspx", site.Address.AbsolutePath)
        Next
        ' Each match is one recipe row: the name cell, the 40 minutes cell, then a lazy skip to
        ' the 2 cell, the next cell (the author) and the img src; Singleline lets .*? cross line
        ' breaks.
        Dim rows As MatchCollection = Regex.Matches(site.Page, "<td>([^<]*)</td><td>40 minutes</td>.*?<td>2</td><td>([^<]*)</td><td><img src=""([^""]*)""", RegexOptions.Singleline)
        ' Exactly these two rows must match, in this order, so no other recipe listed may take 40
        ' minutes and have 2 stars.
        Assert.Equal({"Risotto alla Milanese", "Tiramisu"}, From row As Match In rows Select row.Groups(1).Value)
        For Each row As Match In rows
            Assert.Equal("anna", row.Groups(2).Value)
            Assert.Matches("^pictures/[0-9a-f-]{36}\.png$", row.Groups(3).Value)
            Assert.True(site.Served(row.Groups(3).Value))
        Next
    End Sub

    <Fact>
    Public Sub APictureThatIsNotAnImageFileIsNotSaved()
        Dim site As New Browser
        site.SignIn("giulia")
        Dim before As String() = Browser.Pictures()
        site.Open("AddRecipe.aspx")
        Dim values As Dictionary(Of String, String) = Recipe("Minestrone")
        values("tb_CookTime") = "1 hour" ' the other test reads every recipe that takes 40 minutes
        ' A .txt file is uploaded: the recipe must still be saved and listed, but no file may be
        ' added under pictures/.
        site.Post(values, "fup_recipe", "recipe.txt", Text.Encoding.UTF8.GetBytes("Chop the vegetables"))
        Assert.EndsWith("/UserRecipe.aspx", site.Address.AbsolutePath)
        Assert.Contains("<td>Minestrone</td>", site.Page)
        Assert.Equal(before, Browser.Pictures())
    End Sub
End Class
