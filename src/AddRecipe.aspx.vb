Imports System.Data.OleDb
Imports System.Configuration

Public Class AddRecipe
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub tb_CookTime_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_CookTime.TextChanged

    End Sub

    Protected Sub btn_Submit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Submit.Click
        ' IsValid reflects the page's validators, so when any of them fails, nothing is saved or
        ' inserted.
        If Not IsValid Then Exit Sub
        ' A GUID stem keeps two uploads with the same name apart, while getSuffix keeps the
        ' extension, so "dish.photo.JPG" becomes a new GUID followed by ".JPG".
        Dim s_PictureName As String = Guid.NewGuid.ToString() & getSuffix(fup_recipe.FileName)
        ' Only a picture's extension is saved under pictures/, where the site serves the file.
        If fup_recipe.HasFile AndAlso Array.IndexOf({".jpg", ".jpeg", ".png", ".gif"}, CStr(getSuffix(fup_recipe.FileName)).ToLowerInvariant()) >= 0 Then
            fup_recipe.SaveAs(Server.MapPath("pictures") & "/" & s_PictureName)
        End If

        Dim s_Query As String = "INSERT INTO UserRecipe (RecipeName,CookTime,Serves,Difficulty,Ingredients,CookingSteps,MichelinStars,AddedBy,RecipePicture) " &
        "VALUES (@f1,@f2,@f3,f4,@f5,@f6,@f7,@f8,@f9)"
        Dim objConnection As New Data.OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        Dim objCommand As New Data.OleDb.OleDbCommand(s_Query, objConnection)

        ' OleDb binds parameters by the order in which they are added, so these calls must follow
        ' the column order of the VALUES list.
        objCommand.Parameters.AddWithValue("@f1", tb_RecipeName.Text)
        objCommand.Parameters.AddWithValue("@f2", tb_CookTime.Text)
        objCommand.Parameters.AddWithValue("@f3", tb_Serves.Text)
        objCommand.Parameters.AddWithValue("@f4", tb_Difficulty.Text)
        objCommand.Parameters.AddWithValue("@f5", tb_Ingredients.Text)
        objCommand.Parameters.AddWithValue("@f6", tb_CookingSteps.Text)
        objCommand.Parameters.AddWithValue("@f7", rbl_MichelinStars.SelectedValue)
        ' AddedBy takes the signed-in user's name, so each row is tied to its author.
        objCommand.Parameters.AddWithValue("@f8", User.Identity.Name)
        ' The stored path is relative to the site and matches the pictures folder that SaveAs
        ' writes into.
        objCommand.Parameters.AddWithValue("@f9", "pictures/" & s_PictureName)

        objConnection.Open()
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objCommand.Dispose()
        objConnection.Dispose()

        ' The redirect runs only after ExecuteNonQuery returns.
        Response.Redirect("UserRecipe.aspx")
    End Sub
    ''' <summary>
    ''' Returns "." plus the text after the last dot, so "a.b.png" gives ".png", while an empty name
    ''' or one without a dot gives "." plus the whole name.
    ''' </summary>
    Public Function getSuffix(ByVal fn As String)
        Dim str() As String
        Dim suffix As String
        str = fn.Split(".")
        suffix = str(str.Length - 1)
        getSuffix = "." & suffix
    End Function
End Class
