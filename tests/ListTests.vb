Imports Xunit

Public Class ListTests
    ''' <summary>
    ''' Assert.Equal compares order, so every listing of all restaurants must come back in exactly
    ''' this order.
    ''' </summary>
    ReadOnly Everyone As String() = {"Caffe Milano", "Osteria Toscana", "Pizzeria Napoli", "Trattoria Roma"}

    <Fact>
    Public Sub SiteRootListsEveryRestaurantWithItsStarsAndDetailsLink()
        Dim site As New Browser
        ' An empty path opens the site root; one whole row is checked: the details link, the
        ' address and five asterisks.
        site.Open("")
        Assert.Equal(Everyone, site.Restaurants())
        Assert.Contains("<a href=""details.aspx?ID=3"">Osteria Toscana</a></td><td>7 Borough High Street, SE1 9QQ</td><td>*****</td>", site.Page)
    End Sub

    <Fact>
    Public Sub TagSearchShowsOnlyTheRestaurantsWithThatTag()
        Dim site As New Browser
        site.Open("list.aspx")
        ' The search is a postback that must redirect to the tag's list URL, with the space
        ' encoded as +; Browser follows redirects, so Address is the final URL.
        site.Post(New Dictionary(Of String, String) From {{"tb_TagSearch", "family friendly"}, {"btn_TagSearch", "Search"}})
        Assert.EndsWith("list.aspx?TagName=family+friendly", site.Address.ToString())
        Assert.Equal({"Osteria Toscana"}, site.Restaurants())
    End Sub

    <Fact>
    Public Sub EmptyTagSearchShowsEveryRestaurant()
        Dim site As New Browser
        site.Open("list.aspx?TagName=pizza")
        ' An empty search posted from a filtered page must drop the filter and show everyone
        ' again, not look for an empty tag.
        site.Post(New Dictionary(Of String, String) From {{"tb_TagSearch", ""}, {"btn_TagSearch", "Search"}})
        Assert.Equal(Everyone, site.Restaurants())
    End Sub

    <Fact>
    Public Sub TagLinkShowsTheRestaurantsThatCarryIt()
        Dim site As New Browser
        site.Open("list.aspx")
        ' The tag links use single-quoted hrefs, so the expected markup must match that quoting
        ' exactly.
        Assert.Contains("<a href='list.aspx?TagName=pizza'>pizza</a>", site.Page)
        site.Open("list.aspx?TagName=pizza")
        Assert.Contains("Pizzeria Napoli", site.Restaurants())
        Assert.Contains("Trattoria Roma", site.Restaurants())
        Assert.DoesNotContain("Osteria Toscana", site.Restaurants())
    End Sub
End Class
