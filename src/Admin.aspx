<%@ Page Title="Administración" Language="vb" AutoEventWireup="false" MasterPageFile="~/Admin.Master" CodeBehind="Admin.aspx.vb" Inherits="CybeMex.Admin" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContentPlaceHolderMaster" runat="server">
    <div id="acceso" runat="server" visible="false" class="wrap acceso">
        <h2>Entrar</h2>
        <div class="form-group"><label>Contraseña</label><asp:TextBox ID="Clave" runat="server" TextMode="Password" CssClass="form-control" /></div>
        <asp:Button ID="Entrar" runat="server" Text="Entrar" CssClass="btn btn-primary" />
        <div id="errorClave" runat="server" visible="false" class="alert alert-danger mt-3">Contraseña incorrecta.</div>
    </div>
    <div id="panel" runat="server" visible="false" enableviewstate="false"></div>
</asp:Content>
