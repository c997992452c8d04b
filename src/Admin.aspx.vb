''' <summary>
''' Admin start: asks for the password without an admin session; with one, lists the general
''' settings, promotions, groups, products and images (js/admin.js acts on them).
''' </summary>
Public Class Admin
    Inherits System.Web.UI.Page
    Private f As New Funciones

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        f.Actualizacion()
        If Session("md_usuarioAdmin") Is Nothing Then
            acceso.Visible = True
            Exit Sub
        End If
        panel.Visible = True
        panel.InnerHtml = f.TraeGenerales() & f.TraePromociones() & f.TraeGrupos() & f.TraeProductos() &
            "<div class=""content-top"" id=""seccionImagenes""><div class=""wrap""><h2 class=""titulo"">Imágenes <span>+</span></h2></div>" &
            "<div class=""wrap"" style=""display: none;""><p><button type=""button"" class=""btn btn-success"" id=""abreImagenes"">Subir imagen</button></p>" &
            "<div id=""imagenes"">" & f.TraeImagenes() & "</div></div></div>"
    End Sub

    Protected Sub Entrar_Click(sender As Object, e As EventArgs) Handles Entrar.Click
        If f.ChecaPassword(Clave.Text) Then
            Response.Redirect("Admin.aspx")
        Else
            errorClave.Visible = True
        End If
    End Sub
End Class
