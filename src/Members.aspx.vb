''' <summary>
''' Code-behind for a page whose load and list-selection handlers currently do no work.
''' </summary>
Public Class Members
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub ListView1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
