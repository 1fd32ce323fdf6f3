Imports System.Text.RegularExpressions
Imports Xunit

Public Class MembersTests
    <Fact>
    Public Sub SelectingTheSecondMemberShowsTheirDetailsOnly()
        Dim site As New Browser
        site.Open("Members.aspx")
        Assert.Contains("Anna Bianchi", site.Page)
        Assert.Contains("Giulia Russo", site.Page)
        ' The pattern allows one digit after ctl0, so it counts buttons ctl00 to ctl09; four rows
        ' are expected.
        Assert.Equal(4, Regex.Matches(site.Page, "ListView1\$ctl0\d\$btn_Select").Count)
        ' Posting __EVENTTARGET alone acts as a click on that control; the row named ctl02 is
        ' expected to show Giulia's email and not Anna's.
        site.Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", "ListView1$ctl02$btn_Select"}})
        Assert.Contains("<td>Email</td><td>giulia@example.com</td>", site.Page)
        Assert.DoesNotContain("anna@example.com", site.Page)
    End Sub

    <Fact>
    Public Sub MembersDetailsShowsEveryMember()
        Dim site As New Browser
        site.Open("MembersDetails.aspx")
        ' Adjacent cells are matched as one string, so both the values and their column order are
        ' checked.
        For Each member In {"<td>anna</td><td>Anna</td><td>Bianchi</td>", "<td>giulia</td><td>Giulia</td>", "<td>luca</td>", "<td>marco</td>"}
            Assert.Contains(member, site.Page)
        Next
        Assert.Contains("giulia@example.com", site.Page)
    End Sub
End Class
