Imports System.Web

''' <summary>
''' Code-behind page that works as a dispatcher. Page_Load reads the posted Accion field and writes
''' one plain-text or HTML fragment straight into the response. For most actions an empty string
''' means success, and text starting with "Error:" reports a failure.
''' </summary>
Public Class Rutinas
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Helper instance created fresh for each request. Several actions hand their work to it, and
    ''' MeteProducto also takes the next comanda number from it.
    ''' </summary>
    Private f As New Funciones

    ''' <summary>
    ''' Runs on every request. Only the first Select Case branch whose name equals Accion produces
    ''' output, and an unknown or missing Accion writes nothing beyond the message below.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim queHago As String = ""

        If Request.Form("Accion") IsNot Nothing Then
            queHago = Request.Form("Accion")
        End If

        If queHago.Length = 0 Then
            ' Execution continues after this message. An empty Accion is not in the admin list and
            ' matches no Case, so this text is the whole response.
            Response.Write("Error: falta el valor de queHago !!!")
        End If

        ' Lo del administrador pide su sesión
        If Session("md_usuarioAdmin") Is Nothing AndAlso Array.IndexOf({"importarGrupos", "importarProductos", "eliminaImagen", "leeImagenes", "subeImagen", "guardaParametro", "originalesGenerales", "originalesGrupos"}, queHago) >= 0 Then
            ' Only the actions in the list above need the admin session key. checaClave,
            ' meteProducto, traeProductosPaquete, traeModificadores, traeMesa and
            ' actualizaMontoPreferencia are served without it.
            Response.Write("Error: su sesión terminó, por favor vuelva a entrar al administrador.")
            Exit Sub
        End If

        Select Case queHago
            Case "checaClave"
                ' A missing Clave becomes an empty string. It has no dash, so checaClave returns
                ' its default error message.
                Dim Clave As String = ""

                If (Request.Form("Clave") IsNot Nothing) Then
                    Clave = Request.Form("Clave")
                End If

                Response.Write(checaClave(Clave))
            Case "importarGrupos"
                Response.Write(f.ImportarGrupos())
            Case "importarProductos"
                Response.Write(f.ImportarProductos())
            Case "eliminaImagen"
                Response.Write(f.EliminaImagen(Request.Form("Archivo")))
            Case "leeImagenes"
                Response.Write(f.TraeImagenes(True))
            Case "subeImagen"
                Dim context As HttpContext = HttpContext.Current
                ' The request must carry at least one uploaded file, because Files(0) throws when
                ' the collection is empty. Only the first file is passed on.
                Dim file As HttpPostedFile = context.Request.Files(0)

                Response.Write(f.SubeImagenDesdeModal(file))
            Case "guardaParametro"
                Dim AdapterDeParametrosM As New MenuDigitalTableAdapters.MD_GeneralesTableAdapter
                Dim mensajeDeError As String = ""

                Try
                    ' The first argument is the new value and the second is the IdGeneral key. On
                    ' success the response is empty; on failure it is the message plus the
                    ' exception text after a <br>.
                    AdapterDeParametrosM.UpdateQueryUnParametro(Request.Form("ValorParametro"), Request.Form("IdGeneral"))
                Catch ex As Exception
                    mensajeDeError = "Error: al guardar parámetro general." & "<br>" & ex.Message
                End Try

                Response.Write(mensajeDeError)
            Case "originalesGenerales"
                Dim AdaptadorDeGeneralesM As New MenuDigitalTableAdapters.MD_GeneralesTableAdapter
                ' The response is an empty string, so callers treat no text as success. Any
                ' exception from the update is not caught here.
                AdaptadorDeGeneralesM.UpdateQueryOriginales()

                Response.Write("")
            Case "originalesGrupos"
                Dim AdaptadorDeGruposM As New MenuDigitalTableAdapters.MD_GruposTableAdapter
                AdaptadorDeGruposM.UpdateQueryOriginales()

                Response.Write("")
            Case "meteProducto"
                ' Both fields are required before anything is inserted. The status value is later
                ' compared inside the SQL guard built by MeteProducto.
                If Request.Form("IdProducto") Is Nothing Or Request.Form("StatusMesaOriginal") Is Nothing Then
                    Response.Write("Error: no se pudo ingresar el producto a su Mesa, por favor contacte a su mesero !!! !!!")
                    Exit Sub
                End If

                ' A posted package list takes precedence over modifiers, and modifiers are used
                ' only when their codes were posted. If a field name is repeated, Request.Form
                ' joins the values with commas, for example "5,8", which is the format
                ' MeteProducto splits.
                If Request.Form("ProductosDelPaquete[]") Is Nothing Then
                    If Request.Form("CodigosModificadores[]") Is Nothing Then
                        Response.Write(MeteProducto(Request.Form("IdProducto"), Request.Form("StatusMesaOriginal")))
                    Else
                        ' The empty argument skips ProductosDelPaquete and keeps its "" default.
                        ' The posted strings are converted implicitly to the Integer and Double
                        ' parameter types.
                        Response.Write(MeteProducto(Request.Form("IdProducto"), Request.Form("StatusMesaOriginal"), , Request.Form("Modificadores[]"), Request.Form("CodigosModificadores[]"), Request.Form("SobrePrecio")))
                    End If
                Else
                    Response.Write(MeteProducto(Request.Form("IdProducto"), Request.Form("StatusMesaOriginal"), Request.Form("ProductosDelPaquete[]")))
                End If
            Case "traeProductosPaquete"
                If Request.Form("IdProducto") Is Nothing Then
                    Response.Write("Error: no se pudo ingresar el producto a su Mesa, por favor contacte a su mesero !!!")
                    Exit Sub
                End If

                Response.Write(f.TraeProductosDelPaquete(Request.Form("IdProducto")))
            Case "traeModificadores"
                If Request.Form("IdProducto") Is Nothing Then
                    Response.Write("Error: no se pudo ingresar el producto a su Mesa, por favor contacte a su mesero !!!")
                    Exit Sub
                End If

                Response.Write(f.TraeModificadoresDeUnProducto(Request.Form("IdProducto")))
            Case "traeMesa"
                ' The table id comes from the session that checaClave fills. The URL passed on is
                ' this request's absolute URI with the page name swapped for Default.aspx.
                Response.Write(LeeMesa(Session("md_elIdMesa"), Request.Url.AbsoluteUri.Replace("Rutinas.aspx", "Default.aspx")))
            Case "actualizaMontoPreferencia"
                Dim thePreference As MercadoPago.Resources.Preference
                ' The SDK configuration is cleared before the access token is assigned again on
                ' every request. The token is the Valor column of the first row returned for
                ' parameter 402.
                MercadoPago.SDK.CleanConfiguration()
                MercadoPago.SDK.AccessToken = New CyravanDataSetTableAdapters.ParametrosTableAdapter().GetDataByUnParametro(402)(0)("Valor")

                ' Crear objeto de preferencia
                thePreference = New MercadoPago.Resources.Preference()

                ' Configurando con el external_reference mi id de la Mesa
                thePreference.ExternalReference = "MD" & Session("md_elIdMesa")

                ' Agregar Consumo
                Dim itemConsumo As New MercadoPago.DataStructures.Preference.Item()
                ' The preference holds two items, consumption and tip, each with quantity 1 in
                ' MXN. The amount charged is Consumo plus Propina, for example 250 + 30 = 280.
                itemConsumo.Title = "Mi consumo"
                itemConsumo.Quantity = 1
                itemConsumo.CurrencyId = MercadoPago.Common.CurrencyId.MXN
                ' The posted Consumo string is converted implicitly to the item's price type.
                itemConsumo.UnitPrice = Request.Form("Consumo")
                thePreference.Items.Add(itemConsumo)

                ' Agregar Propina
                thePreference.Items.Add(New MercadoPago.DataStructures.Preference.Item() With {
                    .Title = "Propina",
                    .Quantity = 1,
                    .CurrencyId = MercadoPago.Common.CurrencyId.MXN,
                    .UnitPrice = Request.Form("Propina")
                })

                ' Asociar las URLs de retorno
                Dim backUrl As String = Request.Url.AbsoluteUri.Replace("Rutinas.aspx", "Default.aspx")
                ' Success, failure and pending all return to the same Default.aspx address.
                ' Because AbsoluteUri is used, any query string of this request is kept.
                thePreference.BackUrls = New MercadoPago.DataStructures.Preference.BackUrls() With {
                    .Success = backUrl,
                    .Failure = backUrl,
                    .Pending = backUrl
                }

                ' Salvar
                thePreference.Save()

                ' The lock is checked only after the preference has been saved. A locked table
                ' therefore still gets a saved preference but receives the error text instead of
                ' the payment link.
                Dim AdaptadorMesasBloqueadas As New CyravanDataSetTableAdapters.MesasBloqueadasTableAdapter
                Dim estaBlo As Object = AdaptadorMesasBloqueadas.EstaBloqueadaLaMesa(Session("md_elIdMesa"))

                ' Here any value other than 0 counts as locked, while MeteProducto rejects only
                ' the value 1.
                If estaBlo = 0 Then
                    ' InitPoint is the payment-page address the caller receives as the whole
                    ' response.
                    Response.Write(thePreference.InitPoint)
                Else
                    Response.Write("Error: la mesa está siendo editada por alguien más, por favor vuelva a intentar o conteacte a su mesero.")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Accepts keys shaped "&lt;table id&gt;-&lt;rest&gt;". For example, "12-ABC" gives idMesa 12,
    ''' and the key is accepted only if ScalarQueryChecaMesa(12) returns exactly "12-ABC". On
    ''' success the session remembers table 12 and the function returns "".
    ''' </summary>
    Private Function checaClave(Clave As String) As String
        Dim mensaje As String = "Error: la clave proporcionada es incorrecta, por favor vuelva a intentar !!!"
        Dim AdaptadorMesas As New CyravanDataSetTableAdapters.MesasTableAdapter
        Dim idMesa As Integer = 0


        ' IndexOf > 0 requires at least one character before the first dash, so "-5" and keys with
        ' no dash are rejected without a database query.
        If (Clave.IndexOf("-") > 0) Then
            If IsNumeric(Clave.Substring(0, Clave.IndexOf("-"))) Then
                ' The numeric prefix is converted implicitly to Integer.
                idMesa = Clave.Substring(0, Clave.IndexOf("-"))

                If AdaptadorMesas.ScalarQueryChecaMesa(idMesa) = Clave Then
                    ' This session value is what traeMesa, meteProducto and the payment preference
                    ' read later.
                    Session("md_elIdMesa") = idMesa
                    mensaje = ""
                End If
            End If
        End If

        Return mensaje
    End Function

    ''' <summary>
    ''' Builds the table's HTML from the UnaMesa rows. The header, hidden inputs and total come from
    ''' the first row only, each row becomes one item line, and the payments section from
    ''' LeePagosDeLaMesa is appended. With no rows it still returns an empty table showing a $0.00
    ''' total.
    ''' </summary>
    Public Function LeeMesa(ByVal esteIdMesa As Integer, ByVal laURL As String) As String
        Dim miMenu As String
        Dim filas As String = ""
        ' Makes sure the header block is written only once, on the first row.
        Dim primerReg As Boolean = False
        ' This literal stays when there are no rows or when the first row's Total is null.
        ' Otherwise FormatCurrency formats the total with the current culture.
        Dim elTotal As String = "$0.00"
        Dim perteneceAPaquete As Boolean
        Dim pintaDePaquete As String

        miMenu = "<div class=""content-top section"" >" &
                    "<div class=""wrap"" id=""laMesa"">"

        filas = ""

        ' Obtener los datos de la mesas
        Dim AdaptadorUnaMesa As New CyravanDataSetTableAdapters.UnaMesaTableAdapter
        Dim UnaMesa As New CyravanDataSet.UnaMesaDataTable

        AdaptadorUnaMesa.Fill(UnaMesa, esteIdMesa)

        perteneceAPaquete = False
        pintaDePaquete = ""
        For Each Fila As CyravanDataSet.UnaMesaRow In UnaMesa.Rows
            If Not (primerReg) Then
                miMenu = miMenu & "<h2>Su Mesa</h2>" &
                    "<div class=""row encabezadoMesa"">" &
                    "<div class=""col-lg-3 col-md-3 col-sm-6"">Mesa: " & Fila.Mesa & "</div>" &
                    "<div class=""col-lg-3 col-md-3 col-sm-6"">Personas: " & CType(Fila.Personas, String) & "</div>" &
                    "<div class=""col-lg-6 col-md-6 col-sm-12"">Le atiende: " & Fila.Mesero & "</div>" &
                "</div>"

                ' Only the first row's Total is used; later rows never change it.
                If Not IsDBNull(Fila.Item("Total")) Then
                    elTotal = FormatCurrency(Fila.Total, 2)
                End If

                ' Hidden field for page script. Its value is left empty when the table has no
                ' IdPrecioEspecial.
                miMenu = miMenu & "<input type=""hidden"" id=""precioespecial"" value="""

                If Not IsDBNull(Fila.Item("IdPrecioEspecial")) Then
                    miMenu = miMenu & Fila.IdPrecioEspecial
                End If

                miMenu = miMenu & """>"

                ' The rendered status is the same kind of value MeteProducto's SQL guard compares
                ' with the table's current status before inserting.
                miMenu = miMenu & "<input type=""hidden"" id=""statusmesaoriginal"" value=""" & Fila.StatusMesa & """>"
                Dim StatusMesaOriginal As Integer = Fila.StatusMesa

                primerReg = True
            End If

            ' Reset for each row so that package hiding never carries over from the previous row.
            perteneceAPaquete = False
            filas = filas & "<tr"

            ' Rows MeteProducto inserts as a package header have EsPaquete 1 and IdComandaPaquete
            ' 0, so they get class "paquete" and show prices. Component rows carry a non-zero
            ' IdComandaPaquete, so they get "partePaquete" with perteneceAPaquete True.
            If Not IsDBNull(Fila.Item("EsPaquete")) Then
                pintaDePaquete = ""
                If Fila.EsPaquete Then
                    pintaDePaquete = "paquete"

                    If Not IsDBNull(Fila.Item("IdComandaPaquete")) Then
                        ' The numeric id converts to Boolean, so any non-zero value marks the row
                        ' as part of a package.
                        perteneceAPaquete = Fila.IdComandaPaquete
                        If Fila.IdComandaPaquete Then
                            pintaDePaquete = "partePaquete"
                        End If
                    End If

                    filas = filas & " class=""" & pintaDePaquete & """ "
                End If
            End If

            ' Rows that are not packages close the tag without a class attribute.
            filas = filas & ">"

            filas = filas & "<td>"
            If Not IsDBNull(Fila.Item("Cantidad")) Then
                filas = filas & Fila.Cantidad
            End If
            filas = filas & "</td>"

            filas = filas & "<td>"
            If Not IsDBNull(Fila.Item("NomProducto")) Then
                filas = filas & Fila.NomProducto

                ' Lee los modificadores del Producto si hay
                If Fila.Modificadores.Length > 0 Then
                    ' The modifier text is HTML-encoded before it goes into the span.
                    filas = filas & "<span class=""modificadores"">" & HttpUtility.HtmlEncode(Fila.Modificadores) & "</span>"
                End If
            End If
            filas = filas & "</td>"

            filas = filas & "<td class=""text-right"">"
            If Not IsDBNull(Fila.Item("Precio")) Then
                ' For package components the price, amount, person and course cells are left
                ' empty, so only the header row shows money.
                If Not (perteneceAPaquete) Then
                    filas = filas & FormatCurrency(Fila.Precio, 2)
                End If
            End If
            filas = filas & "</td>"

            filas = filas & "<td class=""text-right"">"
            If Not IsDBNull(Fila.Item("Monto")) Then
                If Not (perteneceAPaquete) Then
                    filas = filas & FormatCurrency(Fila.Monto, 2)
                End If
            End If
            filas = filas & "</td>"

            filas = filas & "<td class=""text-center"">"
            If Not IsDBNull(Fila.Item("Persona")) Then
                If Not (perteneceAPaquete) Then
                    filas = filas & Fila.Persona
                End If
            End If
            filas = filas & "</td>"

            filas = filas & "<td class=""text-center"">"
            If Not IsDBNull(Fila.Item("Tiempo")) Then
                If Not (perteneceAPaquete) Then
                    filas = filas & Fila.Tiempo
                End If
            End If
            filas = filas & "</td>"

            filas = filas & "</tr>"
        Next

        ' Wraps the accumulated rows in a full table. The footer's label cell spans three columns
        ' so the total lines up under Monto, and Persona and Tiempo have no footer cells.
        filas = "<div class=""row"">" &
            "<div class=""col-lg-12 col-md-12 col-sm-12"">" &
            "<div class=""table-responsive"">" &
                "<table class=""table table-sm"">" &
                    "<thead>" &
                        "<tr>" &
                            "<th scope=""col"">#</th>" &
                            "<th scope=""col"">Producto</th>" &
                            "<th scope=""col"" class=""text-center"">Precio</th>" &
                            "<th scope=""col"" class=""text-center"">Monto</th>" &
                            "<th scope=""col"" class=""text-center"">Persona</th>" &
                            "<th scope=""col"" class=""text-center"">Tiempo</th>" &
                        "</tr>" &
                    "</thead>" &
                    "<tbody>" & filas & "</tbody>" &
                    "<tfoot>" &
                        "<tr>" &
                            "<td colspan=""3"" class=""text-right""><h4>Total:</h4></td>" &
                            "<td class=""text-right""><h4>" & elTotal & "</h4></td>" &
                        "</tr>" &
                    "</tfoot>" &
                "</table>" &
            "</div> <!--- table --->"

        miMenu = miMenu & filas &
            "</div> <!--- col --></div> <!--- row -->"

        ' Returns an empty string when payments are disabled or the table status is not 1, so the
        ' section is then simply absent.
        Dim Pagos As String = LeePagosDeLaMesa(esteIdMesa, laURL)

        miMenu = miMenu & Pagos

        miMenu = miMenu & "</div> <!--- wrap --></div> <!--- conent-top --->"

        Return miMenu
    End Function

    ''' <summary>
    ''' Builds the payments table for a table and, while something is still owed, a Pay button with
    ''' a hidden amount form. Both appear only when parameter 400 is "S", parameter 402 is not
    ''' empty, and the table's status is 1.
    ''' </summary>
    Public Function LeePagosDeLaMesa(ByVal esteIdMesa As Integer, ByVal laURL As String) As String
        Dim laTabla As String = ""
        Dim AdaptadorParametros As New CyravanDataSetTableAdapters.ParametrosTableAdapter
        Dim Parametros As New CyravanDataSet.ParametrosDataTable
        Dim muestraFormaDePago As Boolean

        AdaptadorParametros.Fill(Parametros)
        ' And evaluates both sides, so the rows for parameters 400 and 402 must both exist.
        ' FindByIdParametro returning Nothing would make the Valor access throw.
        muestraFormaDePago = Parametros.FindByIdParametro(400).Valor = "S" And Parametros.FindByIdParametro(402).Valor.Length > 0

        If muestraFormaDePago Then
            Dim AdaptadorDeParametros As New CyravanDataSetTableAdapters.ParametrosTableAdapter
            Dim Parametro As New CyravanDataSet.ParametrosDataTable

            ' Obtener los datos de la mesas
            Dim AdaptadorUnaMesa As New CyravanDataSetTableAdapters.UnaMesaTableAdapter
            Dim UnaMesa As New CyravanDataSet.UnaMesaDataTable

            AdaptadorUnaMesa.Fill(UnaMesa, esteIdMesa)

            Dim Total As Double = 0
            Dim esteTotal As String = ""

            If UnaMesa.Rows.Count > 0 Then
                ' Tables whose status is not 1 get no payments section. If UnaMesa returns no
                ' rows, the method continues with Total 0.
                If UnaMesa.Rows(0)("StatusMesa") <> 1 Then
                    Return laTabla
                End If
                If Not IsDBNull(UnaMesa.Rows(0)("Total")) Then Total = UnaMesa.Rows(0)("Total")
            End If

            Dim laFila As String = ""

            Dim AdaptadorMesasPagos As New CyravanDataSetTableAdapters.PagosDeUnaMesaTableAdapter
            Dim MesasPagos As New CyravanDataSet.PagosDeUnaMesaDataTable

            AdaptadorMesasPagos.Fill(MesasPagos, esteIdMesa)

            Dim totalPagado As Double = 0
            Dim totalPropina As Double = 0
            Dim totalDelPago As Double
            ' One line per payment. The row total is Monto plus Propina, for example 200 + 30 =
            ' 230, and a null tip adds nothing.
            For Each Mesa As CyravanDataSet.PagosDeUnaMesaRow In MesasPagos.Rows
                laFila = laFila & "<tr>" &
                "<td>" & Mesa.NombreFPago & "</td>" &
                "<td class=""text-right"">" & Mesa.Monto.ToString("C2") & "</td>" &
                "<td  class=""text-right"">"

                totalDelPago = Mesa.Monto

                If Not IsDBNull(Mesa.Item("Propina")) Then
                    laFila = laFila & Mesa.Propina.ToString("C2")
                    totalPropina = totalPropina + Mesa.Propina
                    totalDelPago = totalDelPago + Mesa.Propina
                End If

                laFila = laFila & "</td>" &
                    "<td  class=""text-right"">" & totalDelPago.ToString("C2") & "</td>" &
                "</tr>"

                ' Only Monto counts toward what has been paid, so tips never reduce the remaining
                ' balance.
                totalPagado = totalPagado + Mesa.Monto
            Next

            laTabla = "<div class=""row"">" &
                            "<div class=""col-lg-12 col-md-12 col-sm-12"">" &
                                "<h4>Pagos</h4>" &
                                "<div class=""table-responsive"">" &
                                    "<table class=""table table-sm"">" &
                                        "<thead>" &
                                            "<tr>" &
                                                "<th scope=""col"">Forma de Pago</th>" &
                                                "<th scope=""col"" class=""text-center"">Monto</th>" &
                                                "<th scope=""col"" class=""text-center"">Propina</th>" &
                                                "<th scope=""col"" class=""text-center"">Total</th>" &
                                            "</tr>" &
                                        "</thead>" &
                                        "<tbody>" & laFila & "</tbody>" &
                                        "<tfoot>" &
                                            "<tr>" &
                                                "<td class=""text-right""><h4>Totales:</h4></td>" &
                                                "<td class=""text-right""><h4>" & totalPagado.ToString("C2") & "</h4></td>" &
                                                "<td class=""text-right""><h4>" & totalPropina.ToString("C2") & "</h4></td>" &
                                                "<td class=""text-right""><h4>" & (totalPagado + totalPropina).ToString("C2") & "</h4></td>" &
                                            "</tr>" &
                                        "</tfoot>" &
                                    "</table>" &
                                "</div> <!--- table ---></div> <!--- col --></div> <!--- row -->"

            ' The Pay button and form appear only while payments fall short of the total. For
            ' example, a total of 500 with 200 paid writes 300 into the hidden faltaPorPagar
            ' field, and the form starts hidden.
            If (totalPagado < Total) Then
                laTabla = laTabla & "<div class=""row form-group"">" &
                               "<input type=""hidden"" id=""faltaPorPagar"" value=""" & Total - totalPagado & """>" &
                               "<div class=""col-lg-12 col-md-12 col-sm-12 text-center"">" &
                                    "<a id=""montosDelPago"" href=""#"" class=""btn btn-lg btn-primary"">Pagar</a>" &
                               "</div>" &
                           "</div>" &
                             "<div class=""form"" id=""formaPago"" style=""display: none;"">" &
                               "<div class=""row form-group"">" &
                                    "<label for=""monto"" class=""col-sm-2 col-form-label"">Monto</label>" &
                                    "<div class=""col-sm-10"">" &
                                        "<input type=""number"" class=""form-control"" id=""monto"" placeholder="""">" &
                                    "</div>" &
                                "</div>" &
                                "<div class=""row form-group"">" &
                                    "<label for=""propina"" class=""col-sm-2 col-form-label"">Propina</label>" &
                                    "<div class=""col-sm-10"">" &
                                        "<input type=""number"" class=""form-control"" id=""propina"" placeholder="""">" &
                                    "</div>" &
                                "</div>" &
                                "<div class=""row form-group"">" &
                                    "<div class=""col-6 text-center"">" &
                                        "<a href=""#"" id=""cancelaPago"" class=""btn btn-secondary"">Cancelar</a>" &
                                    "</div>" &
                                    "<div class=""col-6 text-center"">" &
                                        "<a href=""#"" id=""paga"" class=""btn btn-success"">Adelante</a>" &
                                    "</div>" &
                                "</div>" &
                                "<div class=""row form-group"">" &
                                "</div>" &
                            "</div>"
            End If

            Return laTabla
        End If

        ' Reached when payments are turned off by parameters 400 or 402.
        Return ""
    End Function

    ''' <summary>
    ''' Inserts one product into the session's table. It checks the session and the lock, works out
    ''' any time-window discount for today, prices the product, and builds an INSERT batch. The
    ''' batch is a normal item plus any free copies, or a package header plus its components. It
    ''' runs only if the table's status still equals StatusMesaOriginal, and table totals are then
    ''' recomputed with SumaMesa.
    ''' </summary>
    Public Function MeteProducto(IdProducto As Integer, StatusMesaOriginal As Integer, Optional ProductosDelPaquete As String = "", Optional Modificadores As String = "", Optional CodigosModificadores As String = "", Optional SobrePrecio As Double = 0) As String
        Dim Regreso As String = ""

        ' Without a table chosen through checaClave, nothing is inserted.
        If Session("md_elIdMesa") Is Nothing Then
            Regreso = "Error: hubo algún problema al ingresar su producto, por favor contacte a su mesero !!!"
            Return Regreso
        End If

        ' Checa si la Mesa está bloqueada
        Dim idMesa As Integer = Session("md_elIdMesa")
        Dim AdaptadorMesasBloqueadas As New CyravanDataSetTableAdapters.MesasBloqueadasTableAdapter
        Dim estaBlo As Object = AdaptadorMesasBloqueadas.EstaBloqueadaLaMesa(idMesa)

        ' Only the value 1 rejects the insert at this point. The SQL guard later checks the lock
        ' again.
        If estaBlo = 1 Then
            Regreso = "Error: la mesa está siendo editada por alguien más, por favor contacte a su mesero !!!"
            Return Regreso
        End If

        ' Hora Inicial del % de descuento por Horario
        Dim AdaptadorDeParametrosG As New CyravanDataSetTableAdapters.ParametrosTableAdapter
        ' Parameters 4 and 5 hold times of day. They are joined to a fixed base day so they can be
        ' compared with the current hour and minute.
        Dim horaInicioDescuento As Date = "2006-01-01 " & AdaptadorDeParametrosG.GetDataByUnParametro(4)(0).Item("Valor")
        Dim horaFinDescuento As String = CDate("2006-01-01 " & AdaptadorDeParametrosG.GetDataByUnParametro(5)(0).Item("Valor"))

        ' Dia de la semana
        ' Lunes es 1 y domingo es 7, como en el menú
        Dim diaDeLaSemana As Integer = Now.DayOfWeek
        ' DayOfWeek gives Sunday as 0, so it becomes 7, giving Monday 1 through Sunday 7.
        If diaDeLaSemana = 0 Then diaDeLaSemana = 7

        ' Hora Actual del % de descuento por Horario
        Dim horaMinuto As Date = "2006-01-01 " & Right("00" & Now.Hour, 2) & ":" & Right("00" & Now.Minute, 2)

        ' Checa que la Hora Minuto esté dentro del rango de Hora Inicio y Hora Fin que fue obtenido de los estáticos
        If Date.Compare(horaMinuto, horaInicioDescuento) < 0 Then
            ' If the current time is earlier than the window's start, it is moved to the next day,
            ' so late-night windows still match after midnight. For example, with a start of
            ' 22:00, a current time of 01:30 becomes 01:30 of the following day, which sorts after
            ' the start.
            horaMinuto = DateAdd(DateInterval.Day, 1, horaMinuto)
        End If

        Dim AdaptadorDeProducto As New CyravanDataSetTableAdapters.productosTableAdapter
        Dim Productos As New CyravanDataSet.productosDataTable

        ' Productos con Descuento
        Dim AdaptadorDeDescuentoPorHorario As New CyravanDataSetTableAdapters.DescuentosPorHorarioTableAdapter
        Dim DescuentoPorHorario As New CyravanDataSet.DescuentosPorHorarioDataTable

        ' Se llena con la Información del Producto
        AdaptadorDeProducto.FillByUnProducto(Productos, IdProducto)

        Dim Precio As Double = 0
        Dim Iva As Double = 0
        Dim EsPaquete As Boolean = False
        Dim ElMasCaro As Boolean = False

        ' An unknown product id stops here, before any SQL is built.
        If Productos.Rows.Count = 0 Then
            Regreso = "Error: hubo algún problema al ingresar su producto, por favor contacte a su mesero !!!"
            Return Regreso
        End If

        ' Obtiene de la iformación del Producto: precio, iva y si es un paquete
        Dim Reng As DataRow
        Reng = Productos.Rows(0)

        ' These columns are read without null checks, so the product row must have values for all
        ' four.
        Precio = Reng("Precio")
        Iva = Reng("IVA")
        EsPaquete = Reng("EsPaquete")
        ElMasCaro = Reng("ElMasCaro")

        ' Revisa a ver si trae Descuento
        ' Verifica si tienes habilitado el descuento de PRODUCTOS / PAQUETE con CUBIERTOS
        ' Verifica si tienes habilitado el descuento de PRODUCTOS / PAQUETE 2 x 1

        AdaptadorDeDescuentoPorHorario.FillByUnProducto(DescuentoPorHorario, horaMinuto, diaDeLaSemana, IdProducto)

        Dim porDescto As Double = 0
        Dim gratis As Integer = 0
        Dim enLaCompra As Integer = 0
        Dim Precio2 As Double = 0
        Dim descuentoPorMonto As Double = 0
        Dim ahorro As Double = 0

        ' Discounts apply to the price including the modifier surcharge. For example, Precio 100
        ' with SobrePrecio 20 gives 120.
        Precio2 = Precio + SobrePrecio

        ' Only the first matching discount row is used.
        If DescuentoPorHorario.Rows.Count > 0 Then
            Reng = DescuentoPorHorario.Rows(0)

            ' Type 1 subtracts a fixed amount, for example 120 - 15 = 105, while descuentoPorMonto
            ' stays 0. Type 2 takes a percentage, for example 10% of 120 = 12, giving 108 and
            ' recording 12. Type 3 leaves the price alone and only sets the free-item counts.
            Select Case Reng("Tipo")
                Case 1
                    ' Hacer Descuento por Monto
                    Precio2 = Precio2 - (Reng("Descuento"))
                Case 2
                    ' Hacer Descuento por Porcentaje

                    porDescto = Reng("Descuento") / 100.0
                    descuentoPorMonto = Math.Round(Precio2 * porDescto, 2)
                    Precio2 = Precio2 - descuentoPorMonto
                Case 3
                    ' Descuento X y Y

                    gratis = Reng("Gratis")
                    enLaCompra = Reng("EnLaCompra")
            End Select
        End If

        ' Iva is treated as a fraction, and the tax part inside the price goes into the IVA
        ' column. For example, 116 with Iva 0.16 gives 116 - round(116 / 1.16, 2) = 16.
        ahorro = Precio2 - Math.Round(Precio2 / (1 + Iva), 2)

        Dim lasQuerys As String = ""
        ' One number is shared by every row this call inserts, so the paid item, its free copies
        ' or a package's components form a single comanda.
        Dim SiguienteComanda As Integer = f.SiguienteComanda()

        'No es un paquete
        If Not EsPaquete Then
            ' No es Paquete

            ' Inserta en la tabla de Comanda
            lasQuerys = "INSERT Comandas(IdMesa, NumComanda, IdProducto, Cantidad, Precio, Descuento, Monto, IVA, IdEmpleado, QueHizo, AQueHora, Modificadores, CodigosModificadores, " _
                & " Tiempo, Persona, IEPS, EsPaquete, IdComandaPaquete) " _
                & "SELECT " & idMesa & ", " & SiguienteComanda & "," & IdProducto & ", 1, " & Precio & "," & descuentoPorMonto & "," & Precio2 & "," & ahorro & ",(SELECT IdEmpleado FROM Mesas WHERE IdMesa = " & idMesa & "),0, GETDATE()"

            ' Concatena los Modificadores
            If CodigosModificadores.Length = 0 Then
                ' Without modifier codes, empty literals are written. Otherwise the text goes in
                ' through the two SQL parameters added before execution.
                lasQuerys = lasQuerys & ", '', '', "
            Else
                lasQuerys = lasQuerys & ", @Modificadores, @CodigosModificadores, "
            End If

            ' Fills Tiempo 1, Persona 1, IEPS 0, EsPaquete 0 and IdComandaPaquete 0, in that
            ' order.
            lasQuerys = lasQuerys & "1, 1, 0, 0, 0; "

            ' Si con el producto trae Gratises, ingresar los que están Gratis
            If gratis <> 0 And enLaCompra = 1 Then
                ' Si trae EnLaCompra, entonces ingresa el productO EnLaCompra que está gratis y en el Monto se manda a $ 0.00
                For i As Integer = 1 To gratis
                    ' Each free copy stores the full price as Descuento and 0 as Monto and IVA.
                    ' For example, gratis 1 adds one zero-cost row beside the paid one.
                    lasQuerys = lasQuerys & "INSERT Comandas(IdMesa, NumComanda, IdProducto, Cantidad, Precio, Descuento, Monto, IVA, IdEmpleado, QueHizo, AQueHora, Modificadores, Tiempo, CodigosModificadores, Persona, IEPS, EsPaquete, IdComandaPaquete) " _
                                    & "SELECT " & idMesa & ", " &
                                    SiguienteComanda & "," & IdProducto & ", 1, " & Precio & "," & Precio & ",0,0,(SELECT IdEmpleado FROM Mesas WHERE IdMesa = " & idMesa & "),0, GETDATE(), '', 1, '', 1, 0, 0, 0; "
                Next
            End If
        Else
            'Es un paquete

            If ProductosDelPaquete.Length = 0 Then
                ' An empty list becomes "0", so the IN clauses below are never empty.
                ProductosDelPaquete = "0"
            End If

            ' Solo se aceptan claves numéricas de productos
            Dim clavesDelPaquete As New List(Of String)
            ' Only tokens that parse as integers are kept, and they are rewritten in canonical
            ' form. For example, "5, 8,x" becomes "5,8".
            For Each clave As String In ProductosDelPaquete.Split(","c)
                Dim unaClave As Integer
                If Integer.TryParse(clave.Trim(), unaClave) Then
                    clavesDelPaquete.Add(unaClave.ToString())
                End If
            Next
            If clavesDelPaquete.Count = 0 Then
                clavesDelPaquete.Add("0")
            End If
            ProductosDelPaquete = String.Join(",", clavesDelPaquete)

            ' Se inserta el Producto de Paquete
            lasQuerys = "INSERT Comandas(IdMesa, NumComanda, IdProducto, Cantidad, Precio, Descuento, Monto, IVA, IdEmpleado, QueHizo, AQueHora, Modificadores, Tiempo, CodigosModificadores, Persona, IEPS, EsPaquete, IdComandaPaquete) " _
                            & "SELECT " & idMesa & ", " &
                            SiguienteComanda & "," & IdProducto & ", 1, "

            ' ElMasCaro charges the highest Precio among the listed products. Otherwise the
            ' package product's own price is used, and Descuento is 0 either way.
            If ElMasCaro Then
                ' Si es ElMasAlto, quiere decir que se está cobrando el producto más caro del paquete

                lasQuerys = lasQuerys & "(SELECT MAX(Precio) FROM Productos WHERE IdProducto IN (" & ProductosDelPaquete & ")), 0, " _
                    & "(SELECT MAX(Precio) FROM Productos WHERE IdProducto IN (" & ProductosDelPaquete & ")),"

            Else
                ' No es ElMasAlto, quiere decir que se está cobrando el paquete completo

                lasQuerys = lasQuerys & Precio & ", 0, " & Precio & ","

            End If

            ' Completes the header row with IVA 0, Tiempo 1, Persona 1, IEPS 0, EsPaquete 1 and
            ' IdComandaPaquete 0. This is the shape LeeMesa displays as "paquete".
            lasQuerys = lasQuerys _
                & "0,(SELECT IdEmpleado FROM Mesas WHERE IdMesa = " & idMesa & "),0, GETDATE(), '', " _
                & "1, '', 1, 0, 1, 0; "

            ' Ingresa todos los productos que tiene el paquete
            lasQuerys = lasQuerys & "INSERT Comandas(IdMesa, NumComanda, IdProducto, Cantidad, Precio, Descuento, Monto, IVA, IdEmpleado, QueHizo, AQueHora, Modificadores, Tiempo, CodigosModificadores, Persona, IEPS, EsPaquete, IdComandaPaquete) " & "Select " & idMesa & ", " & SiguienteComanda & ",IdProducto , 1, 0, 0, 0,0,(SELECT IdEmpleado FROM Mesas WHERE IdMesa = " & idMesa & "),0, GETDATE(), '', 1, '', 1, 0, 1, @@identity FROM Productos WHERE IdProducto IN (" & ProductosDelPaquete & "); "
        End If

        ' Conecta
        Dim cnn As New SqlClient.SqlConnection(My.Settings.CyravanConnectionString)
        Dim cmd As New SqlClient.SqlCommand

        cmd.Connection = cnn
        ' mete el producto a Comandas
        cmd.CommandText = "IF ((SELECT CASE WHEN MB.IdMesa IS NULL THEN StatusMesa ELSE -1 END FROM Mesas M LEFT JOIN MesasBloqueadas MB ON M.IdMesa = MB.IdMesa WHERE M.IdMesa = " & idMesa & ") = " & StatusMesaOriginal & ") BEGIN " & lasQuerys & "SELECT '' END ELSE SELECT 'Error: parece que su Mesa ya no está disponible, por favor contacte a su mesero !!!'"
        ' Commas are removed from the modifier text. If() turns a missing value into "", and both
        ' parameters are added whether or not the batch uses them.
        cmd.Parameters.AddWithValue("@Modificadores", If(Modificadores, "").Replace(",", ""))
        cmd.Parameters.AddWithValue("@CodigosModificadores", If(CodigosModificadores, ""))

        Try
            cnn.Open()

            ' Ingresa el Producto a Comanda
            Regreso = cmd.ExecuteScalar

            Dim AdaptadorDeQueries As New CyravanDataSetTableAdapters.QueriesTableAdapter

            ' Runs whenever ExecuteScalar did not throw, including when the guard returned its
            ' message instead of inserting.
            AdaptadorDeQueries.SumaMesa(idMesa)
        Catch ex As Exception
            Regreso = "Error: al ingresar su producto a la Mesa, por favor contacte a su mesero !!!" & "<br>" & ex.Message
        Finally
            ' The connection is closed here on success and on error alike.
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try

        Return Regreso
    End Function
End Class
