' Lets a logged-in admin create, edit or delete one menu product. On the first request, Page_Load
' fills both code dropdowns from the CybeMex catalog and copies the posted product id into a label
' and the hidden field elIdProducto. For a nonzero id it also loads that product's row into the
' form. On a postback, Guarda_Click and Borra_Click read the id back from elIdProducto, because
' page fields start fresh on every request. They then insert, update or delete through prodsTA and
' redirect to the admin page's products section.
Imports System.Web.UI.WebControls

Public Class EditaProducto
    Inherits System.Web.UI.Page
    Dim gruposTA As New MenuDigitalTableAdapters.MD_GruposTableAdapter
    Dim gruposDT As New MenuDigital.MD_GruposDataTable
    Dim prodsTA As New MenuDigitalTableAdapters.MD_ProductosTableAdapter
    Dim prodsDT As New MenuDigital.MD_ProductosDataTable
    ''' <summary>
    ''' Zero means a new product; any other value is the key of an existing row.
    ''' </summary>
    Dim EsteIdProducto As Integer = 0
    Dim f As New Funciones

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without an admin session the request goes back to Admin.aspx before any data is read or
        ' changed.
        If Session("md_usuarioAdmin") Is Nothing Then
            Response.Redirect("Admin.aspx")
            Exit Sub
        End If

        ' The id arrives only as a posted form field, so a request without it leaves
        ' EsteIdProducto at 0; a non-numeric value fails the implicit Integer conversion.
        If Not (Request.Form("IdProducto") Is Nothing) Then
            EsteIdProducto = Request.Form("IdProducto")
        End If
        If Not IsPostBack Then
            Dim InfoGruposTA As New CybeMex.CyravanDataSetTableAdapters.GrupoProductosTableAdapter
            Dim InfoGruposDT As New CybeMex.CyravanDataSet.GrupoProductosDataTable
            InfoGruposTA.Fill(InfoGruposDT)
            ' Both lists are built before the product row is read, so the SelectedValue
            ' assignments further down find matching items.
            CodigoGrupoCyravan.Items.Clear()
            For Each fila As CybeMex.CyravanDataSet.GrupoProductosRow In InfoGruposDT.Rows
                CodigoGrupoCyravan.Items.Add(New ListItem(fila.NombreCompleto, fila.CodigoGrupo))
            Next

            Dim InfoProductosTA As New CybeMex.CyravanDataSetTableAdapters.productosTableAdapter
            Dim InfoProductosDT As New CybeMex.CyravanDataSet.productosDataTable
            InfoProductosTA.Fill(InfoProductosDT)
            CodigoProductoCyravan.Items.Clear()
            For Each fila As CybeMex.CyravanDataSet.productosRow In InfoProductosDT.Rows
                ' Items show the code and name together, e.g. code 105 with name Torta shows "105
                ' Torta", while the item value is the bare code.
                CodigoProductoCyravan.Items.Add(New ListItem(fila.CodigoProducto & " " & fila.NomProducto, fila.CodigoProducto))
            Next

            IdProducto.Text = EsteIdProducto
            ' The hidden field is what carries the id to Guarda_Click and Borra_Click.
            elIdProducto.Value = EsteIdProducto

            ' A new product stops here, leaving every input empty.
            If EsteIdProducto = 0 Then
                Titulo.InnerText = "Nuevo Producto"
                Exit Sub
            Else
                Titulo.InnerText = "Edita Producto"
            End If

            prodsTA.FillByUnProducto(prodsDT, EsteIdProducto)
            ' If no row matches, the form stays blank but the id is still nonzero, so saving takes
            ' the Update path.
            If prodsDT.Rows.Count > 0 Then
                Dim fila As System.Data.DataRow = prodsDT.Rows(0)
                NombreProducto.Text = fila("NombreProducto")
                CodigoGrupoCyravan.SelectedValue = fila("CodigoGrupoCyravan")
                CodigoProductoCyravan.SelectedValue = fila("CodigoProductoCyravan")
                OrdenEnPantalla.Text = fila("OrdenEnPantalla")
                If Not IsDBNull(fila("DescripcionProducto")) Then
                    DescripcionProducto.Text = fila("DescripcionProducto")
                End If
                ' Cleared first so a product with no stored image shows no picture.
                Imagen.ImageUrl = ""
                If Not IsDBNull(fila("ImagenProducto")) AndAlso fila("ImagenProducto").ToString.Length > 0 Then
                    ImagenProducto.Text = fila("ImagenProducto")
                    ' The stored value is a file name appended to f.dirBaseImagenes, e.g. the base
                    ' followed by "pan.jpg".
                    Imagen.ImageUrl = f.dirBaseImagenes & fila("ImagenProducto")
                End If
                Inactivo.Checked = False
                If Not IsDBNull(fila("Inactivo")) Then
                    ' A DBNull flag leaves the box unchecked.
                    Inactivo.Checked = IIf(fila("Inactivo"), 1, 0)
                End If
            End If
        End If
    End Sub

    Protected Sub Guarda_Click(sender As Object, e As EventArgs) Handles Guarda.Click
        EsteIdProducto = elIdProducto.Value
        ' An empty display order is saved as 1.
        If OrdenEnPantalla.Text.Length = 0 Then
            OrdenEnPantalla.Text = "1"
        End If
        ' The colour column is written as 0 on every insert and update.
        Dim sinColor As Integer = 0
        If EsteIdProducto = 0 Then
            prodsTA.Insert(CodigoProductoCyravan.SelectedValue, NombreProducto.Text, CodigoGrupoCyravan.SelectedValue, DescripcionProducto.Text, ImagenProducto.Text, sinColor, OrdenEnPantalla.Text, Inactivo.Checked)
        Else
            ' The selected product code is passed twice: once among the new values and again after
            ' the id.
            prodsTA.Update(CodigoProductoCyravan.SelectedValue, NombreProducto.Text, CodigoGrupoCyravan.SelectedValue, DescripcionProducto.Text, ImagenProducto.Text, sinColor, OrdenEnPantalla.Text, Inactivo.Checked, EsteIdProducto, CodigoProductoCyravan.SelectedValue)
        End If
        ' The fragment takes the admin page to its products section.
        Response.Redirect("~/Admin.aspx#productos")
    End Sub

    Protected Sub Borra_Click(sender As Object, e As EventArgs) Handles Borra.Click
        EsteIdProducto = elIdProducto.Value
        ' The delete receives both the id and the currently selected product code.
        prodsTA.Delete(EsteIdProducto, CodigoProductoCyravan.SelectedValue)
        Response.Redirect("~/Admin.aspx#productos")
    End Sub
End Class
