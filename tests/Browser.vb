Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

' The site runs one test at a time: some tests count the files under pictures/.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Uses the site that tests/run.sh serves (SITE_URL, its files in SITE_DIR) as a browser would: it keeps
''' the sign-in cookie, follows redirects, and posts a page's form back with the page's hidden fields.
''' </summary>
Public Class Browser
    Public Shared ReadOnly SiteDir As String = Environment.GetEnvironmentVariable("SITE_DIR")

    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer}) With {
        .BaseAddress = New Uri(If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8089/"))}

    Public Property Page As String
    Public Property Address As Uri
    Public Property Status As HttpStatusCode

    Public Function Open(ByVal path As String) As String
        Return Take(Client.GetAsync(path).Result)
    End Function

    ''' <summary>
    ''' Posts the form of the page last opened: its hidden fields, then the given fields, and a file
    ''' when one is given.
    ''' </summary>
    Public Function Post(ByVal fields As Dictionary(Of String, String), Optional ByVal fileField As String = Nothing,
                         Optional ByVal fileName As String = Nothing, Optional ByVal fileBytes As Byte() = Nothing) As String
        Dim values As New Dictionary(Of String, String)
        For Each hidden As Match In Regex.Matches(Page, "<input type=""hidden"" name=""([^""]*)"" id=""[^""]*"" value=""([^""]*)""")
            values(hidden.Groups(1).Value) = WebUtility.HtmlDecode(hidden.Groups(2).Value)
        Next
        For Each field In fields
            values(field.Key) = field.Value
        Next
        Dim form As New MultipartFormDataContent
        For Each value In values
            form.Add(New StringContent(value.Value), value.Key)
        Next
        If fileField IsNot Nothing Then
            form.Add(New ByteArrayContent(fileBytes), fileField, fileName)
        End If
        Dim action As String = WebUtility.HtmlDecode(Regex.Match(Page, "<form [^>]*action=""([^""]*)""").Groups(1).Value)
        Return Take(Client.PostAsync(New Uri(Address, action), form).Result)
    End Function

    Public Sub SignIn(ByVal user As String)
        Open("Login.aspx")
        Post(New Dictionary(Of String, String) From {{"tb_UserName", user}, {"tb_Password", "tiramisu"}, {"btn_Login", "Sign in"}})
    End Sub

    ''' <summary>
    ''' The restaurant names that the page's grid links to details.aspx.
    ''' </summary>
    Public Function Restaurants() As List(Of String)
        Return (From link As Match In Regex.Matches(Page, "href=""details\.aspx\?ID=\d+"">([^<]*)<") Select link.Groups(1).Value).ToList()
    End Function

    Public Function Served(ByVal path As String) As Boolean
        Return Client.GetAsync(path).Result.StatusCode = HttpStatusCode.OK
    End Function

    Public Shared Function Pictures() As String()
        Return Directory.GetFiles(Path.Combine(SiteDir, "pictures"))
    End Function

    Private Function Take(ByVal response As HttpResponseMessage) As String
        Status = response.StatusCode
        Address = response.RequestMessage.RequestUri
        Page = response.Content.ReadAsStringAsync().Result
        Return Page
    End Function
End Class
