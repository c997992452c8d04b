' Sets the restaurant master page logo from the stored "Logo" parameter, falling back to
' logoRestaurante.png, then data-binds the header and misJavas on every load, postbacks included.
Imports System
Imports System.Data.SqlClient

Imports CybeMex.MenuDigitalTableAdapters

Public Class Restaurante
    Inherits System.Web.UI.MasterPage
    Public laVersion As String = My.Settings.Version
    Public cssConVersion As String = "/css/style.css?Version=" & laVersion
    Public jsConVersion As String = "/js/app.js?Version=" & laVersion

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ta As New MD_GeneralesTableAdapter
        Dim F As New Funciones

        Dim ImagenLogo As String = ""
        Try
            ImagenLogo = ta.UnParametroPorNombreCorto("Logo")
        Catch ex As Exception

        End Try
        ' Nothing and a zero-length string are both replaced, including when the lookup threw and
        ' the initial empty value remains.
        If ImagenLogo Is Nothing Then
            ImagenLogo = "logoRestaurante.png"
        ElseIf ImagenLogo.Length = 0 Then
            ImagenLogo = "logoRestaurante.png"
        End If
        logo.Src = F.dirBaseImagenes & ImagenLogo

        Page.Header.DataBind()
        misJavas.DataBind()
    End Sub
End Class
