' Guest side: the menu, opening a table, ordering to it, its bill and paying it (jobs 1 to 6).
Public Class MenuYMesaTests
    Public Sub New()
        ' Same one-time import as in AdminTests; the shared flag means whichever class runs first
        ' does the import.
        Sitio.MenuImportado()
    End Sub

    Private Shared Function EnLaMesa(idMesa As Integer) As Sitio
        ' Opens the menu with a table id on a new client; the page must show the table header, and
        ' later calls on this client act on that table, as LaLigaDeUnaMesaAbiertaLaAbreYLaDeOtraNo
        ' checks with "Mesa: 1".
        Dim s As New Sitio()
        Assert.Contains("encabezadoMesa", s.Abre("Default.aspx?IdMesa=" & idMesa))
        Return s
    End Function

    ' A line of the bill: quantity, product, price and amount cells.
    Private Shared Function Renglon(producto As String, precio As String, monto As String) As String
        ' Quantity is always 1; precio is the unit price and monto the amount charged, so
        ' Renglon("Nachos", "$95.00", "$85.00") is a line with $10 off.
        Return "<td>1</td><td>" & producto & "</td><td class=""text-right"">" & precio & "</td><td class=""text-right"">" & monto & "</td>"
    End Function

    <Fact>
    Public Sub ElMenuMuestraFamiliasGruposProductosPreciosYDescuentos()
        Dim menu = New Sitio().Abre("Default.aspx")
        ' The menu shows all three discount forms (fixed amount, percent and 2x1), and without a
        ' table it has soloClick controls but no ordenar button.
        For Each texto In {"carousel", "Alimentos", "Bebidas", "Entradas", "Guacamole", "$85.00", "- $10.00", "- 10%", "2x1"}
            Assert.Contains(texto, menu)
        Next
        Assert.Contains("name=""soloClick""", menu)
        Assert.DoesNotContain("name=""ordenar""", menu)
    End Sub

    <Fact>
    Public Sub NoSeMuestraLoInactivoNiLoQueEstaFueraDeSuHorario()
        Dim menu = New Sitio().Abre("Default.aspx")
        Assert.DoesNotContain("Mole poblano", menu)
        Assert.DoesNotContain("Flan de rompope", menu)
        ' Desayunos: 07:00 to 11:59, Monday to Friday.
        Dim ahora = Now
        ' Works out from the test machine's clock whether Desayunos is in its hours; 11:59:59
        ' counts and 12:00:00 does not. Chilaquiles must show exactly then, so the result only
        ' agrees when the site runs on the same local time.
        Dim enHorario = ahora.DayOfWeek >= DayOfWeek.Monday AndAlso ahora.DayOfWeek <= DayOfWeek.Friday AndAlso
            ahora.TimeOfDay >= New TimeSpan(7, 0, 0) AndAlso ahora.TimeOfDay < New TimeSpan(12, 0, 0)
        Assert.Equal(enHorario, menu.Contains("Chilaquiles"))
    End Sub

    <Fact>
    Public Sub LaLigaDeUnaMesaAbiertaLaAbreYLaDeOtraNo()
        Dim menu = EnLaMesa(1).Abre("Default.aspx")
        Assert.Contains("name=""ordenar""", menu)
        Assert.Contains("Mesa: 1", menu)
        ' Table 4's link must give neither the header nor the order button.
        For Each otra In {"4"}
            Dim pagina = New Sitio().Abre("Default.aspx?IdMesa=" & otra)
            Assert.DoesNotContain("encabezadoMesa", pagina)
            Assert.DoesNotContain("name=""ordenar""", pagina)
        Next
    End Sub

    <Fact>
    Public Sub LaClaveAbreLaMesaYUnaClaveMalaNo()
        Dim s As New Sitio()
        ' Each bad key must be refused, and none of them may leave a table on the session, which
        ' is checked by the menu having no header.
        For Each mala In {"2-XXXX", "abc", "x-M3X9", "4-Z8W1"}
            Assert.StartsWith("Error:", s.Rutina("checaClave", "Clave", mala))
        Next
        Assert.DoesNotContain("encabezadoMesa", s.Abre("Default.aspx"))
        ' The right key for table 2 opens it on this session, and the menu then shows that table.
        Assert.Equal("", s.Rutina("checaClave", "Clave", "2-M3X9"))
        Assert.Contains("Mesa: 2", s.Abre("Default.aspx"))
    End Sub

    <Fact>
    Public Sub UnProductoPedidoLlegaALaCuenta()
        Dim s = EnLaMesa(1)
        ' StatusMesaOriginal is the table status the guest last saw, and an empty answer means the
        ' order was accepted; the line must appear both in traeMesa's answer and in the rendered
        ' page.
        Assert.Equal("", s.Rutina("meteProducto", "IdProducto", "1", "StatusMesaOriginal", "1"))
        Dim cuenta = s.Rutina("traeMesa")
        Assert.Contains(Renglon("Guacamole", "$85.00", "$85.00"), cuenta)
        Assert.Contains(Renglon("Guacamole", "$85.00", "$85.00"), s.Abre("Default.aspx"))
    End Sub

    <Fact>
    Public Sub LosTresTiposDeDescuentoSeAplicanAlPedir()
        Dim s = EnLaMesa(1)
        ' Products 2, 4 and 5 each carry one discount kind: Nachos $95 less $10 is $85, Enchiladas
        ' $110 less 10% is $99, and the 2x1 Agua de horchata gives two lines, one at $35 and one
        ' at $0.00.
        For Each id In {"2", "4", "5"}
            Assert.Equal("", s.Rutina("meteProducto", "IdProducto", id, "StatusMesaOriginal", "1"))
        Next
        Dim cuenta = s.Rutina("traeMesa")
        Assert.Contains(Renglon("Nachos", "$95.00", "$85.00"), cuenta)
        Assert.Contains(Renglon("Enchiladas", "$110.00", "$99.00"), cuenta)
        Assert.Contains(Renglon("Agua de horchata", "$35.00", "$35.00"), cuenta)
        Assert.Contains(Renglon("Agua de horchata", "$35.00", "$0.00"), cuenta)
    End Sub

    <Fact>
    Public Sub LosModificadoresSeEligenYCobranSuPrecio()
        Dim s = EnLaMesa(1)
        ' traeModificadores lists product 3's modifiers along with their codes.
        Dim modificadores = s.Rutina("traeModificadores", "IdProducto", "3")
        Assert.Contains("codigomodificador=""X1""", modificadores)
        Assert.Contains("Queso extra", modificadores)
        ' The guest's browser sends the names as text, each with its own separator.
        Assert.Equal("", s.Rutina("meteProducto", "IdProducto", "3", "StatusMesaOriginal", "1",
                                  "Modificadores[]", " *Queso extra", "Modificadores[]", " *Aguacate & chile",
                                  "CodigosModificadores[]", "X1", "CodigosModificadores[]", "X2", "SobrePrecio", "35"))
        Assert.Contains("Tacos al pastor<span class=""modificadores""> *Queso extra *Aguacate &amp; chile</span></td><td class=""text-right"">$120.00</td><td class=""text-right"">$155.00</td>",
                        s.Rutina("traeMesa"))
    End Sub

    <Fact>
    Public Sub UnPaqueteElMasCaroCobraElPrecioMasAltoDeLoElegido()
        Dim s = EnLaMesa(1)
        ' The package answer lists its choices under headings such as Plato fuerte, each with a
        ' product id.
        Dim paquete = s.Rutina("traeProductosPaquete", "IdProducto", "8")
        Assert.Contains("Plato fuerte", paquete)
        Assert.Contains("idproducto=""3""", paquete)
        ' Guacamole ($85) and Tacos al pastor ($120) are chosen, and the package is charged $120,
        ' the higher of the two; each chosen part is shown under the package line with an empty
        ' price cell.
        Assert.Equal("", s.Rutina("meteProducto", "IdProducto", "8", "StatusMesaOriginal", "1",
                                  "ProductosDelPaquete[]", "1", "ProductosDelPaquete[]", "3"))
        Dim cuenta = s.Rutina("traeMesa")
        Assert.Contains("<tr class=""paquete"" >" & Renglon("Paquete comida", "$120.00", "$120.00"), cuenta)
        Assert.Contains("<tr class=""partePaquete"" ><td>1</td><td>Tacos al pastor</td><td class=""text-right""></td>", cuenta)
    End Sub

    <Fact>
    Public Sub UnaMesaBloqueadaOQueCambioNoAceptaPedidos()
        Dim bloqueada = EnLaMesa(3)
        ' Table 3 is being edited, so the order is refused with that message.
        Assert.StartsWith("Error: la mesa está siendo editada", bloqueada.Rutina("meteProducto", "IdProducto", "1", "StatusMesaOriginal", "1"))
        Dim cambio = EnLaMesa(1)
        ' The guest saw status 2 while table 1 now differs, so the order is refused and nothing
        ' reaches the bill.
        Assert.StartsWith("Error: parece que su Mesa ya no está disponible", cambio.Rutina("meteProducto", "IdProducto", "6", "StatusMesaOriginal", "2"))
        Assert.DoesNotContain("<td>Refresco</td>", cambio.Rutina("traeMesa"))
        ' A client with no table on its session cannot order at all.
        Assert.StartsWith("Error:", New Sitio().Rutina("meteProducto", "IdProducto", "1", "StatusMesaOriginal", "1"))
    End Sub

    <Fact>
    Public Sub LaCuentaMuestraLineasTotalPagosYElBotonPagarSoloSiSeDebe()
        Dim cuenta = EnLaMesa(2).Abre("Default.aspx")
        Assert.Contains(Renglon("Guacamole", "$85.00", "$85.00"), cuenta)
        Assert.Contains("<h4>$115.00</h4>", cuenta)
        Assert.Contains("<td>Efectivo</td><td class=""text-right"">$50.00</td><td  class=""text-right"">$5.00</td>", cuenta)
        ' Table 3's page must lack the payment amounts block.
        Assert.DoesNotContain("id=""montosDelPago""", EnLaMesa(3).Abre("Default.aspx"))
    End Sub

    <Fact>
    Public Sub ElPagoConMercadoPagoSeRegistraUnaSolaVezYSoloAprobado()
        Dim s = EnLaMesa(2)
        Dim laMesa = s.Abre("Default.aspx")
        Assert.Contains("id=""montosDelPago""", laMesa)
        ' The restaurant's MercadoPago token stays on the server.
        Assert.DoesNotContain("TEST-0000-DEMO", laMesa)
        ' Asks for a payment of 65 plus a 10 tip; the answer is a return URL to Default.aspx whose
        ' last '=' is followed by the preference id.
        Dim direccion = s.Rutina("actualizaMontoPreferencia", "Consumo", "65", "Propina", "10")
        Assert.StartsWith(Sitio.Base & "Default.aspx?collection_status=pending&preference_id=", direccion)
        Dim preferencia = direccion.Substring(direccion.LastIndexOf("="c) + 1)
        ' The payments MercadoPago would hold: 9001 approved for this preference (table 2), 9002 pending.
        Dim carpeta = Path.Combine(Environment.GetEnvironmentVariable("MERCADOPAGO_DIR"), "Pagos")
        Directory.CreateDirectory(carpeta)
        File.WriteAllText(Path.Combine(carpeta, "9001.txt"), "Id=9001" & vbLf & "Status=approved" & vbLf & "ExternalReference=MD2" & vbLf)
        File.WriteAllText(Path.Combine(carpeta, "9002.txt"), "Id=9002" & vbLf & "Status=pending" & vbLf & "ExternalReference=MD2" & vbLf)

        ' A return for the pending payment must not add a MercadoPago row.
        Dim pendiente = s.Abre("Default.aspx?collection_status=pending&collection_id=9002&preference_id=" & preferencia)
        Assert.DoesNotContain("<td>MercadoPago</td>", pendiente)
        ' Table 2's payment coming back while this guest has table 1 open is not table 1's.
        Assert.Contains("encabezadoMesa", s.Abre("Default.aspx?IdMesa=1"))
        ' The approved return arrives while table 1 is the session's table, so no payment may be
        ' recorded.
        Assert.DoesNotContain("<td>MercadoPago</td>", s.Abre("Default.aspx?collection_status=approved&collection_id=9001&preference_id=" & preferencia))
        ' Switches the session back to table 2 before the same approved return is loaded.
        s.Abre("Default.aspx?IdMesa=2")
        Dim aprobado = "Default.aspx?collection_status=approved&collection_id=9001&preference_id=" & preferencia
        Assert.Contains("<td>MercadoPago</td><td class=""text-right"">$65.00</td><td  class=""text-right"">$10.00</td>", s.Abre(aprobado))
        ' Loading the approved return a second time must not record it twice, and once the bill is
        ' paid the payment block is gone.
        Dim otraVez = s.Abre(aprobado)
        Assert.Single(Regex.Matches(otraVez, "<td>MercadoPago</td>"))
        Assert.DoesNotContain("id=""montosDelPago""", otraVez)
    End Sub
End Class
