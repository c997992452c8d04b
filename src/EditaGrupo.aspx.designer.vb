Option Strict On
Option Explicit On


Partial Public Class EditaGrupo

    '''<summary>
    '''Titulo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Titulo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''IdGrupo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents IdGrupo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ABO control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ABO As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''NombreGrupo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents NombreGrupo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DescripcionGrupo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DescripcionGrupo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''CodigoGrupoCyravan control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CodigoGrupoCyravan As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''OrdenEnPantalla control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OrdenEnPantalla As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Color control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Color As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ImagenGrupo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImagenGrupo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Imagen control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Imagen As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Inactivo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Inactivo As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Regresa control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Regresa As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Guarda control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Guarda As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Borra control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Borra As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''elIdGrupo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents elIdGrupo As Global.System.Web.UI.WebControls.HiddenField
End Class
