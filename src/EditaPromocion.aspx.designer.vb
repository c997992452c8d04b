Option Strict On
Option Explicit On


Partial Public Class EditaPromocion

    '''<summary>
    '''Control Titulo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents Titulo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control IdPromocion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents IdPromocion As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control NombrePromocion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents NombrePromocion As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control DescripcionPromocion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents DescripcionPromocion As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control ImagenPromocion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents ImagenPromocion As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control despliegaImagenPromo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents despliegaImagenPromo As Global.System.Web.UI.WebControls.Image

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
    '''Control elIdPromocion.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents elIdPromocion As Global.System.Web.UI.WebControls.HiddenField
End Class
