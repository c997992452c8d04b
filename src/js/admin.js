/* Admin pages (Admin.aspx and the Edita pages): sections, edit links, settings, images. */
$(function () {
    var R = 'Rutinas.aspx', dirImagenes = 'Imagenes/';

    function aviso(msg, error) {
        var d = $('<div class="alert"></div>').addClass(error ? 'alert-danger' : 'alert-success').html(msg);
        $('#aviso').append(d);
        d.on('click', function () { d.remove(); });
        setTimeout(function () { d.fadeOut(400, function () { d.remove(); }); }, error ? 8000 : 2500);
    }
    // An answer starting with "Error:" is shown and not passed on.
    function revisa(listo) {
        return function (r) {
            r = $.trim(r);
            if (r.indexOf('Error:') === 0) aviso(r, true); else if (listo) listo(r);
        };
    }
    function falla(x) { aviso('Error: ' + x.status + ' ' + x.statusText, true); }
    function post(datos, listo) { $.post(R, datos).done(revisa(listo)).fail(falla); }
    function recarga() { location.reload(); }

    // Buttons written by the server must not submit the page's form.
    $('form button:not([type])').attr('type', 'button');

    // Section titles open and close the next .wrap; Admin.aspx#grupos opens that section.
    $(document).on('click', 'h2.titulo', function () {
        var h = $(this), w = h.closest('.wrap').next('.wrap');
        w.slideToggle(200, function () { h.find('span').text(w.is(':visible') ? '-' : '+'); });
    });
    if (location.hash.length > 1) $(document.getElementById(location.hash.slice(1))).find('h2.titulo').click();

    // Edit links post the id to the Edita page (its Page_Load reads Request.Form).
    function vaA(pagina, campo, valor) {
        $('<form method="post"></form>').attr('action', pagina)
            .append($('<input type="hidden">').attr('name', campo).val(valor))
            .appendTo('body').submit();
    }
    $(document).on('click', 'a[idgrupo]', function (e) { e.preventDefault(); vaA('EditaGrupo.aspx', 'IdGrupo', $(this).attr('idgrupo')); });
    $(document).on('click', 'a[idproducto]', function (e) { e.preventDefault(); vaA('EditaProducto.aspx', 'IdProducto', $(this).attr('idproducto')); });
    $(document).on('click', 'a[idpromo]', function (e) { e.preventDefault(); vaA('EditaPromocion.aspx', 'IdPromocion', $(this).attr('idpromo')); });

    // Import and restore.
    var preguntas = {
        importarGrupos: '¿Importar los grupos de Cyravan? Se reemplazan los grupos actuales.',
        importarProductos: '',
        originalesGrupos: '¿Restablecer los grupos originales?',
        originalesGenerales: '¿Restablecer los valores generales originales?'
    };
    $.each(preguntas, function (accion, pregunta) {
        $(document).on('click', '#' + accion, function (e) {
            e.preventDefault();
            if (pregunta && !confirm(pregunta)) return;
            post({ Accion: accion }, recarga);
        });
    });

    // General settings: the editor follows the tipo.
    function guardaParametro(id, valor) { post({ Accion: 'guardaParametro', IdGeneral: id, ValorParametro: valor }, recarga); }
    $(document).on('click', 'a[tipo][idgeneral]', function (e) {
        e.preventDefault();
        var a = $(this), id = a.attr('idgeneral'), tipo = a.attr('tipo'), valor = a.attr('valor') || '';
        var celda = a.closest('tr').find('td[name=valor]'), editor;
        if (tipo === 'Imagen') { abreImagenes(function (nombre) { guardaParametro(id, nombre); }); return; }
        if (celda.find('.editor').length) return;
        if (tipo === 'Color') {
            editor = $('<input type="color">').val(/^#[0-9a-f]{6}$/i.test(valor) ? valor : '#000000');
        } else if (tipo === 'Combo') {
            editor = $('<select class="form-control-sm"><option value="">Normal</option><option value="Amplio">Amplio</option></select>').val(valor === 'Amplio' ? 'Amplio' : '');
        } else {
            editor = $('<input type="text" class="form-control-sm">').val(valor);
        }
        var caja = $('<div class="editor"></div>').append(editor,
            $('<button type="button" class="btn btn-sm btn-success">Guardar</button>').on('click', function () { guardaParametro(id, editor.val()); }),
            $('<button type="button" class="btn btn-sm btn-secondary">Cancelar</button>').on('click', function () { caja.remove(); }));
        celda.append(caja);
    });

    // Images: delete from the list.
    $(document).on('click', 'a[name=eliminaImagen]', function (e) {
        e.preventDefault();
        var caja = $(this).closest('.unaImagen'), nombre = $.trim(caja.find('p').text());
        if (!confirm('¿Eliminar la imagen ' + nombre + '?')) return;
        post({ Accion: 'eliminaImagen', Archivo: nombre }, function () { caja.remove(); aviso('Imagen eliminada.'); });
    });

    // The picker: lists the images in the modal, uploads, and hands the chosen name on.
    var modal = $('#modalImagenes'), alElegir = null, subio = false, eligio = false;
    function llenaImagenes() { post({ Accion: 'leeImagenes' }, function (r) { modal.find('.modal-body').html(r); }); }
    function abreImagenes(listo) { alElegir = listo; subio = eligio = false; llenaImagenes(); modal.modal('show'); }
    // After an upload on Admin.aspx the image list is read again, unless a choice reloads anyway.
    modal.on('hidden.bs.modal', function () { if (subio && !eligio && $('#imagenes').length) recarga(); });
    modal.on('input', '#buscaImagen', function () {
        var t = $(this).val().toLowerCase();
        modal.find('.unaImagen').each(function () { $(this).toggle($(this).find('p').text().toLowerCase().indexOf(t) >= 0); });
    });
    modal.on('click', '#subeImagen', function (e) {
        e.preventDefault();
        var archivo = modal.find('#archivoImagen')[0];
        if (!archivo || !archivo.files.length) { aviso('Error: elija un archivo.', true); return; }
        var fd = new FormData();
        fd.append('Accion', 'subeImagen');
        fd.append('archivo', archivo.files[0]);
        $.ajax({ url: R, type: 'POST', data: fd, processData: false, contentType: false })
            .done(revisa(function () { subio = true; aviso('Imagen subida.'); llenaImagenes(); })).fail(falla);
    });
    modal.on('click', '.unaImagen', function () {
        var nombre = $.trim($(this).find('p').text());
        if (!alElegir) return;
        eligio = true;
        modal.modal('hide');
        alElegir(nombre);
    });
    $(document).on('click', '#abreImagenes', function (e) { e.preventDefault(); abreImagenes(null); });

    // Edita pages: the picker fills the image box and its preview; a new item has nothing to delete.
    $(document).on('click', '.eligeImagen', function (e) {
        e.preventDefault();
        abreImagenes(function (nombre) {
            $('.imagenDestino').val(nombre);
            $('.imagenMuestra').attr('src', dirImagenes + nombre);
        });
    });
    if ($('.elId').val() === '0') $('.borra').hide();
});
