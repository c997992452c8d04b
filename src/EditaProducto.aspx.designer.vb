Option Strict On
Option Explicit On


Partial Public Class EditaProducto

    '''<summary>
    '''Control Titulo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents Titulo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control IdProducto.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents IdProducto As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control CodigoGrupoCyravan.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents CodigoGrupoCyravan As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control CodigoProductoCyravan.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents CodigoProductoCyravan As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control NombreProducto.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents NombreProducto As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control DescripcionProducto.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents DescripcionProducto As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control OrdenEnPantalla.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents OrdenEnPantalla As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control ImagenProducto.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents ImagenProducto As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control Imagen.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents Imagen As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Control Inactivo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents Inactivo As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control Regresa.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents Regresa As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control Guarda.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents Guarda As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control Borra.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents Borra As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Control elIdProducto.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents elIdProducto As Global.System.Web.UI.WebControls.HiddenField
End Class
