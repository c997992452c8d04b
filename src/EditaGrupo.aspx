<%@ Page Title="Grupo" Language="vb" AutoEventWireup="false" MasterPageFile="~/Admin.Master" CodeBehind="EditaGrupo.aspx.vb" Inherits="CybeMex.EditaGrupo" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContentPlaceHolderMaster" runat="server">
    <div class="wrap edita">
        <h2 id="Titulo" runat="server">Grupo</h2>
        <div class="form-group row"><label class="col-sm-3 col-form-label">No.</label><div class="col-sm-9"><asp:TextBox ID="IdGrupo" runat="server" ReadOnly="true" CssClass="form-control elId" /></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Familia</label><div class="col-sm-9">
            <asp:DropDownList ID="ABO" runat="server" CssClass="form-control">
                <asp:ListItem Value="A" Text="Alimentos" />
                <asp:ListItem Value="B" Text="Bebidas" />
                <asp:ListItem Value="O" Text="Otros" />
            </asp:DropDownList></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Nombre</label><div class="col-sm-9"><asp:TextBox ID="NombreGrupo" runat="server" MaxLength="50" CssClass="form-control" required="required" /></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Descripción</label><div class="col-sm-9"><asp:TextBox ID="DescripcionGrupo" runat="server" TextMode="MultiLine" Rows="3" MaxLength="250" CssClass="form-control" /></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Grupo en Cyravan</label><div class="col-sm-9"><asp:DropDownList ID="CodigoGrupoCyravan" runat="server" CssClass="form-control" /></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Orden en pantalla</label><div class="col-sm-9"><asp:TextBox ID="OrdenEnPantalla" runat="server" CssClass="form-control" pattern="[0-9]*" /></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Color</label><div class="col-sm-9"><asp:TextBox ID="Color" runat="server" MaxLength="8" CssClass="form-control" placeholder="#RRGGBB" /></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Imagen</label><div class="col-sm-9">
            <div class="input-group"><asp:TextBox ID="ImagenGrupo" runat="server" CssClass="form-control imagenDestino" />
                <div class="input-group-append"><button type="button" class="btn btn-secondary eligeImagen">Elegir</button></div></div>
            <asp:Image ID="Imagen" runat="server" CssClass="imagenMuestra" GenerateEmptyAlternateText="true" /></div></div>
        <div class="form-group row"><label class="col-sm-3 col-form-label">Inactivo</label><div class="col-sm-9"><asp:CheckBox ID="Inactivo" runat="server" /></div></div>
        <asp:HiddenField ID="elIdGrupo" runat="server" />
        <p class="botones">
            <asp:Button ID="Guarda" runat="server" Text="Guardar" CssClass="btn btn-success" />
            <asp:Button ID="Borra" runat="server" Text="Borrar" CssClass="btn btn-danger borra" formnovalidate="formnovalidate" OnClientClick="return confirm('¿Borrar este grupo?');" />
            <asp:Button ID="Regresa" runat="server" Text="Regresar" CssClass="btn btn-secondary" OnClientClick="location.href='Admin.aspx#grupos'; return false;" />
        </p>
    </div>
</asp:Content>
