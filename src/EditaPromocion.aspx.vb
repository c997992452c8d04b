''' <summary>
''' Lets a logged-in admin create, edit or delete one promotion, following the same pattern as the
''' product editor. On the first request, Page_Load stores the posted id in the hidden field
''' elIdPromocion. When that id is nonzero, it also fills the name, description and image from the
''' matching promotion row. Guarda_Click and Borra_Click read the id back from the hidden field,
''' save or delete through promoTA, and return to Admin.aspx.
''' </summary>
Public Class EditaPromocion
    Inherits System.Web.UI.Page
    Dim promoTA As New MenuDigitalTableAdapters.MD_PromocionesTableAdapter
    Dim promoDT As New MenuDigital.MD_PromocionesDataTable
    ''' <summary>
    ''' 0 marks a new promotion.
    ''' </summary>
    Dim EsteIdPromocion As Integer = 0
    Dim f As New Funciones

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("md_usuarioAdmin") Is Nothing Then
            Response.Redirect("Admin.aspx")
            Exit Sub
        End If

        ' Only a posted IdPromocion field sets the id; otherwise it stays 0.
        If Not (Request.Form("IdPromocion") Is Nothing) Then
            EsteIdPromocion = Request.Form("IdPromocion")
        End If
        If Not IsPostBack Then
            IdPromocion.Text = EsteIdPromocion
            elIdPromocion.Value = EsteIdPromocion

            ' A new promotion exits here with an empty form.
            If EsteIdPromocion = 0 Then
                Titulo.InnerText = "Nueva Promoción"
                Exit Sub
            Else
                Titulo.InnerText = "Edita Promoción"
            End If

            promoTA.FillByUnaPromocion(promoDT, EsteIdPromocion)
            ' An id with no matching row leaves the form blank, while Guarda_Click would still
            ' call Update with that id.
            If promoDT.Rows.Count > 0 Then
                Dim fila As System.Data.DataRow = promoDT.Rows(0)
                NombrePromocion.Text = fila("NombrePromocion")
                If Not IsDBNull(fila("DescripcionPromocion")) Then
                    DescripcionPromocion.Text = fila("DescripcionPromocion")
                End If
                despliegaImagenPromo.ImageUrl = ""
                If Not IsDBNull(fila("ImagenPromocion")) AndAlso fila("ImagenPromocion").ToString.Length > 0 Then
                    ImagenPromocion.Text = fila("ImagenPromocion")
                    ' The image URL is f.dirBaseImagenes followed by the stored file name; the
                    ' picture stays empty when no file name is stored.
                    despliegaImagenPromo.ImageUrl = f.dirBaseImagenes & fila("ImagenPromocion")
                End If

            End If
        End If
    End Sub

    Protected Sub Guarda_Click(sender As Object, e As EventArgs) Handles Guarda.Click
        EsteIdPromocion = elIdPromocion.Value
        If EsteIdPromocion = 0 Then
            ' The fourth column is written as an empty string on both insert and update.
            promoTA.Insert(NombrePromocion.Text, DescripcionPromocion.Text, ImagenPromocion.Text, "")
        Else
            promoTA.Update(NombrePromocion.Text, DescripcionPromocion.Text, ImagenPromocion.Text, "", EsteIdPromocion)
        End If
        ' Unlike the product editor, this returns to Admin.aspx without a section fragment.
        Response.Redirect("~/Admin.aspx")
    End Sub

    Protected Sub Borra_Click(sender As Object, e As EventArgs) Handles Borra.Click
        EsteIdPromocion = elIdPromocion.Value
        promoTA.Delete(EsteIdPromocion)
        Response.Redirect("~/Admin.aspx")
    End Sub
End Class
