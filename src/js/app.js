/* Guest page (Default.aspx): table key, ordering (packages, modifiers), the bill and paying. */
$(function () {
    var R = 'Rutinas.aspx';

    function aviso(msg, error) {
        var d = $('<div class="alert"></div>').addClass(error ? 'alert-danger' : 'alert-success').html(msg);
        $('#aviso').append(d);
        d.on('click', function () { d.remove(); });
        setTimeout(function () { d.fadeOut(400, function () { d.remove(); }); }, error ? 8000 : 2500);
    }
    // Posts to Rutinas.aspx; an answer starting with "Error:" is shown and not passed on.
    function post(datos, listo) {
        $.post(R, datos).done(function (r) {
            r = $.trim(r);
            if (r.indexOf('Error:') === 0) aviso(r, true); else if (listo) listo(r);
        }).fail(function (x) { aviso('Error: ' + x.status + ' ' + x.statusText, true); });
    }

    // The page itself never posts back.
    $('form').on('submit', function (e) { e.preventDefault(); });
    if (!$('.carousel-item').length) $('.banner').hide();

    // Table key "N-key".
    $('#entraMesa').on('click', function () {
        post({ Accion: 'checaClave', Clave: $.trim($('#claveMesa').val()) }, function () { location.href = location.pathname; });
    });
    $('#claveMesa').on('keydown', function (e) { if (e.which === 13) { e.preventDefault(); $('#entraMesa').click(); } });

    // Ordering.
    function refrescaMesa() {
        post({ Accion: 'traeMesa' }, function (r) { $('.cuenta').html(r); });
    }
    function mete(datos) {
        datos.Accion = 'meteProducto';
        datos.StatusMesaOriginal = $('#statusmesaoriginal').val() || 0;
        post(datos, function () { aviso('Se agregó a su mesa. <a href="#laMesa">Ver cuenta</a>'); refrescaMesa(); });
    }
    var modal = $('#modalElige'), alElegir = null;
    function elige(accion, id, titulo, listo) {
        post({ Accion: accion, IdProducto: id }, function (r) {
            modal.find('.modal-title').text(titulo);
            modal.find('.modal-body').html(r);
            $('#eligeAviso').text('');
            alElegir = listo;
            modal.modal('show');
        });
    }
    $(document).on('click', 'a[name=ordenar]', function (e) {
        e.preventDefault();
        var a = $(this), id = a.attr('idproducto'), titulo = a.find('.card-title').clone().children().remove().end().text();
        var paq = a.attr('espaquete');
        if (paq === '1' || /^true$/i.test(paq)) {
            elige('traeProductosPaquete', id, titulo, function (sel) {
                mete({ IdProducto: id, ProductosDelPaquete: sel.map(function () { return $(this).attr('idproducto'); }).get() });
            });
        } else if (a.attr('tienemodificadores') === '1') {
            elige('traeModificadores', id, titulo, function (sel) {
                var sobre = 0;
                sel.each(function () { sobre += parseFloat($(this).attr('precio')) || 0; });
                mete({
                    IdProducto: id,
                    // The server drops commas, so each name brings its own separator.
                    Modificadores: sel.map(function () { return ' *' + $.trim(this.firstChild.nodeValue); }).get(),
                    CodigosModificadores: sel.map(function () { return $(this).attr('codigomodificador'); }).get(),
                    SobrePrecio: sobre
                });
            });
        } else {
            mete({ IdProducto: id });
        }
    });
    $(document).on('click', 'a[name=soloClick]', function (e) { e.preventDefault(); });

    // Choosing within each group's min/max (attribute lleva counts the chosen ones).
    modal.on('click', '.modis', function () {
        var m = $(this), g = m.closest('.grupoModi'), max = +g.attr('max'), lleva = +g.attr('lleva');
        $('#eligeAviso').text('');
        if (m.hasClass('seleccionado')) {
            m.removeClass('seleccionado'); lleva--;
        } else if (lleva < max) {
            m.addClass('seleccionado'); lleva++;
        } else if (max === 1) {
            g.find('.modis.seleccionado').removeClass('seleccionado'); m.addClass('seleccionado');
        } else {
            $('#eligeAviso').text('Máximo ' + max + ' en este grupo.'); return;
        }
        g.attr('lleva', lleva);
    });
    $('#eligeListo').on('click', function () {
        var falta = '';
        modal.find('.grupoModi').each(function () {
            var g = $(this);
            if (+g.attr('lleva') < +g.attr('min')) falta = 'Seleccione al menos ' + g.attr('min') + ' en ' + g.find('h3').text() + '.';
        });
        if (falta) { $('#eligeAviso').text(falta); return; }
        modal.modal('hide');
        if (alElegir) alElegir(modal.find('.modis.seleccionado'));
    });

    // Searching products.
    function simple(t) { return (t || '').toLowerCase().normalize('NFD').replace(/[\u0300-\u036f]/g, ''); }
    $(document).on('input', '#buscaProducto', function () {
        var t = simple($.trim($(this).val())), dest = $('#productosEncontrados').empty();
        if (t.length < 2) { dest.hide(); return; }
        $('#productos .card-group').each(function () {
            var c = $(this);
            if (simple(c.find('.card-title').text() + ' ' + c.find('.card-text').text()).indexOf(t) >= 0) dest.append(c.clone());
        });
        if (!dest.children().length) dest.append('<p class="col-12">Sin resultados.</p>');
        dest.show();
    });

    // Paying: amount and tip, then the payment page.
    $(document).on('click', '#montosDelPago', function (e) {
        e.preventDefault();
        $('#monto').val((+$('#faltaPorPagar').val() || 0).toFixed(2));
        $('#propina').val('0');
        $('#formaPago').slideDown();
    });
    $(document).on('click', '#cancelaPago', function (e) { e.preventDefault(); $('#formaPago').slideUp(); });
    $(document).on('click', '#paga', function (e) {
        e.preventDefault();
        var monto = +$('#monto').val(), propina = +$('#propina').val() || 0, falta = +$('#faltaPorPagar').val();
        if (!(monto > 0) || monto > falta + 0.001 || propina < 0) { aviso('Error: revise el monto (máximo ' + falta.toFixed(2) + ') y la propina.', true); return; }
        post({ Accion: 'actualizaMontoPreferencia', Consumo: monto.toFixed(2), Propina: propina.toFixed(2) }, function (r) {
            if (r) location.href = r; else aviso('Error: no se recibió la dirección de pago.', true);
        });
    });
});
