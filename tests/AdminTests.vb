' Admin side: signing in, general settings, promotions, groups, products and images (jobs 7 to 12).
Public Class AdminTests
    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one; MenuImportado
    ''' returns at once after its first full run in the process, so the POS groups and products are
    ''' imported only once for all tests.
    ''' </summary>
    Public Sub New()
        Sitio.MenuImportado()
    End Sub

    ''' <summary>
    ''' Signs a new client in with the default password and fails the test unless the answer shows
    ''' tablaGenerales, which these tests treat as the mark of the signed-in admin page; the
    ''' returned Sitio keeps that session's cookie for later calls.
    ''' </summary>
    Private Shared Function Admin() As Sitio
        Dim s As New Sitio()
        Assert.Contains("tablaGenerales", s.EntraAdmin())
        Return s
    End Function

    ' Opens an Edita page for one row the way admin.js does: posting its id.
    Private Shared Function Edita(s As Sitio, pagina As String, campo As String, id As String) As String
        ' The client follows redirects, so without a session the text returned is whatever page
        ' the redirect lands on, not the edit form.
        Return s.Envia(pagina, New FormUrlEncodedContent({New KeyValuePair(Of String, String)(campo, id)}))
    End Function

    ''' <summary>
    ''' Matches attribute="digits"&gt;name&lt; exactly, with the name escaped so dots or brackets
    ''' match literally; for example, idgrupo="7"&gt;Bebidas&lt; gives "7". It fails the test when
    ''' no row matches and returns the first row when several do.
    ''' </summary>
    Private Shared Function IdDe(pagina As String, atributo As String, nombre As String) As String
        Dim m = Regex.Match(pagina, atributo & "=""(\d+)"">" & Regex.Escape(nombre) & "<")
        Assert.True(m.Success, nombre & " is not listed")
        Return m.Groups(1).Value
    End Function

    <Fact>
    Public Sub ElAdminEntraConSuPasswordYMuestraVersionLogoYSecciones()
        ' Every listed string must appear in the signed-in page: the version label, the default
        ' logo path and the marker of each section.
        Dim pagina = New Sitio().EntraAdmin()
        For Each texto In {"Versión 1.0.0", "Imagenes/sinImagen.jpg", "tablaGenerales", "tablaPromociones", "tablaGrupos", "tablaProductos", "unaImagen"}
            Assert.Contains(texto, pagina)
        Next
    End Sub

    <Fact>
    Public Sub UnPasswordMaloOVacioSeRechazaYSinSesionLasEdicionesVanAAdmin()
        ' An empty and a wrong password are each tried on a new client, so no session carries over
        ' from one try to the next.
        For Each malo In {"", "nada"}
            Dim s As New Sitio()
            Assert.DoesNotContain("tablaGenerales", s.EntraAdmin(malo))
            For Each pagina In {"EditaGrupo.aspx", "EditaProducto.aspx", "EditaPromocion.aspx"}
                ' Redirects are followed, so RequestUri is the page the client ended on; each edit
                ' page must end on /Admin.aspx when nobody is signed in.
                Assert.EndsWith("/Admin.aspx", s.Respuesta(pagina).RequestMessage.RequestUri.AbsolutePath)
            Next
            ' Without a session, a settings write must answer with text starting "Error:", the
            ' form these tests expect from every refused routine call.
            Assert.StartsWith("Error:", s.Rutina("guardaParametro", "IdGeneral", "2", "ValorParametro", "#654321"))
        Next
    End Sub

    <Fact>
    Public Sub UnParametroGeneralSeGuardaSeRestableceYElMenuLoSigue()
        Dim s = Admin()
        ' guardaParametro answers with empty text on success; the values saved for IdGeneral 2 and
        ' 10 are then checked in the menu as the banner colour and the group link class.
        Assert.Equal("", s.Rutina("guardaParametro", "IdGeneral", "2", "ValorParametro", "#123456"))
        Assert.Equal("", s.Rutina("guardaParametro", "IdGeneral", "10", "ValorParametro", "Amplio"))
        Assert.Contains("<td name=""valor"">#123456</td>", s.Abre("Admin.aspx"))
        Dim menu = s.Abre("Default.aspx")
        Assert.Contains(".banner { background: #123456; }", menu)
        Assert.Contains("linkGrupo Amplio", menu)
        ' After originalesGenerales, neither saved value may remain in the menu.
        Assert.Equal("", s.Rutina("originalesGenerales"))
        menu = s.Abre("Default.aspx")
        Assert.DoesNotContain("#123456", menu)
        Assert.DoesNotContain("linkGrupo Amplio", menu)
        ' Loading the pages again did not insert the settings again.
        Assert.Single(Regex.Matches(s.Abre("Admin.aspx"), "Logotipo del restaurante"))
    End Sub

    <Fact>
    Public Sub UnaPromocionSeCreaEditaYBorraYElCarruselLaSigue()
        Dim s = Admin()
        ' Opened without an id, the page is an empty form for a new promotion; PostBack fills the
        ' named controls and presses Guarda.
        Dim nueva = s.Abre("EditaPromocion.aspx")
        Dim lista = s.PostBack(nueva, "EditaPromocion.aspx", "Guarda", "NombrePromocion", "Martes de tacos", "DescripcionPromocion", "Dos por uno", "ImagenPromocion", "sinImagen.jpg")
        ' The same id is reused to reopen, rename and delete the row, so the Equal check below
        ' fails if an edit creates a new row instead of updating this one.
        Dim id = IdDe(lista, "idPromo", "Martes de tacos")
        Assert.Contains("<h5>Martes de tacos</h5>", s.Abre("Default.aspx"))
        Dim edicion = Edita(s, "EditaPromocion.aspx", "IdPromocion", id)
        Assert.Contains("Dos por uno", edicion)
        ' Only the name is overridden; PostBack resends the description and image from the edit
        ' page's current values.
        lista = s.PostBack(edicion, "EditaPromocion.aspx", "Guarda", "NombrePromocion", "Miércoles de tacos")
        Assert.Equal(id, IdDe(lista, "idPromo", "Miércoles de tacos"))
        ' The row is reopened first because PostBack needs the edit page's hidden fields and
        ' button names.
        lista = s.PostBack(Edita(s, "EditaPromocion.aspx", "IdPromocion", id), "EditaPromocion.aspx", "Borra")
        ' "tacos" covers both the first and the renamed name.
        Assert.DoesNotContain("tacos", lista)
        Assert.DoesNotContain("tacos</h5>", s.Abre("Default.aspx"))
    End Sub

    <Fact>
    Public Sub LosGruposSeImportanCreanEditanBorranYRestablecen()
        Dim s = Admin()
        ' Bebidas' imported id is kept so the test can check later that restoring the originals
        ' keeps that same id.
        Assert.Equal("", s.Rutina("importarGrupos"))
        Dim lista = s.Abre("Admin.aspx")
        Dim bebidas = IdDe(lista, "idgrupo", "Bebidas")
        Assert.DoesNotContain(">Postres de temporada<", lista)
        lista = s.PostBack(s.Abre("EditaGrupo.aspx"), "EditaGrupo.aspx", "Guarda", "ABO", "O", "NombreGrupo", "Especiales de la casa",
                           "CodigoGrupoCyravan", "ESP", "OrdenEnPantalla", "9", "Color", "#00FF00")
        Dim id = IdDe(lista, "idgrupo", "Especiales de la casa")
        ' Renaming through the edit page must keep the id found at creation.
        lista = s.PostBack(Edita(s, "EditaGrupo.aspx", "IdGrupo", id), "EditaGrupo.aspx", "Guarda", "NombreGrupo", "Especiales del día")
        Assert.Equal(id, IdDe(lista, "idgrupo", "Especiales del día"))
        lista = s.PostBack(Edita(s, "EditaGrupo.aspx", "IdGrupo", id), "EditaGrupo.aspx", "Borra")
        Assert.DoesNotContain("Especiales del día", lista)

        ' The POS stores Bebidas' colour as the number 255 (blue).
        Dim edicion = Edita(s, "EditaGrupo.aspx", "IdGrupo", bebidas)
        ' The form shows the POS number as a hex colour: 255 is 0x0000FF, so red and green are 00
        ' and blue is FF.
        Assert.Contains("value=""#0000FF""", edicion)
        s.PostBack(edicion, "EditaGrupo.aspx", "Guarda", "NombreGrupo", "Bebidas frías", "ABO", "O")
        Assert.Contains("Bebidas frías", s.Abre("Default.aspx"))
        ' After originalesGrupos, the renamed group is back as Bebidas under its old id, and the
        ' cell after the id reads B again.
        Assert.Equal("", s.Rutina("originalesGrupos"))
        lista = s.Abre("Admin.aspx")
        Assert.DoesNotContain("Bebidas frías", lista)
        Assert.Equal(bebidas, IdDe(lista, "idgrupo", "Bebidas"))
        Assert.Contains("<td>" & bebidas & "</td><td>B</td>", lista)
    End Sub

    <Fact>
    Public Sub LosProductosSeImportanCreanEditanYBorran()
        Dim s = Admin()
        Assert.Equal("", s.Rutina("importarProductos"))
        Dim lista = s.Abre("Admin.aspx")
        ' The returned id is not used; the call only asserts that Guacamole is listed after the
        ' import.
        IdDe(lista, "idproducto", "Guacamole")
        Assert.DoesNotContain(">Mole poblano<", lista)
        ' A new product is created with its code, name, group code and screen order; it must show
        ' both in the list and on the menu.
        lista = s.PostBack(s.Abre("EditaProducto.aspx"), "EditaProducto.aspx", "Guarda", "CodigoProductoCyravan", "B02",
                           "NombreProducto", "Refresco de cola", "CodigoGrupoCyravan", "BEB", "OrdenEnPantalla", "5")
        Dim id = IdDe(lista, "idproducto", "Refresco de cola")
        Assert.Contains("Refresco de cola", s.Abre("Default.aspx"))
        lista = s.PostBack(Edita(s, "EditaProducto.aspx", "IdProducto", id), "EditaProducto.aspx", "Guarda", "NombreProducto", "Refresco de toronja")
        Assert.Equal(id, IdDe(lista, "idproducto", "Refresco de toronja"))
        lista = s.PostBack(Edita(s, "EditaProducto.aspx", "IdProducto", id), "EditaProducto.aspx", "Borra")
        Assert.DoesNotContain("Refresco de toronja", lista)
        ' A product deleted here comes back, once, with the next import, and no other is doubled.
        s.PostBack(Edita(s, "EditaProducto.aspx", "IdProducto", IdDe(lista, "idproducto", "Guacamole")), "EditaProducto.aspx", "Borra")
        Assert.Equal("", s.Rutina("importarProductos"))
        lista = s.Abre("Admin.aspx")
        ' Assert.Single on >name< shows that each imported product appears once: Guacamole is
        ' restored and none of the others is duplicated.
        For Each nombre In {"Guacamole", "Nachos", "Tacos al pastor", "Enchiladas"}
            Assert.Single(Regex.Matches(lista, ">" & nombre & "<"))
        Next
    End Sub

    <Fact>
    Public Sub UnaImagenSeSubeListaEligeYBorraYNadaFueraDeImagenesSeBorra()
        Dim s = Admin()
        ' Builds the same multipart form a browser upload sends: an Accion field and a file field
        ' named archivo, with file name prueba.png and the bytes of the site's own logo, so the
        ' content is a real PNG.
        Dim forma As New MultipartFormDataContent()
        forma.Add(New StringContent("subeImagen"), "Accion")
        forma.Add(New ByteArrayContent(File.ReadAllBytes(Path.Combine(RaizDelSitio(), "Imagenes", "logoRestaurante.png"))), "archivo", "prueba.png")
        Assert.Equal("", s.Envia("Rutinas.aspx", forma))
        Assert.Contains("Imagenes/prueba.png", s.Abre("Admin.aspx"))
        Assert.Contains("Imagenes/prueba.png", s.Rutina("leeImagenes"))
        Dim texto As New MultipartFormDataContent()
        texto.Add(New StringContent("subeImagen"), "Accion")
        ' A text file with a .txt name must be refused and must not be left in Imagenes.
        texto.Add(New StringContent("no es imagen"), "archivo", "notas.txt")
        Assert.StartsWith("Error:", s.Envia("Rutinas.aspx", texto))
        Assert.False(File.Exists(Path.Combine(RaizDelSitio(), "Imagenes", "notas.txt")))
        Assert.Equal("", s.Rutina("eliminaImagen", "Archivo", "prueba.png"))
        Assert.DoesNotContain("prueba.png", s.Rutina("leeImagenes"))
        ' A name that climbs out of Imagenes must be refused, and Web.config one folder up must
        ' still exist afterwards.
        Assert.StartsWith("Error:", s.Rutina("eliminaImagen", "Archivo", "../Web.config"))
        Assert.True(File.Exists(Path.Combine(RaizDelSitio(), "Web.config")))
    End Sub

    Private Shared Function RaizDelSitio() As String
        ' Climbs four folders up from the test binaries' folder to the src folder, so it depends
        ' on how deep the build output sits.
        Return Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src"))
    End Function
End Class
