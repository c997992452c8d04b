' Stand-in for MercadoPago's .NET SDK and its payment service, which can't be had here.
' It never approves a payment by itself: it keeps preferences and payments as files in one
' folder, the appSetting "MercadoPagoCarpeta" (default: App_Data/MercadoPago under the
' application's base folder), so that the site and a test see the same ones.
'   Preferencias/<id>.txt  written by Preference.Save: lines "Clave=Valor", one "Item=" line
'                          per item: Title|Quantity|CurrencyId|UnitPrice (invariant culture).
'   Pagos/<id>.txt         written only by a test: lines "Clave=Valor"; "Id=<number>" is
'                          required, Payment.Search finds the payment by it; "Status=" (a
'                          PaymentStatus name) and "ExternalReference=" as the service gives them.
' Like the service, it refuses a call made without an access token.
Namespace MercadoPago
    Public Class SDK
        Public Shared Property AccessToken As String

        Public Shared Sub CleanConfiguration()
            AccessToken = Nothing
        End Sub

        Friend Shared Function Carpeta(subcarpeta As String) As String
            If String.IsNullOrEmpty(AccessToken) Then Throw New UnauthorizedAccessException("MercadoPago: no access token")
            Dim raiz As String = System.Configuration.ConfigurationManager.AppSettings("MercadoPagoCarpeta")
            If String.IsNullOrEmpty(raiz) Then raiz = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data", "MercadoPago")
            Dim laCarpeta As String = Path.Combine(raiz, subcarpeta)
            Directory.CreateDirectory(laCarpeta)
            Return laCarpeta
        End Function

        Friend Shared Function LeeValores(archivo As String) As List(Of KeyValuePair(Of String, String))
            Dim valores As New List(Of KeyValuePair(Of String, String))
            For Each linea As String In File.ReadAllLines(archivo)
                Dim i As Integer = linea.IndexOf("="c)
                If i > 0 Then valores.Add(New KeyValuePair(Of String, String)(linea.Substring(0, i).Trim(), linea.Substring(i + 1)))
            Next
            Return valores
        End Function
    End Class
End Namespace

Namespace MercadoPago.Common
    Public Enum CurrencyId
        MXN
    End Enum

    Public Enum PaymentStatus
        pending
        approved
        rejected
    End Enum
End Namespace
