''' <summary>
''' ASP.NET page class for member details; its Load handler does no work.
''' </summary>
Public Class MembersDetails
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
