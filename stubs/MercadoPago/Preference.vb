' Stand-in for MercadoPago's preferences (see SDK.vb): kept as files, never sent anywhere.

Namespace MercadoPago.DataStructures.Preference
    Public Class Item
        Public Property Title As String
        Public Property Quantity As Integer?
        Public Property CurrencyId As MercadoPago.Common.CurrencyId?
        Public Property UnitPrice As Decimal?
    End Class

    Public Class BackUrls
        Public Property Success As String
        Public Property Failure As String
        Public Property Pending As String
    End Class
End Namespace

Namespace MercadoPago.Resources
    Public Class Preference
        Public Property Id As String
        Public Property Items As New List(Of MercadoPago.DataStructures.Preference.Item)
        Public Property ExternalReference As String
        Public Property BackUrls As MercadoPago.DataStructures.Preference.BackUrls
        Public Property InitPoint As String

        ' Gives the preference a new id and an InitPoint that sends the payer back, pending.
        Public Function Save() As Boolean
            Id = Guid.NewGuid().ToString("N")
            Dim regreso As String = If(BackUrls Is Nothing, "", BackUrls.Pending)
            ' The real Save posts the preference to MercadoPago and gets a checkout URL as
            ' InitPoint. Here InitPoint is the Pending back URL itself, so the payer never sees a
            ' payment page.
            InitPoint = regreso & If(regreso.Contains("?"), "&", "?") & "collection_status=pending&preference_id=" & Id
            Dim lineas As New List(Of String) From {"Id=" & Id, "ExternalReference=" & ExternalReference, "InitPoint=" & InitPoint}
            For Each unItem In Items
                lineas.Add("Item=" & unItem.Title & "|" & unItem.Quantity & "|" & unItem.CurrencyId.ToString() & "|" &
                           If(unItem.UnitPrice.HasValue, unItem.UnitPrice.Value.ToString(CultureInfo.InvariantCulture), ""))
            Next
            File.WriteAllLines(Path.Combine(MercadoPago.SDK.Carpeta("Preferencias"), Id & ".txt"), lineas)
            Return True
        End Function

        Public Shared Function FindById(id As String) As Preference
            If String.IsNullOrEmpty(id) OrElse id.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then Return Nothing
            Dim archivo As String = Path.Combine(MercadoPago.SDK.Carpeta("Preferencias"), id & ".txt")
            If Not File.Exists(archivo) Then Return Nothing
            Dim laPreferencia As New Preference With {.Id = id}
            For Each valor In MercadoPago.SDK.LeeValores(archivo)
                Select Case valor.Key
                    Case "ExternalReference" : laPreferencia.ExternalReference = valor.Value
                    Case "InitPoint" : laPreferencia.InitPoint = valor.Value
                    Case "Item"
                        Dim partes As String() = valor.Value.Split("|"c)
                        Dim unItem As New MercadoPago.DataStructures.Preference.Item With {.Title = partes(0)}
                        If partes(1).Length > 0 Then unItem.Quantity = Integer.Parse(partes(1))
                        If partes(3).Length > 0 Then unItem.UnitPrice = Decimal.Parse(partes(3), CultureInfo.InvariantCulture)
                        ' Every item comes back as MXN, whatever the file holds.
                        unItem.CurrencyId = MercadoPago.Common.CurrencyId.MXN
                        laPreferencia.Items.Add(unItem)
                End Select
            Next
            Return laPreferencia
        End Function
    End Class

    ' A payment exists only when a test writes its file into Pagos/ (see SDK.vb).
    Public Class Payment
        Public Property Id As Long?
        Public Property Status As MercadoPago.Common.PaymentStatus?
        Public Property ExternalReference As String

        Public Shared Function Search(filters As Dictionary(Of String, String)) As List(Of Payment)
            Dim encontrados As New List(Of Payment)
            Dim buscado As String = Nothing
            ' Only an "id" filter is applied and other keys are ignored, so without one every
            ' payment file that has an Id is returned.
            If filters IsNot Nothing Then filters.TryGetValue("id", buscado)
            For Each archivo As String In Directory.GetFiles(MercadoPago.SDK.Carpeta("Pagos"), "*.txt")
                Dim elPago As New Payment
                For Each valor In MercadoPago.SDK.LeeValores(archivo)
                    Select Case valor.Key
                        Case "Id" : elPago.Id = Long.Parse(valor.Value.Trim())
                        Case "Status" : elPago.Status = [Enum].Parse(GetType(MercadoPago.Common.PaymentStatus), valor.Value.Trim())
                        Case "ExternalReference" : elPago.ExternalReference = valor.Value.Trim()
                    End Select
                Next
                If elPago.Id.HasValue AndAlso (buscado Is Nothing OrElse elPago.Id.Value.ToString() = buscado) Then encontrados.Add(elPago)
            Next
            Return encontrados
        End Function
    End Class
End Namespace
