Option Strict On
Option Explicit On

Partial Public Class Login

    Protected WithEvents tb_UserName As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents tb_Password As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents btn_Login As Global.System.Web.UI.WebControls.Button

    Protected WithEvents lbl_Message As Global.System.Web.UI.WebControls.Label
End Class
