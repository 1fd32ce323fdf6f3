' Lists records in a grid, optionally filtered by a tag name passed in the query string, and
' renders ratings as asterisks.
Imports System.Text

Public Class list
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing TagName gives Nothing, which VB treats as equal to an empty string, so both
        ' cases show the unfiltered source.
        If Request.Params("TagName") = "" Then
            GridView1.DataSourceID = "SqlDataSource1"
        Else
            GridView1.DataSourceID = "SqlDataSource3"
        End If

    End Sub

    Protected Function ShowStars(ByVal numstars As String)

        Dim result As New StringBuilder
        Dim max As Integer
        max = numstars

        For i As Integer = 1 To max Step 1
            result.Append("*")
        Next

        Return result


    End Function

    Protected Sub btn_TagSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_TagSearch.Click

        ' Encoding keeps spaces and symbols in the search text intact, and the reloaded page then
        ' picks the filtered source.
        Dim strRedirect As String = "list.aspx?TagName=" & Server.UrlEncode(tb_TagSearch.Text)

        Response.Redirect(strRedirect)

    End Sub

    Protected Sub GridView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.SelectedIndexChanged

    End Sub

    Protected Sub Repeater1_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles Repeater1.ItemCommand

    End Sub
End Class
