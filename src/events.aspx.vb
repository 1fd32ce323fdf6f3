' Code-behind for an events page whose load handler does nothing.
Imports System.Data.SqlClient


Public Class Events
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub


End Class
