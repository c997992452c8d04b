' A browser's view of the running site (./run test starts it): one cookie-keeping client per guest or admin.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Sitio
    ''' <summary>
    ''' Relative paths such as "Default.aspx" are resolved against this base, so it must end with a
    ''' slash; the payment test also compares return URLs against Base &amp; "Default.aspx".
    ''' </summary>
    Public Shared ReadOnly Base As String = If(Environment.GetEnvironmentVariable("WEB_URL"), "http://127.0.0.1:8080/")
    ''' <summary>
    ''' Shared by every test class in the process; with parallelization disabled for the assembly,
    ''' no two tests run MenuImportado at the same time.
    ''' </summary>
    Private Shared importado As Boolean = False
    ''' <summary>
    ''' Each Sitio has its own client and cookie container, which means its own session, so tests
    ''' create separate Sitio objects to act as separate guests.
    ''' </summary>
    Private ReadOnly cliente As HttpClient

    Public Sub New()
        cliente = New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer(), .AllowAutoRedirect = True}) With {.BaseAddress = New Uri(Base)}
    End Sub

    ' The menu shows the MD_ tables, which start empty: the first load creates them and the admin signs in and imports the POS's.
    Public Shared Sub MenuImportado()
        ' The flag is set only after both imports, so if any step throws, the next test tries the
        ' whole import again.
        If importado Then Return
        Dim s As New Sitio()
        s.Abre("Default.aspx")
        s.EntraAdmin()
        s.Rutina("importarGrupos")
        s.Rutina("importarProductos")
        importado = True
    End Sub

    Public Function Abre(url As String) As String
        ' .Result blocks on the call, and GetStringAsync throws on a non-success status, so an
        ' error page fails the test instead of returning text.
        Return cliente.GetStringAsync(url).Result
    End Function

    Public Function Respuesta(url As String) As HttpResponseMessage
        ' Returns the response without checking its status, so callers can read the final URL
        ' after redirects.
        Return cliente.GetAsync(url).Result
    End Function

    ''' <summary>
    ''' campos alternates names and values; ("IdProducto", "1") adds one field after Accion. A list
    ''' is used so that repeated names such as Modificadores[] are all sent.
    ''' </summary>
    Public Function Rutina(accion As String, ParamArray campos As String()) As String
        Dim valores As New List(Of KeyValuePair(Of String, String)) From {New KeyValuePair(Of String, String)("Accion", accion)}
        For i As Integer = 0 To campos.Length - 1 Step 2
            valores.Add(New KeyValuePair(Of String, String)(campos(i), campos(i + 1)))
        Next
        Return Envia("Rutinas.aspx", New FormUrlEncodedContent(valores))
    End Function

    Public Function Envia(url As String, contenido As HttpContent) As String
        ' Unlike Abre, this returns the body whatever the status code is.
        Dim r = cliente.PostAsync(url, contenido).Result
        Return r.Content.ReadAsStringAsync().Result
    End Function

    Public Function EntraAdmin(Optional password As String = "admin123") As String
        ' Admin.aspx is loaded first so the postback carries that page's hidden fields, then
        ' Entrar is pressed with Clave set.
        Return PostBack(Abre("Admin.aspx"), "Admin.aspx", "Entrar", "Clave", password)
    End Function

    ' Posts a Web Forms page back: its hidden fields, the named controls (by their ID) and the button pressed.
    Public Function PostBack(pagina As String, url As String, boton As String, ParamArray campos As String()) As String
        Dim valores As New Dictionary(Of String, String)
        ' Hidden inputs are copied by name; those without a name are skipped, and a missing value
        ' is sent as empty.
        For Each m As Match In Regex.Matches(pagina, "<input[^>]*type=""hidden""[^>]*>")
            Dim nombre = Atributo(m.Value, "name")
            If nombre IsNot Nothing Then valores(nombre) = If(Atributo(m.Value, "value"), "")
        Next
        For Each m As Match In Regex.Matches(pagina, "<input[^>]*type=""text""[^>]*>")
            ' Values are HTML-decoded because the page encodes them and the form must send the raw
            ' text.
            valores(Atributo(m.Value, "name")) = Net.WebUtility.HtmlDecode(If(Atributo(m.Value, "value"), ""))
        Next
        ' The option marked selected="selected" wins, otherwise the first option, as a browser
        ' sends; the pattern only sees selected when it comes right before value.
        For Each m As Match In Regex.Matches(pagina, "<select[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim elegido = Regex.Match(m.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not elegido.Success Then elegido = Regex.Match(m.Groups(2).Value, "<option[^>]*value=""([^""]*)""")
            valores(m.Groups(1).Value) = elegido.Groups(1).Value
        Next
        For Each m As Match In Regex.Matches(pagina, "<textarea[^>]*name=""([^""]+)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            ' Leading line breaks are dropped, because a browser ignores the newline after the
            ' opening tag, and the content is decoded.
            valores(m.Groups(1).Value) = Net.WebUtility.HtmlDecode(m.Groups(2).Value.TrimStart(ChrW(13), ChrW(10)))
        Next
        For i As Integer = 0 To campos.Length - 1 Step 2
            ' Caller values replace the copied ones by name; if the same name is given twice, the
            ' last value wins.
            valores(NombreDe(pagina, campos(i))) = campos(i + 1)
        Next
        ' Only the pressed button is sent, under its full name and with its ID as the value.
        valores(NombreDe(pagina, boton)) = boton
        Return Envia(url, New FormUrlEncodedContent(valores))
    End Function

    Private Shared Function NombreDe(pagina As String, id As String) As String
        ' Matches a name that ends in "$" plus the ID, as Web Forms names controls inside
        ' containers, or a name equal to the ID; the first match in the page wins.
        Dim m = Regex.Match(pagina, "name=""([^""]*\$" & id & "|" & id & ")""")
        Assert.True(m.Success, "the page has no control " & id)
        Return m.Groups(1).Value
    End Function

    Private Shared Function Atributo(etiqueta As String, nombre As String) As String
        ' Requires whitespace before the attribute so that "name" does not match inside
        ' "data-name"; returning Nothing lets callers tell a missing attribute from an empty one.
        Dim m = Regex.Match(etiqueta, "\s" & nombre & "=""([^""]*)""")
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function
End Class
