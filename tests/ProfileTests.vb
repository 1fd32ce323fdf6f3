Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

Public Class ProfileTests
    ''' <summary>
    ''' A real PNG from the site's own pictures folder, so the saved copy can be compared byte for
    ''' byte.
    ''' </summary>
    ReadOnly Png As Byte() = File.ReadAllBytes(Path.Combine(Browser.SiteDir, "pictures", "event1.png"))

    ''' <summary>
    ''' A full profile form; 29 February 1996 is a real date because 1996 is a leap year, so the
    ''' date check passes unless a test changes a value.
    ''' </summary>
    Private Shared Function Profile(ByVal firstName As String, ByVal email As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"tb_FirstName", firstName}, {"tb_LastName", "Changed"}, {"ddl_Day", "29"}, {"ddl_Month", "2"}, {"ddl_Year", "1996"},
            {"tb_Gender", "Other"}, {"tb_Address", "1 New Street"}, {"tb_Telephone", "07700 900999"}, {"tb_Email", email}, {"btn_Submit", "Save"}}
    End Function

    ''' <summary>
    ''' The portrait's src after the last request; an empty string when no such img is on the page.
    ''' </summary>
    Private Shared Function Portrait(ByVal site As Browser) As String
        Return Regex.Match(site.Page, "<img id=""imgprofilepicture"" src=""([^""]*)""").Groups(1).Value
    End Function

    <Fact>
    Public Sub SignedInUserSeesTheirStoredProfile()
        Dim site As New Browser
        ' SignIn posts the login form and follows the redirect, so the page checked is the landing
        ' page, with the stored month (11) and year selected.
        site.SignIn("giulia")
        Assert.EndsWith("/ProfileEditing.aspx", site.Address.AbsolutePath)
        Assert.Contains("value=""Giulia""", site.Page)
        Assert.Contains("value=""giulia@example.com""", site.Page)
        Assert.Contains("<option selected=""selected"" value=""11"">November</option>", site.Page)
        Assert.Contains("<option selected=""selected"" value=""1990"">1990</option>", site.Page)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Dim site As New Browser
        site.Open("Login.aspx")
        site.Post(New Dictionary(Of String, String) From {{"tb_UserName", "anna"}, {"tb_Password", "lasagne"}, {"btn_Login", "Sign in"}})
        Assert.Contains("Wrong user name or password.", site.Page)
        ' A refused sign-in leaves no cookie, so the protected page redirects back to Login.aspx.
        site.Open("ProfileEditing.aspx")
        Assert.EndsWith("/Login.aspx", site.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub AnonymousUsersAreSentToSignIn()
        Dim site As New Browser
        For Each page In {"ProfileEditing.aspx", "AddRecipe.aspx"}
            site.Open(page)
            Assert.EndsWith("/Login.aspx", site.Address.AbsolutePath)
        Next
    End Sub

    <Fact>
    Public Sub SavingWithAPngStoresTheValuesAndThePortrait()
        Dim site As New Browser
        site.SignIn("luca")
        ' The file field is sent together with the new values in one post, as the page's Save
        ' button would send them.
        site.Post(Profile("Lucas", "lucas@example.com"), "fup_portrait", "me.png", Png)
        Assert.Contains("value=""Lucas""", site.Page)
        Assert.Contains("value=""lucas@example.com""", site.Page)
        Assert.Contains("<option selected=""selected"" value=""29"">29</option>", site.Page)
        ' 36 characters of hex digits and hyphens fit a GUID written with hyphens, so each saved
        ' portrait gets a new name.
        Assert.Matches("^pictures/[0-9a-f-]{36}\.png$", Portrait(site))
        ' The src is relative, so it is joined to SiteDir to read the saved file and passed to
        ' Served as it stands.
        Assert.Equal(Png, File.ReadAllBytes(Path.Combine(Browser.SiteDir, Portrait(site))))
        Assert.True(site.Served(Portrait(site)))
    End Sub

    <Fact>
    Public Sub SavingWithATextFileKeepsTheOldPortraitAndSavesNoFile()
        Dim site As New Browser
        site.SignIn("marco")
        ' Listing the folder before and after shows whether a file was written; this needs the
        ' one-test-at-a-time rule set for the assembly.
        Dim before As String() = Browser.Pictures()
        site.Post(Profile("Marcus", "marcus@example.com"), "fup_portrait", "me.png", Text.Encoding.UTF8.GetBytes("not a picture"))
        Assert.Contains("value=""Marcus""", site.Page)
        Assert.Contains("value=""marcus@example.com""", site.Page)
        ' Text sent under a .png name is not taken as a picture: the values are saved, but the
        ' existing portrait path stays.
        Assert.Equal("pictures/portrait.png", Portrait(site))
        Assert.Equal(before, Browser.Pictures())
    End Sub

    <Fact>
    Public Sub ADayThatTheMonthLacksIsRefusedAndNothingIsSaved()
        Dim site As New Browser
        site.SignIn("anna")
        Dim before As String() = Browser.Pictures()
        Dim values As Dictionary(Of String, String) = Profile("Annie", "annie@example.com")
        ' Day 31 with month 2 is 31 February, which does not exist; the page must answer 200 with
        ' a message and save neither the picture nor the name.
        values("ddl_Day") = "31"
        site.Post(values, "fup_portrait", "me.png", Png)
        Assert.Equal(Net.HttpStatusCode.OK, site.Status)
        Assert.Contains("Please choose a date of birth that exists.", site.Page)
        Assert.Equal(before, Browser.Pictures())
        ' The page is opened again so that the stored profile is checked, not the form that was
        ' just posted back.
        site.Open("ProfileEditing.aspx")
        Assert.DoesNotContain("value=""Annie""", site.Page)
    End Sub
End Class
