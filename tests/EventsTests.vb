Imports System.Text.RegularExpressions
Imports Xunit

Public Class EventsTests
    <Fact>
    Public Sub EventsPageShowsBothPicturesAndEachIsServed()
        Dim site As New Browser
        site.Open("events.aspx")
        Assert.Equal(Net.HttpStatusCode.OK, site.Status)
        For Each image In {"Image1", "Image2"}
            ' The src is read from the rendered img tag and fetched as given; only a 200 reply
            ' counts as served.
            Dim source As String = Regex.Match(site.Page, "<img id=""" & image & """ src=""([^""]+)""").Groups(1).Value
            Assert.True(site.Served(source), image & " is not served: " & source)
        Next
    End Sub
End Class
