Option Strict On
Option Explicit On


Partial Public Class _Default

    '''<summary>
    '''Control promociones.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents promociones As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control menu.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents menu As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control pideClave.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents pideClave As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control laCuenta.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents laCuenta As Global.System.Web.UI.HtmlControls.HtmlGenericControl
End Class
