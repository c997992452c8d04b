<%@ Page Title="Promoción" Language="vb" AutoEventWireup="false" MasterPageFile="~/Admin.Master" CodeBehind="EditaPromocion.aspx.vb" Inherits="CybeMex.EditaPromocion" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContentPlaceHolderMaster" runat="server">
    <div class="wrap edita">
        <h2 id="Titulo" runat="server">Promoción</h2>
        <div class="form-group row"><label class="col-sm-3 col-form-label">No.</label><div class="col-sm-9"><asp:TextBox ID="IdPromocion" runat="server" ReadOnly="true" CssClass="form-control elId" /></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Nombre</label><div class="col-sm-9"><asp:TextBox ID="NombrePromocion" runat="server" MaxLength="50" CssClass="form-control" required="required" /></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Descripción</label><div class="col-sm-9"><asp:TextBox ID="DescripcionPromocion" runat="server" TextMode="MultiLine" Rows="3" MaxLength="250" CssClass="form-control" /></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Imagen</label><div class="col-sm-9">
            <div class="input-group"><asp:TextBox ID="ImagenPromocion" runat="server" CssClass="form-control imagenDestino" />
                <div class="input-group-append"><button type="button" class="btn btn-secondary eligeImagen">Elegir</button></div></div>
            <asp:Image ID="despliegaImagenPromo" runat="server" CssClass="imagenMuestra" GenerateEmptyAlternateText="true" /></div></div>
        <asp:HiddenField ID="elIdPromocion" runat="server" />
        <p class="botones">
            <asp:Button ID="Guarda" runat="server" Text="Guardar" CssClass="btn btn-success" />
            <asp:Button ID="Borra" runat="server" Text="Borrar" CssClass="btn btn-danger borra" formnovalidate="formnovalidate" OnClientClick="return confirm('¿Borrar esta promoción?');" />
            <asp:Button ID="Regresa" runat="server" Text="Regresar" CssClass="btn btn-secondary" OnClientClick="location.href='Admin.aspx#promociones'; return false;" />
        </p>
    </div>
</asp:Content>
