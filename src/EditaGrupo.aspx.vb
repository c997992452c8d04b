''' <summary>
''' Creates, edits and deletes one product group record. Each request needs an admin session and
''' reads the group id from the posted form. On first load the page fills the dropdown from the
''' GrupoProductos table, then shows a blank "Nuevo Grupo" form for id 0 or loads the matching row
''' into the controls. The id is kept in the hidden field elIdGrupo, which the Save and Delete
''' postback handlers read. Save inserts for id 0 and updates otherwise, and both handlers return to
''' the groups section of Admin.aspx.
''' </summary>
Public Class EditaGrupo
    Inherits System.Web.UI.Page
    Dim gruposTA As New MenuDigitalTableAdapters.MD_GruposTableAdapter
    Dim gruposDT As New MenuDigital.MD_GruposDataTable
    ''' <summary>
    ''' Zero means a new group; any other value is the key of an existing row.
    ''' </summary>
    Dim esteIdGrupo As Integer = 0
    Dim f As New Funciones
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without the admin session value, no form work happens and the user is sent to
        ' Admin.aspx.
        If Session("md_usuarioAdmin") Is Nothing Then Response.Redirect("Admin.aspx") : Exit Sub
        If Request.Form("IdGrupo") IsNot Nothing Then esteIdGrupo = Request.Form("IdGrupo")
        If Not Page.IsPostBack Then
            Dim generalesTA As New MenuDigitalTableAdapters.MD_GeneralesTableAdapter
            Dim generalesDT As New MenuDigital.MD_GeneralesDataTable
            generalesTA.Fill(generalesDT)
            Dim cyravanGruposTA As New CybeMex.CyravanDataSetTableAdapters.GrupoProductosTableAdapter
            Dim cyravanGruposDT As New CybeMex.CyravanDataSet.GrupoProductosDataTable
            cyravanGruposTA.Fill(cyravanGruposDT)
            CodigoGrupoCyravan.Items.Clear()
            For Each UnGrupoRow As CyravanDataSet.GrupoProductosRow In cyravanGruposDT.Rows
                CodigoGrupoCyravan.Items.Add(New ListItem(UnGrupoRow.NombreCompleto, UnGrupoRow.CodigoGrupo))
            Next
            IdGrupo.Text = esteIdGrupo
            ' Keeps the id on the page so the postback handlers can read it back.
            elIdGrupo.Value = esteIdGrupo.ToString
            If esteIdGrupo = 0 Then
                Titulo.InnerText = "Nuevo Grupo"
            Else
                Titulo.InnerText = "Edita Grupo"
                gruposTA.FillByUnGrupo(gruposDT, esteIdGrupo)
                Dim n As Integer = gruposDT.Rows.Count
                ' An id that matches no row sends the user back to the group list.
                If n = 0 Then Response.Redirect("~/Admin.aspx#grupos") : Exit Sub
                With gruposDT.Rows(0)
                    NombreGrupo.Text = .Item("NombreGrupo").ToString
                    ABO.SelectedValue = .Item("ABO").ToString
                    CodigoGrupoCyravan.SelectedValue = .Item("CodigoGrupoCyravan")
                    OrdenEnPantalla.Text = .Item("OrdenEnPantalla")
                    If Not IsDBNull(.Item("DescripcionGrupo")) Then DescripcionGrupo.Text = .Item("DescripcionGrupo")
                    Dim suColor As String = ""
                    ' Takes the default colour from the general setting whose IdGeneral is 4; it
                    ' stays empty if that value is null.
                    If Not IsDBNull(generalesDT.FindByIdGeneral(4).Item("Valor")) Then suColor = generalesDT.FindByIdGeneral(4).Item("Valor")
                    If Not IsDBNull(.Item("Color")) Then
                        ' Color is stored as a number and shown as "#" plus its six hex digits, for
                        ' example 16711680 gives "#FF0000" and 255 gives "#0000FF".
                        ' If the conversion fails, the default colour stays.
                        Try : suColor = "#" & Hex(.Item("Color")).PadLeft(6, "0"c) : Catch ex As Exception : End Try
                    End If
                    Color.Text = suColor
                    Imagen.ImageUrl = ""
                    If Not IsDBNull(.Item("ImagenGrupo")) Then
                        If .Item("ImagenGrupo").ToString.Length > 0 Then
                            ImagenGrupo.Text = .Item("ImagenGrupo")
                            ' The image path is the base image directory followed by the stored
                            ' file name, and an empty name leaves no image.
                            Imagen.ImageUrl = f.dirBaseImagenes & .Item("ImagenGrupo")
                        End If
                    End If
                    Inactivo.Checked = False
                    If Not IsDBNull(.Item("Inactivo")) Then Inactivo.Checked = IIf(.Item("Inactivo"), 1, 0)
                End With
            End If
        End If
    End Sub
    Protected Sub Guarda_Click(sender As Object, e As System.EventArgs) Handles Guarda.Click
        ' Runs on postback, so it takes the id from the hidden field set at first load.
        esteIdGrupo = elIdGrupo.Value
        ' An empty display order is saved as 1.
        If OrdenEnPantalla.Text.Length = 0 Then OrdenEnPantalla.Text = "1"
        If esteIdGrupo = 0 Then
            ' Arguments follow the adapter's insert parameter order; the colour is saved as the
            ' text shown in the box.
            gruposTA.Insert(ABO.SelectedValue,
                            NombreGrupo.Text,
                            DescripcionGrupo.Text,
                            ImagenGrupo.Text,
                            CodigoGrupoCyravan.SelectedValue,
                            OrdenEnPantalla.Text,
                            Color.Text,
                            Inactivo.Checked)
        Else
            ' Same values as the insert, with the group id last as the key of the row to change.
            gruposTA.Update(ABO.SelectedValue,
                            NombreGrupo.Text,
                            DescripcionGrupo.Text,
                            ImagenGrupo.Text,
                            CodigoGrupoCyravan.SelectedValue,
                            OrdenEnPantalla.Text,
                            Color.Text,
                            Inactivo.Checked, esteIdGrupo)
        End If
        Response.Redirect("~/Admin.aspx#grupos")
    End Sub
    Protected Sub Borra_Click(sender As Object, e As System.EventArgs) Handles Borra.Click
        esteIdGrupo = elIdGrupo.Value
        ' Deletes the row whose key is the id from the hidden field.
        gruposTA.Delete(esteIdGrupo)
        Response.Redirect("~/Admin.aspx#grupos")
    End Sub
End Class
