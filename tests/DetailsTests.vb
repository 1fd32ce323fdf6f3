Imports Xunit

''' <summary>
''' Each test uses a new Browser, so no sign-in cookie or page state carries over from one test to
''' the next.
''' </summary>
Public Class DetailsTests
    <Fact>
    Public Sub DetailsShowOneRestaurantWithItsStars()
        Dim site As New Browser
        site.Open("details.aspx?ID=2")
        ' ID=2 must render a grid with that one restaurant, with its rating shown as three
        ' asterisks and no other restaurant's name.
        Assert.Contains("<td>Restaurant</td><td>Pizzeria Napoli</td>", site.Page)
        Assert.Contains("<td>Rating</td><td>***</td>", site.Page)
        Assert.DoesNotContain("Trattoria Roma", site.Page)
    End Sub

    <Fact>
    Public Sub TickedTagsAreAddedToTheRestaurant()
        Dim site As New Browser
        site.Open("details.aspx?ID=4")
        ' The boxes are ordered by tag name: family friendly, pizza, romantic.
        site.Post(New Dictionary(Of String, String) From {{"cb_tags$1", "1"}, {"cb_tags$2", "2"}, {"btn_addTagsToDB", "Add the ticked tags"}})
        site.Open("list.aspx?TagName=pizza")
        Assert.Contains("Caffe Milano", site.Restaurants())
        site.Open("list.aspx?TagName=romantic")
        ' Assert.Equal compares order as well as content, so the romantic list must be exactly
        ' these two names in this order.
        Assert.Equal({"Caffe Milano", "Trattoria Roma"}, site.Restaurants())
        site.Open("list.aspx?TagName=family+friendly")
        Assert.DoesNotContain("Caffe Milano", site.Restaurants())
    End Sub

    <Fact>
    Public Sub NewTagIsListedAndFindsTheRestaurant()
        Dim site As New Browser
        site.Open("details.aspx?ID=3")
        ' The tag is added from ID 3's page, so its list must hold only Osteria Toscana; its link
        ' carries the space as + in the query string.
        site.Post(New Dictionary(Of String, String) From {{"tb_NewTag", "wine bar"}, {"btn_NewTag", "Add tag"}})
        site.Open("list.aspx")
        Assert.Contains("<a href='list.aspx?TagName=wine+bar'>wine bar</a>", site.Page)
        site.Open("list.aspx?TagName=wine+bar")
        Assert.Equal({"Osteria Toscana"}, site.Restaurants())
    End Sub
End Class
