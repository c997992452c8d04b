Imports System.Web.UI.HtmlControls
Imports MercadoPago
Imports MercadoPago.Configuration
Imports CybeMex.CyravanDataSetTableAdapters
Imports MercadoPago.Resources

Public Class _Default
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Relative folder that is put in front of every image file name written by Promos and
    ''' LlenaProductos, including the sinImagen fallback.
    ''' </summary>
    Private dirBaseImagenes As String = "Imagenes/"
    ''' <summary>
    ''' Filled from the TipoG setting in Page_Load before LlenaProductos runs; the value "Amplio"
    ''' adds the Amplio class to group links and shows each group's description under its name.
    ''' </summary>
    Private formatoGrupos As String = ""

    ''' <summary>
    ''' Builds the whole menu on every request, postbacks included. Only the table lookup, payment
    ''' return and Funciones.Actualizacion are limited to the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The table binding and the payment return both arrive in the query string on the first
        ' GET. They are handled only then, so a postback keeps whatever table the session already
        ' holds.
        If IsPostBack = False Then
            Dim TaMesas As New CybeMex.CyravanDataSetTableAdapters.MesasTableAdapter

            If Request.QueryString("IdMesa") IsNot Nothing Then
                Dim unNumeroMesa As String

                ' ScalarQueryChecaMesa returns a string that must contain a hyphen. The text
                ' before the first hyphen must equal the IdMesa sent: for "12-x" and IdMesa=12 the
                ' table 12 is stored in the session.
                unNumeroMesa = TaMesas.ScalarQueryChecaMesa(Request.QueryString("IdMesa"))
                If unNumeroMesa IsNot Nothing Then
                    unNumeroMesa = unNumeroMesa.Substring(0, unNumeroMesa.IndexOf("-"))
                    If unNumeroMesa = Request.QueryString("IdMesa") Then
                        Session("md_elIdMesa") = Request.QueryString("IdMesa")
                    End If
                Else
                    ' An IdMesa that the query does not find clears any table left from earlier,
                    ' so the page falls back to browse-only mode.
                    Session.Remove("md_elIdMesa")
                End If
            End If
            ' The session table is checked again even when it was just set, so a table that no
            ' longer exists is dropped before the payment and the ordering markup depend on it.
            If Session("md_elIdMesa") Is Nothing = False Then
                Dim unNumeroMesa As String
                unNumeroMesa = TaMesas.ScalarQueryChecaMesa(CInt(Session("md_elIdMesa")))
                If unNumeroMesa Is Nothing = True Then
                    Session.Remove("md_elIdMesa")
                Else
                    ' Aquí tengo que ver si me viene con la señal de que hay un pago a aplicar
                    If Request.QueryString("collection_status") IsNot Nothing Then
                        ' The status is compared in upper case and by substring, so "approved" and
                        ' "APPROVED" both pass; a payment is applied only when a collection_id is
                        ' also present.
                        Dim status As String = Request.QueryString("collection_status").ToUpper
                        Dim collection_id As String = ""
                        If Not Request.QueryString("collection_id") Is Nothing Then
                            collection_id = Request.QueryString("collection_id")
                        End If
                        If status.IndexOf("APPROVED") >= 0 And collection_id.Length > 0 Then
                            ' The preference_id is passed as it arrives. It may be Nothing, in
                            ' which case FindById receives Nothing.
                            ActualizaPagoMP(collection_id, Request.QueryString("preference_id"), CType(Session("md_elIdMesa"), Integer))
                        End If
                    End If
                End If
            End If

            Dim pfunciones As New Funciones
            pfunciones.Actualizacion()
        End If

        ' Each row of MD_Generales maps a short name to one CSS rule, and an empty Valor leaves
        ' the theme default in place. Example: BGrup=#336699 adds two background rules, one for
        ' the group link and one for its inner div.
        Dim TaMD_Generales As New CybeMex.MenuDigitalTableAdapters.MD_GeneralesTableAdapter
        Dim TbMD_Generales As New MenuDigital.MD_GeneralesDataTable
        TaMD_Generales.Fill(TbMD_Generales)

        Dim style As New HtmlGenericControl
        style.TagName = "style"
        style.Attributes.Add("type", "text/css")
        style.InnerHtml = ""
        For Each unRenglon As MenuDigital.MD_GeneralesRow In TbMD_Generales.Rows
            If unRenglon.Valor.Length > 0 Then
                Select Case unRenglon.NombreCorto
                    Case "BProm"
                        style.InnerHtml += ".banner { background: " + unRenglon.Valor + "; }" & vbCrLf
                    Case "TProm"
                        style.InnerHtml += ".carousel-caption { color: " + unRenglon.Valor + "; }" & vbCrLf
                    Case "BGrup"
                        style.InnerHtml += ".nombreGrupo a div { background: " + unRenglon.Valor + "; }" & vbCrLf
                        style.InnerHtml += ".nombreGrupo a { background: " + unRenglon.Valor + "; }" & vbCrLf
                    Case "TGrup"
                        style.InnerHtml += ".nombreGrupo a div { color: " + unRenglon.Valor + " !important; }" & vbCrLf
                    Case "BProd"
                        style.InnerHtml += ".content-middle { background: " + unRenglon.Valor + "; }" & vbCrLf
                    Case "TProd"
                        style.InnerHtml += ".content-middle { color: " + unRenglon.Valor + "; }" & vbCrLf
                    Case "BMesa"
                        style.InnerHtml += ".footer-top { background: " + unRenglon.Valor + "; }" & vbCrLf
                    Case "TMesa"
                        style.InnerHtml += "#miMesa { color: " + unRenglon.Valor + "; }" & vbCrLf
                    Case "TipoG"
                        ' This is not a style rule. It only records the group layout, which
                        ' LlenaProductos reads later, so this loop has to run before
                        ' LlenaProductos.
                        formatoGrupos = unRenglon.Valor
                End Select
            End If
        Next
        ' The style element is appended to the head on every request, so the colours hold after
        ' postbacks too.
        Me.Page.Header.Controls.Add(style)

        ' The order of calls matters. The menu markup is opened here, then LlenaGrupos and
        ' LlenaProductos append to menu.InnerHtml, then the wrapper divs are closed. LaMesa runs
        ' last and decides which table panel is shown.
        Promos()
        menu.InnerHtml = "<div class=""wrap""><h2>Menú</h2><p>Seleccione su platillo</p>" &
                        "<div class=""form-group row"">" &
                        "<input type=""text"" placeholder=""Buscar"" id=""buscaProducto"" class=""form-control"" />" &
                        "</div>" &
                        "<div class=""row"" id=""productosEncontrados"" style=""display: none;""></div>" &
                        "<div class=""container"">"
        LlenaGrupos()
        LlenaProductos()
        menu.InnerHtml += "</div> <!-- container --></div> <!-- wrap -->"
        LaMesa()
    End Sub

    ''' <summary>
    ''' Writes one carousel slide per promotion row into the promociones element, in the order the
    ''' table adapter returns them.
    ''' </summary>
    Private Sub Promos()
        Dim TaMD_Promociones As New CybeMex.MenuDigitalTableAdapters.MD_PromocionesTableAdapter
        Dim TbMD_Promociones As New MenuDigital.MD_PromocionesDataTable
        TaMD_Promociones.Fill(TbMD_Promociones)
        Dim dirImagenPromo As String = ""
        Dim primero As Boolean = True
        For Each renglon As MenuDigital.MD_PromocionesRow In TbMD_Promociones.Rows
            promociones.InnerHtml += "<div class=""carousel-item"
            ' Only the first slide gets the active class, which a Bootstrap carousel needs to show
            ' a visible slide. With no promotions, nothing is written.
            If primero = True Then
                promociones.InnerHtml += " active"
                primero = False
            End If
            promociones.InnerHtml += """>"
            promociones.InnerHtml += "<img class=""d-block imagenPromo"" src="""
            ' A null image name falls back to sinImagen.jpg. The path is also written as the alt
            ' text.
            dirImagenPromo = dirBaseImagenes + "sinImagen.jpg"
            If IsDBNull(renglon("ImagenPromocion")) = False Then
                dirImagenPromo = dirBaseImagenes + renglon.ImagenPromocion
            End If
            promociones.InnerHtml += dirImagenPromo + """ alt=""" + dirImagenPromo + """ slide"">"
            ' The caption block, with name and description, is written only when the description
            ' is not null. Line breaks in the description become br tags.
            If IsDBNull(renglon("DescripcionPromocion")) = False Then
                promociones.InnerHtml += "<div class=""carousel-caption d-none d-md-block textoPromo"">"
                promociones.InnerHtml += "<h5>" + renglon.NombrePromocion + "</h5>"
                promociones.InnerHtml += "<p>" + renglon.DescripcionPromocion.Replace(vbCrLf, "<br>") + "</p>"
                promociones.InnerHtml += "</div>"
            End If
            promociones.InnerHtml += "</div>"
        Next
    End Sub

    ''' <summary>
    ''' Writes fixed filter links. Their anchors #A, #B and #O point at the section titles whose ids
    ''' LlenaProductos builds from the ABO value.
    ''' </summary>
    Private Sub LlenaGrupos()
        menu.InnerHtml += "<div class=""row"">" &
                            "<div class=""ABO col-lg-4 col-sm-12"">" &
                            "<ul id=""filters"">" &
                            "<li class=""filter""><a href=""#A"">Alimentos</a></li>" &
                            "<li class=""filter""><a href=""#B"">Bebidas</a></li>" &
                            "<li class=""filter""><a href=""#O"">Otros</a></li>" &
                            "</ul>" &
                            "</div>" &
                            "</div>"
    End Sub

    ''' <summary>
    ''' Builds the product cards as one accordion: a heading and a collapsible panel per group, and
    ''' a card per product. It appends the result to menu.InnerHtml.
    ''' </summary>
    Private Sub LlenaProductos()
        Dim TaCyravan_Parametros As New CybeMex.CyravanDataSetTableAdapters.ParametrosTableAdapter
        ' The service start and end times come from parameters 4 and 5. They are fixed to the date
        ' 2006-01-01 so that only the time of day is compared.
        Dim inicioServicioTS As Date = "2006-01-01 " & TaCyravan_Parametros.GetDataByUnParametro(4)(0)("Valor")
        Dim finServicioTS As String
        finServicioTS = CDate("2006-01-01 " & TaCyravan_Parametros.GetDataByUnParametro(5)(0)("Valor"))
        ' DayOfWeek gives Sunday as 0. It is moved to 7, so the queries receive Monday=1 through
        ' Sunday=7.
        Dim diaDeLaSemana As Integer = Now.DayOfWeek
        If diaDeLaSemana = 0 Then
            diaDeLaSemana = 7
        End If

        ' The current time is rebuilt as HH:mm on the same base date. If it falls before the
        ' service start, it moves to the next day, so a service crossing midnight still matches.
        ' Example: start 18:00, now 01:30, giving 2006-01-02 01:30.
        Dim ahoraTS As Date = "2006-01-01 " + Right("00" + CType(Now.Hour, String), 2) + ":" + Right("00" + CType(Now.Minute, String), 2)
        If ahoraTS < inicioServicioTS Then
            ahoraTS = DateAdd(DateInterval.Day, 1, ahoraTS)
        End If

        ' Lee los descuentos que están vigentes
        Dim TaCyravan_DescuentosPorHorario As New CybeMex.CyravanDataSetTableAdapters.DescuentosPorHorarioTableAdapter
        Dim TbCyravan_DescuentosPorHorario As New CyravanDataSet.DescuentosPorHorarioDataTable
        ' Only discounts valid at this time and weekday are loaded. They are looked up per product
        ' further down.
        TaCyravan_DescuentosPorHorario.Fill(TbCyravan_DescuentosPorHorario, ahoraTS, diaDeLaSemana)
        Dim renglonesDescuentos(-1) As DataRow

        Dim TaDespliegaProductos As New CybeMex.MenuDigitalTableAdapters.DespliegaProductosTableAdapter
        Dim TbDespliegaProductos As New MenuDigital.DespliegaProductosDataTable
        ' The product list uses the same time and day. The rows must arrive with each group's
        ' products next to each other, because a change of group code opens a new group.
        TaDespliegaProductos.Fill(TbDespliegaProductos, ahoraTS, diaDeLaSemana)

        Dim codigoGrupoCyravan As String = ""
        Dim ABO As String = ""
        Dim colores() As String = {"top-box", "middle-box", "top"}
        Dim contadorColor As Integer = 0
        Dim contadorPaquetes As Integer = 8

        Dim textoHtml As String = ""

        Dim paquetesEnGrupoActivo As Integer = 0
        Dim gruposEnABOActivo As Integer = 0
        Dim ABOActivo As String = ""

        textoHtml = "<div id=""productos"">"
        For Each renglon As MenuDigital.DespliegaProductosRow In TbDespliegaProductos.Rows
            If codigoGrupoCyravan <> renglon.CodigoGrupoCyravan Then
                ' Closes the previous group's column, collapse row and outer row. Nothing is
                ' closed before the first group, because the code is still empty then.
                If codigoGrupoCyravan.Length > 0 Then
                    textoHtml += "</div> <!--- col -->"
                    textoHtml += "</div> <!-- row -->"
                    textoHtml += "</div> <!-- row -->"
                End If

                ' A section title is written when the ABO letter changes. Its id is the raw ABO
                ' value, which the filter links target. Any value other than A or B is labelled
                ' Otros.
                If ABOActivo <> renglon.ABO Then
                    textoHtml += "<div class=""tituloABO"" id=""" + renglon.ABO + """>"
                    Select Case renglon.ABO
                        Case "A"
                            textoHtml += "Alimentos"
                        Case "B"
                            textoHtml += "Bebidas"
                        Case Else
                            textoHtml += "Otros"
                    End Select
                    textoHtml += "</div>"
                    ABOActivo = renglon.ABO
                End If

                Dim color As String = ""
                ' After # is swapped for &H, the colour is run through Val. If that conversion
                ' throws, the group gets no inline background; otherwise the original text is
                ' used.
                If IsDBNull(renglon("Color")) = False Then
                    Dim colorTemp As String = ""
                    Try
                        colorTemp = renglon.Color
                        Dim colorComoNumero As Integer = Val(colorTemp.Replace("#", "&H"))
                        color = colorTemp
                    Catch ex As Exception
                        color = ""
                    End Try
                End If

                codigoGrupoCyravan = renglon.CodigoGrupoCyravan
                ' The link toggles the panel whose id is the group code. Because each panel has
                ' data-parent #productos, Bootstrap closes any other open group when one is
                ' opened.
                textoHtml &= "<div class=""row""><div class=""nombreGrupo col-lg-12 col-sm-12 text-center"">" &
                            "<a class=""linkGrupo " & IIf(formatoGrupos = "Amplio", "Amplio", "") & """ data-toggle=""collapse"" href=""#" & renglon.CodigoGrupoCyravan & """ "
                If color.Length > 0 Then
                    textoHtml += " style=""background-color: " + color + ";"" "
                End If
                textoHtml += ">" +
                            "<img src="""
                ' ToString turns a DB null into an empty string, so null and empty image names
                ' both fall back to sinimagen.jpg.
                If renglon("ImagenGrupo").ToString.Length = 0 Then
                    textoHtml += dirBaseImagenes + "sinimagen.jpg"""
                Else
                    textoHtml &= dirBaseImagenes & renglon("ImagenGrupo") & """"
                End If
                textoHtml += "/>"
                textoHtml += "<div"
                If color.Length > 0 Then
                    textoHtml += " style=""background-color: " + color + ";"" "
                End If
                textoHtml += ">" + renglon.NombreGrupo
                If formatoGrupos = "Amplio" Then
                    textoHtml += "<p>" + renglon.DescripcionGrupo + "</p>"
                End If
                textoHtml += "</div>"
                textoHtml += "</a></div>"
                textoHtml += "<div class=""col-lg-12 col-sm-12"" >" +
                             "<div class=""collapse row"" id=""" + renglon.CodigoGrupoCyravan + """ data-parent=""#productos"">"
                ' contadorColor alternates between 1 and 0 for each new group.
                contadorColor = contadorColor + 1
                If contadorColor = 2 Then
                    contadorColor = 0
                End If

                paquetesEnGrupoActivo = 0
            End If

            paquetesEnGrupoActivo = paquetesEnGrupoActivo + 1
            contadorPaquetes = contadorPaquetes + 1

            textoHtml += "<div class=""card-group col-lg-4 col-md-6 col-sm-12"">" +
                            "<div class=""card"" >"
            textoHtml += "<a href=""#"" style=""text-decoration: none;"" "
            ' The card anchor carries the package flag, modifier flag, product id and price as
            ' attributes for client-side script. The name ordenar or soloClick tells the script
            ' whether a table is bound.
            If IsDBNull(renglon("EsPaquete")) = False Then
                textoHtml += " espaquete = """ & renglon.EsPaquete & """ "
            End If
            textoHtml += " tienemodificadores=""" + CType(renglon.TieneModificadores, String) + """ " +
                             "idproducto=""" & renglon.IdProductoCyravan & """ " +
                             "precio=""" + CType(renglon.Precio, String) + """ "
            If Session("md_elIdMesa") Is Nothing = False Then
                textoHtml = textoHtml + " name=""ordenar"" "
            Else
                textoHtml = textoHtml + " name=""soloClick"" "
            End If
            textoHtml = textoHtml + ">"

            Dim dirImagenProducto As String = dirBaseImagenes + "sinImagen.jpg"
            If IsDBNull(renglon("ImagenProducto")) = False Then
                If renglon.ImagenProducto.Length <> 0 Then
                    dirImagenProducto = dirBaseImagenes + renglon.ImagenProducto
                End If
            End If

            textoHtml += "<img src=""" + dirImagenProducto +
                                    """ alt=""Imagen"" class=""card-img-top"" style=""object-fit: cover; height: 270px;"">"
            textoHtml += "<div class=""card-body"">" +
                                    "<h5 class=""card-title"">" + renglon.NombreProducto
            ' The filter uses the numeric product id, and only the first active discount found is
            ' shown.
            renglonesDescuentos = TbCyravan_DescuentosPorHorario.Select("IdProducto = " & renglon.IdProductoCyravan)
            If renglonesDescuentos.Count > 0 Then
                Dim unRen As DataRow
                unRen = renglonesDescuentos(0)
                ' Type 1 shows a currency amount off and type 2 shows a percentage. Type 3 shows a
                ' bundle: with numeric columns Gratis=1 and EnLaCompra=2, the + is evaluated
                ' before &, giving "3x1".
                Select Case unRen("Tipo")
                    Case 1
                        textoHtml += " <span class=""descuento badge badge-pill badge-warning"">- " + FormatCurrency(unRen("Descuento"), 2) + "</span>"
                    Case 2
                        textoHtml &= " <span class=""descuento badge badge-pill badge-warning"">- " & unRen("Descuento") & "%</span>"
                    Case 3
                        textoHtml &= " <span class=""descuento badge badge-pill badge-warning"">" & unRen("Gratis") + unRen("EnLaCompra") & "x" & unRen("Gratis") & "</span>"
                End Select
                unRen = Nothing
            End If
            textoHtml += "</h5>" +
                                    "<p class=""card-text"">"
            If IsDBNull(renglon("DescripcionProducto")) = False Then
                textoHtml += renglon.DescripcionProducto
            End If
            textoHtml += "</p>" +
                                "</div> <!-- card body -->" +
                                "<div class=""card-footer bg-transparent border-success"">" +
                                    "<span class=""precio"">"
            ' A price of zero leaves the price span empty instead of showing $0.00.
            If renglon.Precio <> 0 Then
                textoHtml += FormatCurrency(renglon.Precio, 2)
            End If
            textoHtml += "</span>"
            ' The plus icon appears only when a table is bound, matching the ordenar name given to
            ' the anchor.
            If Session("md_elIdMesa") Is Nothing = False Then
                textoHtml += "<svg name=""signoDeMas"" focusable=""False"" viewBox=""0 0 24 24"" style=""width: 30px; height: 30px; float: right;"">" &
                                        "<path d=""M12 2C6.48 2 2 6.48 2 12s4.48 10 10 10 10-4.48 10-10S17.52 2 12 2zm5 11h-4v4h-2v-4H7v-2h4V7h2v4h4v2z""></path></svg>"
            End If
            textoHtml += "</div> <!--- card-footer --->"
            textoHtml += "</a></div> <!--- card --->"
            textoHtml += "</div> <!--- col --->"
        Next
        ' Closes the last group's three divs. With no product rows, only the productos wrapper is
        ' written.
        If codigoGrupoCyravan.Length > 0 Then
            textoHtml += "</div> <!--- col -->"
            textoHtml += "</div> <!-- row -->"
            textoHtml += "</div> <!-- row -->"
        End If
        textoHtml += "</div> <!-- productos -->"

        menu.InnerHtml += textoHtml

    End Sub

    ''' <summary>
    ''' Without a table in the session, the pideClave panel is shown. Otherwise the laCuenta panel
    ''' shows the table's account from Rutinas.LeeMesa, which is also given the current full URL.
    ''' </summary>
    Private Sub LaMesa()
        If Session("md_elIdMesa") Is Nothing = True Then
            pideClave.Visible = True
        Else
            laCuenta.Visible = True
            Dim cn As New Rutinas()
            laCuenta.InnerHtml = cn.LeeMesa(CType(Session("md_elIdMesa"), Integer), Request.Url.AbsoluteUri)
        End If

    End Sub

    ''' <summary>
    ''' Records an approved MercadoPago payment as a payment of the table, using the item amounts
    ''' stored in the preference.
    ''' </summary>
    Private Sub ActualizaPagoMP(ByVal collectionID As String, preferenceID As String, ByVal elIdMesa As Integer)
        ' The last applied collection id is kept in the session, so reloading the return URL does
        ' not record the same payment twice in that session.
        If Not Session("md_ultimoCollectionID") = collectionID Then
            Dim filters = New Dictionary(Of String, String)()
            filters.Add("id", collectionID.Trim())

            Dim pagos As New List(Of Payment)
            ' The SDK access token comes from parameter 402 and is set before each search.
            MercadoPago.SDK.AccessToken = New CybeMex.CyravanDataSetTableAdapters.ParametrosTableAdapter().GetDataByUnParametro(402)(0)("Valor")
            Try
                ' A failed search is treated as no results, so nothing is recorded and the page
                ' still renders.
                pagos = Payment.Search(filters)
            Catch ex As Exception
                pagos = New List(Of Payment)
            End Try
            Dim elPago As Payment
            ' Solo un pago aprobado de esta mesa
            If pagos.Count > 0 AndAlso pagos(0).Status = MercadoPago.Common.PaymentStatus.approved AndAlso pagos(0).ExternalReference = "MD" & elIdMesa Then
                elPago = pagos.Item(0)
                ' Lee los datos que se grabaron en la generación de la preferencia
                Dim laPreferencia As Resources.Preference = Preference.FindById(preferenceID)
                If Not laPreferencia Is Nothing AndAlso laPreferencia.ExternalReference = elPago.ExternalReference Then

                    Dim importeProductos As Double = 0
                    Dim importePropina As Double = 0
                    ' An item titled Propina is the tip. For any other title, importeProductos is
                    ' overwritten, so the amount kept is the UnitPrice of the last such item.
                    For Each item In laPreferencia.Items
                        If item.Title = "Propina" Then
                            importePropina = Convert.ToDouble(item.UnitPrice)
                        Else
                            importeProductos = Convert.ToDouble(item.UnitPrice)
                        End If
                    Next
                    Dim ta_Cyravan_MesasBloqueadas = New CybeMex.CyravanDataSetTableAdapters.MesasBloqueadasTableAdapter
                    Dim taCyravan_Mesas As New CybeMex.CyravanDataSetTableAdapters.MesasTableAdapter
                    Dim tbCyravan_Mesas As New CyravanDataSet.MesasDataTable
                    taCyravan_Mesas.FillByUnIdMesa(tbCyravan_Mesas, elIdMesa)
                    ' EstaBloqueadaLaMesa returning 0 means the table is not locked. The table is
                    ' locked only in that case, and laBloqueoAqui remembers that this call took
                    ' the lock.
                    Dim laBloqueoAqui As Boolean = ta_Cyravan_MesasBloqueadas.EstaBloqueadaLaMesa(elIdMesa) = 0
                    If laBloqueoAqui Then
                        ta_Cyravan_MesasBloqueadas.Insert(elIdMesa)
                    End If
                    Try
                        Dim ta_Parametros As New CybeMex.CyravanDataSetTableAdapters.ParametrosTableAdapter
                        Dim tbParametros As New CyravanDataSet.ParametrosDataTable
                        ' Parameter 404 holds the code of the payment form. FillByCodigo turns
                        ' that code into the IdFPago used in the insert.
                        ta_Parametros.FillByUnParametro(tbParametros, 404)
                        Dim Ta_Cyravan_FPagos As New CybeMex.CyravanDataSetTableAdapters.FPagosTableAdapter
                        Dim Tb_Cyravan_FPagos As New CyravanDataSet.FPagosDataTable
                        Dim TaCyravan_Pagos As New CybeMex.CyravanDataSetTableAdapters.PagosTableAdapter
                        Ta_Cyravan_FPagos.FillByCodigo(Tb_Cyravan_FPagos, CType(tbParametros.Rows(0)("Valor"), String))
                        Dim renglon As DataRow = Tb_Cyravan_FPagos.Rows(0)
                        ' Inserts the payment with the products and tip amounts and the current
                        ' time. The payment reference is the last ten characters of the
                        ' MercadoPago payment id, and IdCaja comes from the table's row.
                        TaCyravan_Pagos.Insert(elIdMesa,
                            CType(renglon("IdFPago"), Int16),
                            importeProductos,
                            importePropina,
                            Now,
                            0,
                            0,
                            0,
                            0,
                            "MercadoPago",
                            "",
                            "",
                            Right(elPago.Id.Value, 10),
                            0, 1,
                            CType(tbCyravan_Mesas.Rows(0)("IdCaja"), Integer))

                        ' The collection id is stored only after the insert succeeds, so a failed
                        ' insert can be retried on the next visit.
                        Session("md_ultimoCollectionID") = collectionID
                        renglon = Nothing

                    Finally
                        ' The lock is released in Finally, even when the insert throws, and only
                        ' if this call created it. A lock held by someone else is left in place.
                        If laBloqueoAqui Then ta_Cyravan_MesasBloqueadas.Delete(elIdMesa)
                    End Try
                End If
            End If
        End If
    End Sub
End Class
