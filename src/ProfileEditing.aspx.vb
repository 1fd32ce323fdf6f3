' Loads the signed-in user's UserProfile row into the form on the first request and writes the
' form back on submit, matching the row by DinerId equal to User.Identity.Name both ways. The
' submit handler checks the date of birth and may store an uploaded portrait under a random name
' in the pictures folder. It then updates the row and redirects to this page, so Page_Load reloads
' the saved values. getImageSuffix and getSuffix pick the stored portrait's extension from the
' image's decoded format.
Imports System
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.Security
Imports System.Drawing.Imaging

Public Class ProfileEditing
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Loading only on the first request keeps postbacks from overwriting what the user typed
        ' before btn_Submit_Click reads the controls.
        If Not IsPostBack Then

            Dim sqlStatement As String = "SELECT * FROM UserProfile WHERE DinerId=@f9"
            Dim conn As OleDbConnection = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
            conn.Open()
            Dim command As OleDbCommand = New OleDbCommand(sqlStatement, conn)
            command.Parameters.AddWithValue("@f9", User.Identity.Name)
            Dim dr As OleDbDataReader = command.ExecuteReader()
            dr.Read()
            ' NULL columns are skipped, leaving the control's markup default in place.
            If IsDBNull(dr("FirstName")) = False Then
                tb_FirstName.Text = dr("FirstName")
            End If
            If IsDBNull(dr("LastName")) = False Then
                tb_LastName.Text = dr("LastName")
            End If
            If IsDBNull(dr("Gender")) = False Then
                tb_Gender.Text = dr("Gender")
            End If
            If IsDBNull(dr("Address")) = False Then
                tb_Address.Text = dr("Address")
            End If
            If IsDBNull(dr("Telephone")) = False Then
                tb_Telephone.Text = dr("Telephone")
            End If
            If IsDBNull(dr("Email")) = False Then
                tb_Email.Text = dr("Email")
            End If
            If IsDBNull(dr("Portrait")) = False Then
                Me.imgprofilepicture.ImageUrl = dr("Portrait")
            End If
            If IsDBNull(dr("DateOfBirth")) = False Then
                Dim dateOfBirth As Date = dr("DateOfBirth")
                ' Each drop-down must list the stored year, month and day as item values for these
                ' assignments to select them.
                ddl_Year.SelectedValue = dateOfBirth.Year
                ddl_Month.SelectedValue = dateOfBirth.Month
                ddl_Day.SelectedValue = dateOfBirth.Day
            End If
            dr.Close()
            conn.Close()
        End If
    End Sub

    Protected Sub btn_Submit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Submit.Click
        ' Some day, month and year combinations do not exist, such as 31 February. Those are refused
        ' before anything is saved, and the date's validator shows its message.
        If ddl_Day.SelectedValue > DateTime.DaysInMonth(ddl_Year.SelectedValue, ddl_Month.SelectedValue) Then
            RequiredFieldValidator8.IsValid = False
            Exit Sub
        End If
        Dim userImgName As String = Nothing
        If (fup_portrait.HasFile) Then
            ' An upload that does not decode as an image yields Nothing and is not saved, so the
            ' profile keeps its current portrait.
            Dim imgSuffix As String = getImageSuffix(fup_portrait)
            If imgSuffix IsNot Nothing Then
                ' The GUID name keeps uploads from colliding and keeps the client's file name out
                ' of the saved path.
                userImgName = System.Guid.NewGuid().ToString() & imgSuffix
                fup_portrait.SaveAs(System.IO.Path.Combine(Server.MapPath("pictures"), userImgName))
            End If
        End If
        ' Days that the month lacks were refused above, so the DateTime constructor does not throw.
        Dim DateOfBirth As New DateTime(ddl_Year.SelectedValue, ddl_Month.SelectedValue, ddl_Day.SelectedValue)
        Dim sqlStatement As String = "UPDATE UserProfile SET FirstName=@f1, LastName=@f2, Portrait=@f3, gender=@f4, Address=@f5, Telephone=@f6, Email=@f7, DateOfBirth=@f8  WHERE DinerId=@f9"

        Dim conn As OleDbConnection = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString)
        conn.Open()

        Dim command As OleDbCommand = New OleDbCommand(sqlStatement, conn)
        ' OleDb binds parameters by position, not name, so these Add calls must follow the order
        ' of @f1 to @f9 in the statement.
        command.Parameters.AddWithValue("@f1", tb_FirstName.Text)
        command.Parameters.AddWithValue("@f2", tb_LastName.Text)
        If userImgName IsNot Nothing Then
            command.Parameters.AddWithValue("@f3", "pictures/" & userImgName)
        Else
            ' With no new valid upload, the URL loaded into the image on the first request is
            ' written back, so the portrait stays the same.
            command.Parameters.AddWithValue("@f3", imgprofilepicture.ImageUrl)
        End If
        command.Parameters.AddWithValue("@f4", tb_Gender.Text)
        command.Parameters.AddWithValue("@f5", tb_Address.Text)
        command.Parameters.AddWithValue("@f6", tb_Telephone.Text)
        command.Parameters.AddWithValue("@f7", tb_Email.Text)
        command.Parameters.AddWithValue("@f8", DateOfBirth.Date)
        command.Parameters.AddWithValue("@f9", User.Identity.Name)

        command.ExecuteNonQuery()

        conn.Close()
        command.Dispose()
        conn.Dispose()

        ' The redirect makes the next request a fresh GET, so Page_Load reloads the saved row into
        ' the form.
        Response.Redirect("/ProfileEditing.aspx")
    End Sub

    Function getSuffix(ByVal fn As String)
        ' Takes the text after the last dot and prepends a dot: "me.Photo.JPG" gives ".JPG", and
        ' "photo" with no dot gives ".photo".
        Dim arr = fn.Split(".")
        Dim suffix As String = arr(arr.Length - 1)
        Return "." & suffix
    End Function

    Private Function getImageSuffix(ByVal upload As FileUpload) As String
        Try
            ' FromStream throws ArgumentException when the bytes are not a supported image; the
            ' catch below turns that into a Nothing result.
            Using img As System.Drawing.Image = System.Drawing.Image.FromStream(upload.PostedFile.InputStream)
                For Each codec As ImageCodecInfo In ImageCodecInfo.GetImageDecoders()
                    ' The decoder matching the decoded format supplies a list such as
                    ' "*.jpg;*.jpeg". The client's lowercased extension is kept if listed, else
                    ' the first entry is used: "a.JPEG" yields ".jpeg", and "a.png" yields ".jpg".
                    If codec.FormatID = img.RawFormat.Guid AndAlso Not String.IsNullOrEmpty(codec.FilenameExtension) Then
                        Dim extensions() As String = codec.FilenameExtension.ToLowerInvariant().Split(";"c)
                        Dim clientSuffix As String = "*" & CStr(getSuffix(upload.FileName)).ToLowerInvariant()
                        If Array.IndexOf(extensions, clientSuffix) >= 0 Then
                            Return clientSuffix.Substring(1)
                        End If
                        Return extensions(0).Substring(1)
                    End If
                Next
            End Using
        Catch ex As ArgumentException
        End Try
        Return Nothing
    End Function

    Protected Sub tb_FirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_FirstName.TextChanged

    End Sub

    Protected Sub tb_LastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_LastName.TextChanged

    End Sub
End Class
