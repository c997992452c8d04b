Option Strict On
Option Explicit On


Partial Public Class Admin

    Protected WithEvents acceso As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents Clave As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents Entrar As Global.System.Web.UI.WebControls.Button

    Protected WithEvents errorClave As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    Protected WithEvents panel As Global.System.Web.UI.HtmlControls.HtmlGenericControl
End Class
