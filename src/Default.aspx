<%@ Page Title="Menú" Language="vb" AutoEventWireup="false" MasterPageFile="~/Restaurante.Master" EnableViewState="false" CodeBehind="Default.aspx.vb" Inherits="CybeMex._Default" %>
<asp:Content ID="Contenido" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <div class="banner">
        <div id="carruselPromos" class="carousel slide" data-ride="carousel">
            <div id="promociones" runat="server" class="carousel-inner"></div>
            <a class="carousel-control-prev" href="#carruselPromos" role="button" data-slide="prev"><span class="carousel-control-prev-icon" aria-hidden="true"></span></a>
            <a class="carousel-control-next" href="#carruselPromos" role="button" data-slide="next"><span class="carousel-control-next-icon" aria-hidden="true"></span></a>
        </div>
    </div>
    <div id="pideClave" runat="server" visible="false" class="wrap footer-top">
        <h2>Su Mesa</h2>
        <p>Escriba la clave de su mesa (por ejemplo 5-AB12) para ordenar desde aquí.</p>
        <div class="form-inline">
            <input type="text" id="claveMesa" class="form-control mr-2 mb-2" placeholder="Mesa-clave" autocomplete="off" />
            <button type="button" id="entraMesa" class="btn btn-primary mb-2">Entrar</button>
        </div>
    </div>
    <div id="miMenu" class="content-middle">
        <div id="menu" runat="server"></div>
    </div>
    <div class="modal fade" id="modalElige" tabindex="-1" role="dialog">
        <div class="modal-dialog modal-lg" role="document">
            <div class="modal-content">
                <div class="modal-header">
                    <h5 class="modal-title"></h5>
                    <button type="button" class="close" data-dismiss="modal" aria-label="Cerrar">&times;</button>
                </div>
                <div class="modal-body"></div>
                <div class="modal-footer">
                    <span class="text-danger mr-auto" id="eligeAviso"></span>
                    <button type="button" class="btn btn-secondary" data-dismiss="modal">Cancelar</button>
                    <button type="button" class="btn btn-success" id="eligeListo">Ordenar</button>
                </div>
            </div>
        </div>
    </div>
    <div class="footer-top" id="miMesa">
        <div id="laCuenta" runat="server" visible="false" class="cuenta"></div>
    </div>
</asp:Content>
