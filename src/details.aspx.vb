' Lets a user attach tags to the restaurant identified by the query-string ID. The user can either
' tick existing tags in a checkbox list or create a new tag, and the page also renders star
' ratings as asterisk strings. Both button handlers open one OleDb connection from the configured
' ConnectionString, run parameterized inserts into RestaurantTags, and then close it.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Imports System.Text
Imports System.Configuration

Public Class Details
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


    ''' <summary>
    ''' Appends one asterisk per unit of the rating, so "3" gives "***". The string is converted to
    ''' Integer implicitly, so "0" or a negative value yields an empty builder and non-numeric text
    ''' throws.
    ''' </summary>
    Protected Function ShowStars(ByVal numstars As String)

        Dim result As New StringBuilder
        Dim max As Integer
        max = numstars

        For i As Integer = 1 To max Step 1
            result.Append("*")
        Next

        Return result


    End Function


    Protected Sub btn_AddTagsToDB_Click(sender As Object, e As System.EventArgs) Handles btn_addTagsToDB.Click

        Dim strSQL As String = "INSERT INTO RestaurantTags (Restaurant_fkid, Tag_fkID) VALUES (@f1,@f2)"
        Dim cn As New System.Data.OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim dbCmd As OleDbCommand


        ' One connection serves every insert in the loop; if no checkbox is selected, it is opened
        ' and closed without writing anything.
        cn.Open()

        'go through all the check buttons
        For Each cb As ListItem In cb_tags.Items

            'is it selected?
            If cb.Selected Then
                'then insert it into the database
                dbCmd = New OleDbCommand(strSQL, cn)
                ' OleDb binds parameters by position, not by name, so they must be added in the
                ' same order as the placeholders.
                dbCmd.Parameters.AddWithValue("@f1", Request.QueryString("ID"))
                dbCmd.Parameters.AddWithValue("@f2", cb.Value)
                dbCmd.ExecuteNonQuery()
            End If
        Next
        cn.Close()

    End Sub

    Protected Sub btn_NewTag_Click(sender As Object, e As System.EventArgs) Handles btn_NewTag.Click

        Dim strSQL As String = "INSERT INTO Tags (TagName) VALUES (@f1)"
        Dim cn As New System.Data.OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)

        cn.Open()

        'enter the new tag into the database
        Dim dbCmd As New OleDbCommand(strSQL, cn)

        dbCmd.Parameters.AddWithValue("@f1", tb_NewTag.Text)
        dbCmd.ExecuteNonQuery()

        'we now need to find the ID of the tag we just entered

        Dim command As OleDbCommand
        ' Takes the highest ID in Tags as the ID of the row just inserted.
        command = New OleDbCommand("SELECT top 1 ID from tags ORDER BY ID Desc", cn)
        Dim reader As OleDbDataReader = command.ExecuteReader
        reader.Read()

        Dim retval As Object = reader(0)
        ' The reader must be closed before the next command runs on the same connection.
        reader.Close()

        'we have the ID so now we update the restaurant to say that is one of its tags
        strSQL = "INSERT INTO RestaurantTags (Restaurant_fkid, Tag_fkID) VALUES (@f1,@f2)"

        Dim dbCmd2 As New OleDbCommand(strSQL, cn)
        dbCmd2.Parameters.AddWithValue("@f1", Request.QueryString("ID"))
        dbCmd2.Parameters.AddWithValue("@f2", retval)
        dbCmd2.ExecuteNonQuery()
        cn.Close()

        'finished


    End Sub

    Protected Sub DetailsView1_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DetailsViewPageEventArgs) Handles DetailsView1.PageIndexChanging

    End Sub

    Protected Sub cb_tags_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cb_tags.SelectedIndexChanged

    End Sub
End Class
