' On the first, non-postback load, shows the version text, points the logo image at the stored
' "Logo" parameter or a default, and data-binds the page header and the misJavas control. The
' public fields hold asset URLs tagged with the configured version.
Imports System
Imports System.Data.SqlClient

Imports CybeMex.MenuDigitalTableAdapters

Public Class AdminMaster
    Inherits System.Web.UI.MasterPage
    Public laVersion As String = My.Settings.Version
    ''' <summary>
    ''' A Version setting of 3 gives "/css/style.css?Version=3".
    ''' </summary>
    Public cssConVersion As String = "/css/style.css?Version=" & laVersion
    Public jsConVersion As String = "/js/admin.js?Version=" & laVersion

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            Dim ta As New MD_GeneralesTableAdapter
            Dim F As New Funciones

            Version.InnerHtml = F.ChecaVersion

            Dim ImagenLogo As String = ""
            ' A failed or empty lookup selects the default image.
            Try
                ImagenLogo = ta.UnParametroPorNombreCorto("Logo")
            Catch ex As Exception

            End Try
            If String.IsNullOrEmpty(ImagenLogo) Then
                ImagenLogo = "sinImagen.jpg"
            End If
            logo.Src = F.dirBaseImagenes & ImagenLogo

            Page.Header.DataBind()
            misJavas.DataBind()
        End If
    End Sub

End Class
