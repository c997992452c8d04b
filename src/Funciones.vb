Imports System.Web
Imports System.Web.SessionState
Imports System.IO
Imports System.Data
Imports System.Xml
Imports System.Data.SqlClient
Imports System.Web.Configuration

Public Class Funciones
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Every method shares conn and cmd: each one sets cmd.Connection, opens conn and closes it
    ''' before returning. Calling one method while another still holds conn open makes Open throw,
    ''' because a SqlConnection cannot be opened twice.
    ''' </summary>
    Private conn As New SqlConnection(My.Settings.CyravanConnectionString)
    Private conn01 As New SqlConnection(My.Settings.CyravanConnectionString)
    Private cmd As New SqlCommand
    Private cmd01 As New SqlCommand
    Private reader As SqlDataReader = Nothing
    Private reader01 As SqlDataReader = Nothing
    Public DirectorioReportes As String = "C:\ReportesCyravan"
    Public LaFraseDeEmpleados As String = "PASSPHRASE_PLACEHOLDER"
    ''' <summary>
    ''' Serves two purposes. It is the URL prefix for img src, and it is appended to
    ''' Server.MapPath("~") to build the folder on disk. It is concatenated with no separator, so it
    ''' needs its trailing slash.
    ''' </summary>
    Public dirBaseImagenes As String = "Imagenes/"
    ''' <summary>
    ''' Scratch field shared by the Trae* methods. Each row resets it before use, so a row with a
    ''' NULL image does not show the previous row's picture.
    ''' </summary>
    Private laImagen As String = ""
    Private elColor As String = ""
    ''' <summary>
    ''' Once set, this stays True for the life of the instance, and every later Ejecuta call on the
    ''' same object does nothing.
    ''' </summary>
    Private huboError As Boolean = False
    ''' <summary>
    ''' TraeImagenes uses this list to choose which files to show, and SubeImagenDesdeModal uses it
    ''' to accept uploads, so changing it changes both.
    ''' </summary>
    Private patronArchivo As String() = {"*.jpg", "*.png", "*.gif"}

    ''' <summary>
    ''' Builds the navigation item that shows either the installed version or a red download link,
    ''' depending on the version number read from a remote XML document.
    ''' </summary>
    Public ReadOnly Property ChecaVersion As String
        Get
            Dim laSalida As String = ""
            Dim versionActual = My.Settings.Version
            ' This default applies when the network is down or the XML cannot be read. "0.0"
            ' weighs 0, so the current version is shown.
            Dim laVersion As String = "0.0"
            Dim uri As String = "http://updates.example/ICEnSuMesa/Version.xml"
            If My.Computer.Network.IsAvailable Then
                Try
                    Using xmlReader As XmlReader = XmlReader.Create(uri)
                        While xmlReader.Read()
                            ' Each non-empty start element overwrites laVersion with the text that
                            ' follows it. The value kept is the one from the last such element in
                            ' the document.
                            If xmlReader.IsStartElement() AndAlso Not xmlReader.IsEmptyElement Then
                                xmlReader.Read()
                                xmlReader.IsStartElement()
                                laVersion = xmlReader.ReadString()
                                laVersion = laVersion.Trim
                            End If
                        End While
                    End Using
                Catch ex As Exception

                End Try
            End If
            Dim verActual As Double = 0
            Dim verNueva As Double = 0
            ' Each dot-separated part is weighted by 10^6, 10^4, 10^2 and then 10^0, so every part
            ' gets two decimal digits. For example, "1.2.3" gives 1,000,000 + 20,000 + 300 =
            ' 1,020,300, and "1.10" gives 1,100,000. Parts must be numeric for CInt and should
            ' stay below 100 to avoid spilling into the next part's digits.
            Dim aVerActual = My.Settings.Version.Split(".")
            Dim aVerNueva = laVersion.Split(".")
            Dim aPotencia As Integer = 6
            For Each numeroVersion As String In aVerActual
                verActual += (CInt(numeroVersion) * 10 ^ aPotencia)
                aPotencia -= 2
            Next
            aPotencia = 6
            For Each numeroVersion As String In aVerNueva
                verNueva += (CInt(numeroVersion) * 10 ^ aPotencia)
                aPotencia -= 2
            Next

            ' Only a strictly higher remote number produces the link. An equal or lower number
            ' shows the installed version.
            If verNueva > verActual Then
                laSalida = "<a class=""nav-link"" style=""color: red;"" href=""http://updates.example/ICEnSuMesa/CybeMex.exe"">Nueva versión: " & laVersion & "</a>"
            Else
                laSalida = "<span class=""nav-link"">Versión " & My.Settings.Version & "</span>"
            End If
            Return laSalida
        End Get
    End Property

    ' Tras un error no se ejecuta nada más, así que la versión no avanza y se reintenta en la siguiente carga
    Sub Ejecuta(ByRef comando As SqlCommand, Mensaje As String)
        ' Short-circuits every statement that follows a failure, so a migration block stops at its
        ' first failing command.
        If huboError Then Exit Sub
        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
            huboError = True
        End Try
    End Sub

    ''' <summary>
    ''' Applies schema upgrades in order, based on the counter stored in Numeros row 2001. Each
    ''' block runs only when VersionMD equals its starting value, then raises VersionMD. A single
    ''' call therefore chains from any stored value up to 3; for example, stored 1 runs the second
    ''' and third blocks.
    ''' </summary>
    Sub Actualizacion()
        cmd.CommandText = "SELECT Valor FROM Numeros WHERE IdNumero = 2001"
        cmd.Connection = conn
        Dim VersionMD As Integer = 0

        Try
            conn.Open()
            reader = cmd.ExecuteReader
            ' When the counter row is missing, it is created with 0 and VersionMD stays 0. On a
            ' fresh database the first call therefore runs all three blocks.
            If reader.HasRows Then
                While reader.Read
                    ' If several rows matched, the last value read would win.
                    VersionMD = reader("Valor")
                End While
                reader.Close()
            Else
                reader.Close()
                cmd.CommandText = "INSERT Numeros(IdNumero, Descripcion, Valor) VALUES(2001,'Actualización CybeMex',0)"
                cmd.ExecuteNonQuery()
            End If

        Catch ex As Exception
            ' Sin la versión no se actualiza nada
            VersionMD = -1
        End Try

        ' First block: it creates the four MD_ tables, seeds MD_Generales, registers the new
        ' permission functions, grants them per profile and per employee, and records version 1.
        If VersionMD = 0 Then
            cmd.CommandText = "CREATE TABLE [MD_Grupos](" & _
    " " & vbTab & "[IdGrupo] [int] IDENTITY(1,1) NOT NULL," & _
    " " & vbTab & "[ABO] [varchar](1) NOT NULL," & _
    " " & vbTab & "[NombreGrupo] [varchar](50) NOT NULL," & _
    " " & vbTab & "[DescripcionGrupo] [varchar](250) NULL," & _
    " " & vbTab & "[ImagenGrupo] [varchar](max) NULL," & _
    " " & vbTab & "[CodigoGrupoCyravan] [varchar](10) NULL," & _
    " " & vbTab & "[OrdenEnPantalla] [int] NOT NULL," & _
    " " & vbTab & "[Color] [varchar](8) NULL, " & _
    " CONSTRAINT [PK_MD_Grupos] PRIMARY KEY CLUSTERED " & _
    " ( [IdGrupo] ASC )" & _
    " ON [PRIMARY]) ON [PRIMARY]"
            Ejecuta(cmd, "Crea MD_Grupos")

            cmd.CommandText = "CREATE TABLE [MD_Productos](" & _
    " " & vbTab & "[IdProducto] [int] IDENTITY(1,1) NOT NULL," & _
    " " & vbTab & "[CodigoProductoCyravan] [varchar](10) NOT NULL," & _
    " " & vbTab & "[NombreProducto] [varchar](50) NOT NULL," & _
    " " & vbTab & "[CodigoGrupoCyravan] [varchar](10) NOT NULL," & _
    " " & vbTab & "[DescripcionProducto] [varchar](250) NULL," & _
    " " & vbTab & "[ImagenProducto] [varchar](max) NULL," & _
    " " & vbTab & "[Color] [int] NULL," & _
    " " & vbTab & "[OrdenEnPantalla] [int] NOT NULL, " & _
    " CONSTRAINT [PK_MD_Productos] PRIMARY KEY CLUSTERED " & _
    " ([IdProducto] ASC," & _
    vbTab & "[CodigoProductoCyravan] ASC" & _
    " ) " & _
    "ON [PRIMARY]) ON [PRIMARY] "
            Ejecuta(cmd, "Crea MD_Productos")

            cmd.CommandText = "CREATE TABLE [MD_Promociones](" & _
    " " & vbTab & "[IdPromocion] [int] IDENTITY(1,1) NOT NULL," & _
    " " & vbTab & "[NombrePromocion] [varchar](50) NOT NULL," & _
    " " & vbTab & "[DescripcionPromocion] [varchar](250) NULL," & _
    " " & vbTab & "[ImagenPromocion] [varchar](max) NULL," & _
    " " & vbTab & "[AccionPromocion] [varchar](max) NULL, " & _
    " CONSTRAINT [PK_MD_Promociones] PRIMARY KEY CLUSTERED " & _
    " ([IdPromocion] ASC ) " & _
    " ON [PRIMARY]) ON [PRIMARY]"
            Ejecuta(cmd, "Crea MD_Promociones")

            cmd.CommandText = "CREATE TABLE [MD_Generales](" & _
             " " & vbTab & "[IdGeneral] [int] NOT NULL, " & _
             "   [NombreCorto] [varchar](5) NOT NULL," & _
             " " & vbTab & "[Descripcion] [varchar](50) NOT NULL," & _
             " " & vbTab & "[Valor] [varchar](250) NULL, " & _
             "   [Tipo] [varchar](6) NOT NULL, " & _
             " CONSTRAINT [PK_MD_Generales] PRIMARY KEY CLUSTERED " & _
             " ([IdGeneral] ASC ) " & _
             "ON [PRIMARY]) ON [PRIMARY]"
            Ejecuta(cmd, "Crea MD_Generales")

            ' Seeds fixed IdGeneral values 1 to 9 with empty Valor strings. TraeGenerales relies
            ' on Valor being a string, not NULL, when it calls Length.
            cmd.CommandText = "INSERT MD_Generales VALUES(1, 'Logo', 'Logotipo del restaurante','','Imagen'); " & _
                "INSERT MD_Generales VALUES(2, 'BProm', 'Color de fondo Promociones','','Color'); " & _
                "INSERT MD_Generales VALUES(3, 'TProm', 'Color de texto Promociones','','Color'); " & _
                "INSERT MD_Generales VALUES(4, 'BGrup', 'Color de fondo Grupos','','Color'); " & _
                "INSERT MD_Generales VALUES(5, 'TGrup', 'Color de texto Grupos','','Color'); " & _
                "INSERT MD_Generales VALUES(6, 'BProd', 'Color de fondo Productos','','Color'); " & _
                "INSERT MD_Generales VALUES(7, 'TProd', 'Color de texto Productos','','Color'); " & _
                "INSERT MD_Generales VALUES(8, 'BMesa', 'Color de fondo La Mesa','','Color'); " & _
                "INSERT MD_Generales VALUES(9, 'TMesa', 'Color de texto La Mesa','','Color'); "
            Ejecuta(cmd, "Llena MD_Promociones")


            ' Function ids 3000 to 3003. ChecaPassword accepts only rows with IdFuncion >= 3000,
            ' so these are the permissions that allow a login.
            cmd.CommandText = "INSERT SeguridadFunciones VALUES(3000, 'MD puede entrar a CybeMex'); " & _
                "INSERT SeguridadFunciones VALUES(3001, 'MD puede editar Grupos'); " & _
                "INSERT SeguridadFunciones VALUES(3002, 'MD puede editar Productos'); " & _
                "INSERT SeguridadFunciones VALUES(3003, 'MD puede editar Promociones'); "
            Ejecuta(cmd, "Inserta seguridad MD")
            ' The RIGHT JOIN with the IS NULL filter is an anti-join: it inserts only the
            ' (profile, function) pairs that do not exist yet, so a re-run adds nothing twice.
            ' Profile 1 gets Permitido 1 and every other profile gets 0.
            cmd.CommandText = "INSERT SeguridadPerfil(IdPerfil, IdFuncion, Permitido) " & _
            "SELECT NP.IdPerfil, NP.IdFuncion, NP.Permitido " & _
            "FROM SeguridadPerfil SP RIGHT JOIN " & _
            "(SELECT IdPerfil, IdFuncion, CASE WHEN IdPerfil = 1 THEN 1 ELSE 0 END as Permitido " & _
            "FROM Perfiles P CROSS JOIN SeguridadFunciones SF WHERE SF.IdFuncion >= 3000) as NP " & _
            "ON SP.IdFuncion = NP.IdFuncion And SP.IdPerfil = NP.IdPerfil " & _
            "WHERE SP.IdPerfil IS NULL And SP.IdFuncion IS NULL"
            Ejecuta(cmd, "Llena nuevas funciones para Perfiles")
            ' Same anti-join for employees. Only employees whose Inactivo is not 1 are included,
            ' and the grant depends on the employee's own IdPerfil being 1.
            cmd.CommandText = "INSERT SeguridadUsuario(IdEmpleado, IdFuncion, Permitido) " & _
            "SELECT NP.IdEmpleado, NP.IdFuncion, NP.Permitido " & _
            "FROM SeguridadUsuario SU RIGHT JOIN " & _
            "(SELECT IdEmpleado, IdFuncion, CASE WHEN IdPerfil = 1 THEN 1 ELSE 0 END as Permitido " & _
            "FROM Empleados P CROSS JOIN SeguridadFunciones SF " & _
            "WHERE SF.IdFuncion >= 3000 AND Inactivo <> 1) as NP " & _
            "ON SU.IdFuncion = NP.IdFuncion And SU.IdEmpleado = NP.IdEmpleado " & _
            "WHERE SU.IdEmpleado IS NULL And SU.IdFuncion IS NULL"
            Ejecuta(cmd, "Llena nuevas funciones para Usuarios")
            ' VersionMD advances in memory even after a failure. The later blocks are still
            ' entered, but Ejecuta turns their commands, including this UPDATE, into no-ops, so
            ' the stored counter stays where it was.
            VersionMD = 1
            cmd.CommandText = "UPDATE Numeros Set Valor = " & VersionMD & " WHERE IdNumero = 2001"
            Ejecuta(cmd, "Actualiza Versión")
        End If

        If VersionMD = 1 Then
            ' The flag is nullable. The listing methods treat NULL the same as not inactive.
            cmd.CommandText = "ALTER TABLE MD_Grupos ADD Inactivo bit NULL"
            Ejecuta(cmd, "Agrega Inactivo a Grupos")
            cmd.CommandText = "ALTER TABLE MD_Productos ADD Inactivo bit NULL"
            Ejecuta(cmd, "Agrega Inactivo a Productos")
            VersionMD = 2
            cmd.CommandText = "UPDATE Numeros Set Valor = " & VersionMD & " WHERE IdNumero = 2001"
            Ejecuta(cmd, "Actualiza Versión")
        End If

        If VersionMD = 2 Then
            ' The type 'Combo' makes TraeGenerales render an empty div cell instead of an image or
            ' a colour swatch.
            cmd.CommandText = "INSERT MD_Generales VALUES(10, 'TipoG', 'Formato de Grupos','', 'Combo')"
            Ejecuta(cmd, "Agrega Tipo de Grupos a Generales")
            VersionMD = 3
            cmd.CommandText = "UPDATE Numeros Set Valor = " & VersionMD & " WHERE IdNumero = 2001"
            Ejecuta(cmd, "Actualiza Versión")
        End If

        ' If Open failed earlier, VersionMD is -1, no block ran, and this Close is reached with
        ' nothing open.
        conn.Close()
    End Sub

    Function ChecaPassword(EstePass As String) As Boolean
        ' An empty password is rejected before any database call.
        If EstePass.Length = 0 Then Return False
        cmd.Connection = conn
        conn.Open()
        ' A login matches by decrypting each stored PassEncriptado with the passphrase and
        ' comparing the result to the typed text. Only active employees with permission rows of
        ' 3000 or higher can match.
        cmd.CommandText = "SELECT * FROM vPermisos WHERE IdFuncion >= 3000 AND " &
            "(Inactivo = 0 Or Inactivo Is NULL) And " &
        "DecryptByPassPhrase(@Frase, PassEncriptado) = @Pass"
        ' The parameters are cleared because cmd is shared, so parameters from an earlier call
        ' must not be carried over.
        cmd.Parameters.Clear()
        cmd.Parameters.Add("@Frase", SqlDbType.VarChar).Value = LaFraseDeEmpleados
        cmd.Parameters.Add("@Pass", SqlDbType.VarChar).Value = EstePass
        reader = cmd.ExecuteReader()
        Dim Existe As Integer = 0
        Dim NombreCompleto As String = ""
        ' Indexed directly by IdFuncion, so ids from 0 to 10000 fit. Functions that were not
        ' returned stay 0.
        Dim Permisos(10000) As Integer
        Dim Miembros(500) As String
        If reader.HasRows Then
            While reader.Read()
                ' If more than one employee has the same password, the last row read sets the id
                ' and name, while Permisos collects entries from all of them.
                Existe = CInt(reader("IdEmpleado"))
                NombreCompleto = reader("Nombre") & " " & reader("Apellidos")
                Permisos(reader("IdFuncion")) = reader("Permitido")
            End While
        End If
        reader.Close()
        conn.Close()
        ' An IdEmpleado of 0 is treated the same as no match.
        If Existe > 0 Then
            ' The whole session is cleared before the login keys are stored, so nothing from a
            ' previous user survives.
            Session.Contents.RemoveAll()
            Session("md_usuarioAdmin") = CInt(Existe)
            Session("md_NombreCompleto") = NombreCompleto
            Session("md_Permisos") = Permisos
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the collapsible promotions panel: one table row per MD_Promociones record plus a
    ''' button that opens the editor for a new promotion.
    ''' </summary>
    Function TraePromociones() As String
        Dim laSalida As String = ""
        Dim Promociones As New MenuDigitalTableAdapters.MD_PromocionesTableAdapter
        Dim getPromociones As New MenuDigital.MD_PromocionesDataTable
        Promociones.Fill(getPromociones)
        Dim tablaPromociones As String = ""

        For Each rowPromo As MenuDigital.MD_PromocionesRow In getPromociones.Rows
            ' The idPromo attribute carries the record id on the link, so a page script can tell
            ' which promotion was clicked.
            tablaPromociones &= "<tr><td>" & rowPromo.IdPromocion & "</td>" &
                "<td><a href=""#"" idPromo=""" & rowPromo.IdPromocion & """>" & rowPromo.NombrePromocion & "</a></td>"
            tablaPromociones &= "<td>"
            ' --- Descripcion --- '
            If Not IsDBNull(rowPromo("DescripcionPromocion")) Then
                tablaPromociones &= rowPromo.DescripcionPromocion
            End If
            tablaPromociones &= "</td>"
            ' --- Imagen --- '
            laImagen = ""
            tablaPromociones &= "<td>"
            ' The stored name is written twice: once as raw text in its own cell, and once as a
            ' thumbnail built from dirBaseImagenes plus the name.
            If Not IsDBNull(rowPromo("ImagenPromocion")) Then
                tablaPromociones &= rowPromo.ImagenPromocion
                laImagen = rowPromo.ImagenPromocion
            End If
            tablaPromociones &= "</td>"
            tablaPromociones &= "<td>"
            If laImagen.Length > 0 Then
                tablaPromociones &= "<img src=""" & dirBaseImagenes & laImagen & """ style=""min-width: 75px; max-height: 100px;"" />"
            End If
            tablaPromociones &= "</td>"
            ' --- Fin imagen ---
            tablaPromociones &= "</tr>"
        Next
        ' The five header cells line up with the five td cells built per row, including the
        ' unlabelled thumbnail column.
        tablaPromociones = "<table id=""tablaPromociones""><thead><th>No.</th><th>Nombre</th><th>Descripción</th><th>Imagen</th><th></th></thead><tbody>" &
            tablaPromociones & "</tbody></table>"
        ' The inner wrap starts with display: none, so the table is hidden until the page's script
        ' reveals it.
        laSalida = "<div class=""banner admin"" id=""promociones""><div class=""wrap""><h2 class=""titulo"">Promociones <span>+</span></h2></div><div class=""wrap"" style=""display: none;"">" &
              "<div class=""row"">" &
              "<div class=""col-lg-12"">" &
              "<p><a href=""EditaPromocion.aspx"" class=""btn btn-warning"" id =""nuevaPromocion"">+</a></p>" &
              "</div> <!-- col --> " &
              "</div> <!--- row ---> " &
              " <div class=""table"">" & tablaPromociones & "</div> <!--- table --->" &
              "</div> <!--- wrap --->" &
              "</div> <!--- banner --->"

        Return laSalida
    End Function

    ''' <summary>
    ''' Builds the product-groups panel, with buttons to restore defaults, add a group or import
    ''' groups. Each MD_Grupos row becomes one table row.
    ''' </summary>
    Function TraeGrupos() As String
        Dim laSalida As String = ""
        Dim tablaGrupos As String = ""
        Dim Grupos As New MenuDigitalTableAdapters.MD_GruposTableAdapter
        Dim getGrupos As New MenuDigital.MD_GruposDataTable
        Grupos.Fill(getGrupos)

        For Each rowGrupo As MenuDigital.MD_GruposRow In getGrupos.Rows
            tablaGrupos &= "<tr"
            ' Only a stored True marks the row with the inactivo class. NULL and False both render
            ' as active.
            If Not IsDBNull(rowGrupo("Inactivo")) Then
                If rowGrupo("Inactivo") Then
                    tablaGrupos &= " class=""inactivo"" "
                End If
            End If
            tablaGrupos &= ">"
            ' The cell order here and below must match the ten header cells in the table wrapper.
            tablaGrupos &= "<td>" & rowGrupo.IdGrupo & "</td><td>" & rowGrupo.ABO & "</td>" &
                "<td><a href=""#"" idgrupo=""" & rowGrupo.IdGrupo & """>" & rowGrupo.NombreGrupo & "</a></td><td>" & rowGrupo.CodigoGrupoCyravan & "</td>"
            ' --- Descripcion grupo ---
            tablaGrupos &= "<td>"
            If Not IsDBNull(rowGrupo("DescripcionGrupo")) Then
                tablaGrupos &= rowGrupo.DescripcionGrupo
            End If
            tablaGrupos &= "</td>"
            ' --- Fin descripcion grupo ---
            ' --- Imagen grupo ---
            laImagen = ""
            tablaGrupos &= "<td>"
            If Not IsDBNull(rowGrupo("ImagenGrupo")) Then
                tablaGrupos &= rowGrupo.ImagenGrupo
                laImagen = rowGrupo.ImagenGrupo
            End If
            tablaGrupos &= "</td>"
            tablaGrupos &= "<td>"
            If laImagen.Length > 0 Then
                tablaGrupos &= "<img src=""" & dirBaseImagenes & laImagen & """ style=""min-width: 75px; max-height: 75px;"" />"
            End If
            tablaGrupos &= "</td>"
            ' --- Fin imagen grupo ---
            tablaGrupos &= "<td>" & rowGrupo.OrdenEnPantalla & "</td>"
            tablaGrupos &= "<td>"
            ' The colour text is used both as the swatch's background and as its visible label.
            If Not IsDBNull(rowGrupo("Color")) Then
                tablaGrupos &= "<div style=""background-color: " & rowGrupo("Color") & "; min-width: 50px;"">" & rowGrupo("Color") & "</div>"
            End If
            tablaGrupos &= "</td>"
            Dim elInactivo As String = "NO"
            If Not IsDBNull(rowGrupo("Inactivo")) Then
                If rowGrupo.Inactivo = True Then elInactivo = "SI"
            End If
            tablaGrupos &= "<td>" & elInactivo & "</td>"
            tablaGrupos &= "</tr>"
        Next
        tablaGrupos = "<table id=""tablaGrupos""><thead><th>No.</th><th>ABO</th><th>Nombre</th><th>Código Cyravan</th><th>Descripción</th><th>Imagen</th><th></th><th>Orden en pantalla</th><th>Color</th><th>Inactivo</th></thead><tbody>" &
            tablaGrupos & "</tbody></table>"
        laSalida = "<div class=""content-top"" id=""grupos"">" &
            "<div class=""wrap"">" &
            "<h2 class=""titulo"">Grupos de Productos <span>+</span></h2></div>" &
            "<div class=""wrap"" style=""display: none;"">" &
            "<button id=""originalesGrupos"" class=""btn btn-info"">Restablecer originales</button>" &
            "<div class=""row"">" &
            "<div class=""col-lg-12"">" &
            "<p><a href=""EditaGrupo.aspx"" class=""btn btn-warning"" id =""nuevoGrupo"">+</a></p>" &
            "</div>" &
            "<div class=""col-lg-3 col-md-3 col-sm-6"">" &
            "<button class=""btn btn-primary"" id=""importarGrupos"">Importar Grupos de Cyravan</button>" &
            "</div>" &
            "</div>" &
            "<div class=""table"">" & tablaGrupos & "</div> <!--- table --->" & "</div> <!--- wrap --->" &
            "</div> <!--- content-top --->"
        Return laSalida
    End Function

    ''' <summary>
    ''' Builds the products panel. FillByPorGrupo returns extra group columns, NombreGrupo and
    ''' InactivoGrupo, which are read by name rather than through typed properties.
    ''' </summary>
    Function TraeProductos() As String
        Dim laSalida As String = ""
        Dim tablaProductos As String = ""
        Dim Productos As New MenuDigitalTableAdapters.MD_ProductosTableAdapter
        Dim getProductos As New MenuDigital.MD_ProductosDataTable
        Productos.FillByPorGrupo(getProductos)
        For Each rowProducto As MenuDigital.MD_ProductosRow In getProductos.Rows
            tablaProductos &= "<tr"
            If Not IsDBNull(rowProducto("Inactivo")) Then
                If rowProducto("Inactivo") Then
                    tablaProductos &= " class=""inactivo"" "
                End If
            End If
            tablaProductos &= ">"
            tablaProductos &= "<td"
            ' The group cell is marked on its own when the product's group is inactive,
            ' independently of the product's own Inactivo flag.
            If Not IsDBNull(rowProducto("InactivoGrupo")) Then
                If rowProducto("InactivoGrupo") Then
                    tablaProductos &= " class=""inactivoGrupo"" "
                End If
            End If
            tablaProductos &= ">"
            tablaProductos &= rowProducto.CodigoGrupoCyravan & " " & rowProducto("NombreGrupo") & "</td>" &
                "<td>" & rowProducto.IdProducto & "</td>" &
                 "<td>" & rowProducto.CodigoProductoCyravan & "</td>" &
                 "<td><a href=""#"" idproducto=""" & rowProducto.IdProducto & """>" & rowProducto.NombreProducto & "</a></td>"
            ' --- Descripcion --- '
            tablaProductos &= "<td>"
            If Not IsDBNull(rowProducto("DescripcionProducto")) Then
                tablaProductos &= rowProducto.DescripcionProducto
            End If
            tablaProductos &= "</td>"
            ' --- Imagen --- '
            laImagen = ""
            tablaProductos &= "<td>"
            If Not IsDBNull(rowProducto("ImagenProducto")) Then
                tablaProductos &= rowProducto.ImagenProducto
                laImagen = rowProducto.ImagenProducto
            End If
            tablaProductos &= "</td>"
            tablaProductos &= "<td>"
            If laImagen.Length > 0 Then
                tablaProductos &= "<img src=""" & dirBaseImagenes & laImagen & """ style=""min-width: 75px; max-width: 75px;"" />"
            End If
            tablaProductos &= "</td>"
            ' --- Fin imagen ---
            tablaProductos &= "<td>" & rowProducto.OrdenEnPantalla & "</td>"
            Dim elInactivo As String = "NO"
            If Not IsDBNull(rowProducto("Inactivo")) Then
                If rowProducto.Inactivo = True Then elInactivo = "SI"
            End If
            tablaProductos &= "<td>" & elInactivo & "</td>"

            tablaProductos &= "</tr>"
        Next

        ' Nine header cells, matching the nine td cells per row, including the unlabelled
        ' thumbnail column.
        tablaProductos = "<table id=""tablaProductos""><thead><th>Grupo</th><th>No.</th><th>Código en Cyravan</th><th>Nombre</th><th>Descripción</th><th>Imagen</th><th></th><th>Orden en pantalla</th><th>Inactivo</th></thead><tbody>" &
            tablaProductos & "</tbody></table>"
        laSalida = "<div class=""content-middle"" id=""productos"">" &
          "<div class=""wrap"">" &
          "<h2 class=""titulo"">Productos <span>+</span></h2></div>" &
          "<div class=""wrap"" style=""display: none;"">" &
          "<div class=""row"">" &
          "<div class=""col-lg-12"">" &
          "<p><a href=""EditaProducto.aspx"" class=""btn btn-warning"" id =""nuevoProducto"">+</a></p>" &
          "</div>" &
          "<div class=""col-lg-3 col-md-3 col-sm-6"">" &
          "<button class=""btn btn-primary"" id=""importarProductos"">Importar Productos de Cyravan</button>" &
          "</div>" &
          "</div>" &
          "<div class=""table"">" & tablaProductos & "</div> <!--- table --->" & "</div> <!--- wrap --->" &
          "</div> <!--- content-top --->"
        Return laSalida
    End Function

    ''' <summary>
    ''' Builds the general-settings table. The link on each row carries tipo and valor attributes so
    ''' an editor can choose how to edit that setting.
    ''' </summary>
    Function TraeGenerales() As String
        Dim laSalida As String = ""
        Dim Generales As New MenuDigitalTableAdapters.MD_GeneralesTableAdapter
        Dim getGenerales As New MenuDigital.MD_GeneralesDataTable
        Generales.Fill(getGenerales)
        Dim tablaGenerales As String = ""
        For Each rowGeneral As MenuDigital.MD_GeneralesRow In getGenerales.Rows
            tablaGenerales &= "<tr><td>" & rowGeneral.IdGeneral & "</td>" &
                "<td><a href=""#"" tipo=""" & rowGeneral.Tipo & """ valor=""" & rowGeneral.Valor & """ idgeneral=""" & rowGeneral.IdGeneral & """>" & rowGeneral.Descripcion & "</a></td>" &
                "<td name=""valor"">" & rowGeneral.Valor & "</td>"
            ' The seeded types are Combo, Imagen and Color. A row with any other Tipo gets no
            ' fourth cell.
            Select Case rowGeneral.Tipo
                Case "Combo"
                    tablaGenerales &= "<td><div></div></td>"
                Case "Imagen"
                    ' Valor must be a non-null string here because Length is called on it. The
                    ' seed rows store ''.
                    laImagen = rowGeneral.Valor
                    tablaGenerales &= "<td>"
                    If laImagen.Length > 0 Then
                        tablaGenerales &= "<img src=""" & dirBaseImagenes & laImagen & """ style=""min-width: 75px;"" />"
                    End If
                    tablaGenerales &= "</td>"
                Case "Color"
                    tablaGenerales &= "<td>"
                    ' An empty colour leaves the cell blank instead of drawing a swatch with no
                    ' colour.
                    If rowGeneral.Valor.Length > 0 Then
                        tablaGenerales &= "<div style=""background-color: " & rowGeneral.Valor & "; min-width: 50px;"">&nbsp;</div>"
                    End If
                    tablaGenerales &= "</td>"
            End Select
            tablaGenerales &= "</tr>"
        Next
        tablaGenerales = "<table id=""tablaGenerales""><thead><th>No.</th><th>Nombre</th><th>Valor</th><th></th></thead><tbody>" &
            tablaGenerales & "</tbody></table>"
        laSalida = "<div class=""content-top"" id=""generales"">" &
            "<div class=""wrap"">" &
            "<div class=""row"">" &
            "<div class=""col-lg-12"">" &
            "<h2>Generales</h2>" &
            "<button id=""originalesGenerales"" class=""btn btn-info"">Restablecer originales</button>" &
            "</div> <!-- col --> " &
            "</div> <!--- row ---> " &
            " <div class=""table"">" & tablaGenerales & "</div> <!--- table --->" &
            "</div> <!--- wrap --->" &
            "</div> <!--- main --->"
        'Fin generales
        Return laSalida
    End Function

    ''' <summary>
    ''' Lists every image under the images folder as a grid of cards. In modal mode the cards get
    ''' smaller text and no delete button, and the grid is wrapped with an upload form and a search
    ''' box.
    ''' </summary>
    Function TraeImagenes(Optional paraModal As Boolean = False) As String
        Dim laSalida As String = ""
        Dim lasImagenes As New ArrayList
        Dim conteoImagenes As Integer = -1
        Dim dirImagen As String = Server.MapPath("~") & dirBaseImagenes
        Dim nomArchivo As String = ""
        For Each patron As String In patronArchivo
            ' The search recurses into subfolders, one search per extension. The sort that follows
            ' orders the combined list by full path, so the three file types are interleaved.
            lasImagenes.AddRange(Directory.GetFiles(dirImagen, patron, SearchOption.AllDirectories))
        Next
        lasImagenes.Sort()
        For Each nomArchivo In lasImagenes
            ' Removes the physical root and turns backslashes into slashes, giving a web path
            ' relative to the images folder, subfolder included.
            nomArchivo = nomArchivo.Replace(dirImagen, "")
            nomArchivo = nomArchivo.Replace("\", "/")
            nomArchivo = dirBaseImagenes & nomArchivo
            Dim estilo As String = ""
            ' The name shown is the relative path. It is also what EliminaImagen expects to
            ' receive.
            Dim nomImagen As String = nomArchivo.Replace(dirBaseImagenes, "")
            If paraModal Then
                estilo = " style=""font-size: 8pt;"" "
            Else
                ' Font size depends on name length outside the modal. Exactly 20 characters gives
                ' 10pt, and more than 20 gives 8pt. For example, "platillo_especial.jpg" has 21
                ' characters, so it gets 8pt. Names of 19 characters or fewer keep the default
                ' size.
                If nomImagen.Length > 19 And nomImagen.Length <= 20 Then
                    estilo = " style=""font-size: 10pt;"" "
                ElseIf nomImagen.Length > 20 Then
                    estilo = " style=""font-size: 8pt;"" "
                End If
            End If
            laSalida &= "<div class=""col-lg-2 col-md-4 col-sm-12 unaImagen"">" &
                "<div class=""laFoto""><img src=""" & nomArchivo & """ alt=""" & nomImagen & """ /></div>" &
                "<p" & estilo & ">" & nomImagen & "</p>" &
                If(paraModal, "", "<a href=""#"" name=""eliminaImagen"" class=""btn btn-danger"">X</a>") &
                "</div>"
            conteoImagenes += 1
        Next
        laSalida = "<div class=""row text-center"">" & laSalida & "</div><!--- row --->"
        If paraModal Then
            ' The modal version wraps the grid in a div with id lasImagenes, placed after the
            ' upload row and the search input.
            laSalida = "<div class=""form-group row""><label for=""archivoImagen"" class=""col-sm-2 col-form-label"">Subir imagen:</label><div class=""col-lg-7 col-md-7 col-sm-10""><input type=""file"" id=""archivoImagen"" class=""form-control-file""/></div><div class=""col-sm-3""><button id=""subeImagen"" class=""btn btn-success"">Sube</button></div></div>" &
                "<div class=""form-group""><input type=""text"" class=""form-control"" id=""buscaImagen"" placeholder=""Buscar ..."" /></div>" &
                "<div id=""lasImagenes"">" & laSalida & "</div>"
        End If
        Return laSalida
    End Function

    ''' <summary>
    ''' Deletes one image by its relative name and returns an empty string on success, or a message
    ''' starting with "Error:".
    ''' </summary>
    Function EliminaImagen(EstaImagen As String) As String
        Dim Salida As String = ""
        Dim detalleImagen As String = Server.MapPath("~") & dirBaseImagenes & EstaImagen
        detalleImagen = detalleImagen.Replace("/", Path.DirectorySeparatorChar)
        Try
            ' GetFullPath resolves ".." segments, so the prefix test compares real locations. The
            ' separator appended to the root keeps a sibling folder whose name only starts the
            ' same way from passing the test.
            Dim dirImagenes As String = Path.GetFullPath((Server.MapPath("~") & dirBaseImagenes).Replace("/", Path.DirectorySeparatorChar))
            If Not dirImagenes.EndsWith(Path.DirectorySeparatorChar) Then dirImagenes &= Path.DirectorySeparatorChar
            detalleImagen = Path.GetFullPath(detalleImagen)
            ' A name such as "../Web.config" resolves outside the images folder and is refused
            ' with the error text instead of being deleted.
            If detalleImagen.StartsWith(dirImagenes, StringComparison.OrdinalIgnoreCase) Then
                File.Delete(detalleImagen)
            Else
                Salida = "Error: al tratar de borrar el archivo " & detalleImagen
            End If
        Catch ex As Exception
            Salida = "Error: al tratar de borrar el archivo " & detalleImagen
        End Try
        Return Salida
    End Function

    ''' <summary>
    ''' Replaces the whole MD_Grupos table. TRUNCATE also resets the identity column, so IdGrupo
    ''' restarts at 1 and any edited descriptions, images or inactive flags are lost.
    ''' </summary>
    Function ImportarGrupos()
        Dim Salida As Object = ""
        ' The inner join keeps only groups that have at least one active product, and DISTINCT
        ' reduces them to one row per group. Because NULL <> 1 is not true in SQL, rows whose
        ' Inactivo is NULL are left out too.
        cmd.CommandText = "TRUNCATE TABLE MD_Grupos; " &
            "INSERT MD_Grupos(ABO, NombreGrupo, DescripcionGrupo, ImagenGrupo, CodigoGrupoCyravan, OrdenEnPantalla, Color) " &
            "SELECT DISTINCT G.Familia, NomGrupo, '', '', G.CodigoGrupo, G.OrdenEnPantalla, G.Color " &
            "FROM GrupoProductos G INNER JOIN Productos P ON G.IdGrupo = P.IdGrupo WHERE G.Inactivo <> 1 AND P.Inactivo <> 1"
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Salida = "Error: al importar Grupos de Cyravan.<br>" & ex.Message
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        ' Returns "" on success or the error text. The type is Object, so callers compare it as a
        ' string.
        Return Salida
    End Function
    ''' <summary>
    ''' Unlike the group import, this one is additive: the left join with the IS NULL filter adds
    ''' only product codes that are not yet in MD_Productos, so existing edits are kept.
    ''' </summary>
    Function ImportarProductos()
        Dim Salida As Object = ""
        ' GROUP BY CodigoProducto with MAX picks one row per code even when a code appears under
        ' several groups. A NULL colour becomes 0 to fit the int column.
        cmd.CommandText = "INSERT MD_Productos(CodigoProductoCyravan, NombreProducto, CodigoGrupoCyravan, DescripcionProducto, ImagenProducto, OrdenEnPantalla, Color) SELECT CodigoProducto, MAX(NomProducto), MAX(G.CodigoGrupo), '', '', MAX(P.OrdenEnPantalla), MAX(CASE WHEN P.Color IS NULL THEN 0 ELSE P.Color END) FROM GrupoProductos G INNER JOIN Productos P ON G.IdGrupo = P.IdGrupo LEFT JOIN MD_Productos MD ON P.CodigoProducto = MD.CodigoProductoCyravan WHERE G.Inactivo <> 1 And P.Inactivo <> 1 AND MD.IdProducto IS NULL GROUP BY CodigoProducto; "
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Salida = "Error: al importar Productos de Cyravan.<br>" & ex.Message
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        Return Salida
    End Function

    Function SubeImagenDesdeModal(archivoImagen As System.Web.HttpPostedFile) As String
        Dim laSalida As String = ""
        ' A missing or empty upload returns "" without saving, the same result as a successful
        ' upload.
        If Not archivoImagen Is Nothing AndAlso archivoImagen.ContentLength > 0 Then
            Dim dirArchivos As String = Server.MapPath("~") & dirBaseImagenes
            ' GetFileName keeps only the name part of whatever path the browser sent, so the file
            ' always lands directly in the images folder.
            Dim nomArchivo As String = Path.GetFileName(archivoImagen.FileName)
            Dim laRuta As String = dirArchivos & "\" & nomArchivo
            ' Solo imágenes, las que lista TraeImagenes
            If Array.IndexOf(patronArchivo, "*" & Path.GetExtension(nomArchivo).ToLowerInvariant()) < 0 Then
                Return "Error: solo se pueden subir imágenes .jpg, .png o .gif"
            End If
            Try
                archivoImagen.SaveAs(laRuta)
            Catch ex As Exception
                laSalida = "Error: al subir archivo " & ex.Message
            End Try
        End If
        Return laSalida
    End Function

    ''' <summary>
    ''' Reserves the next order number. The UPDATE with OUTPUT increments row 2 and returns the new
    ''' value in one statement, so two callers cannot receive the same number.
    ''' </summary>
    Function SiguienteComanda() As Integer
        Dim orden As Integer = 0
        cmd.CommandText = "UPDATE Numeros SET Valor = Valor + 1 OUTPUT inserted.Valor WHERE IdNumero = 2"
        cmd.Connection = conn
        Try
            conn.Open()
            ' On any failure the result stays 0. If row 2 does not exist, ExecuteScalar returns
            ' Nothing, which also becomes 0, so 0 means no number was obtained.
            orden = cmd.ExecuteScalar
        Catch ex As Exception
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        Return orden
    End Function

    ''' <summary>
    ''' Renders a package's component products as selectable tiles grouped by package group. Each
    ''' group carries min and max attributes and a lleva counter that starts at "0" for the page's
    ''' selection logic.
    ''' </summary>
    Function TraeProductosDelPaquete(IdProducto As Integer) As String
        Dim laSalida As String = ""
        Dim Productos As New CyravanDataSetTableAdapters.ProductosDePaqueteTableAdapter
        Dim getProductos As New CyravanDataSet.ProductosDePaqueteDataTable
        Productos.Fill(getProductos, IdProducto)
        Dim grupoActual As String = ""
        Dim laCuenta As Integer = 1
        For Each rowProducto As CyravanDataSet.ProductosDePaqueteRow In getProductos.Rows
            ' A new block opens only when the group name changes, so rows of the same group must
            ' arrive one after another or the group is rendered twice.
            If grupoActual <> rowProducto.NombreGrupoPaquete Then
                If grupoActual.Length > 0 Then
                    ' Closes the three divs opened for the previous group. The first group skips
                    ' this because grupoActual is still empty.
                    laSalida &= "</div> <!--- row ---></div><!--- col ---></div><!--- row --->"
                End If
                laSalida &= "<div class=""row grupoModi"" min=""" & rowProducto.Minimo & """ max=""" & rowProducto.Maximo & """ lleva=""0"">" &
                    "<div class=""col-lg-3""><h3>" & rowProducto.NombreGrupoPaquete & "</h3><p>Seleccione "
                ' For example, Minimo 2 and Maximo 4 produce "entre 2 y 4". Minimo 1 or 0 with
                ' Maximo 3 produces "máximo 3".
                If rowProducto.Minimo > 1 Then
                    laSalida &= " entre " & rowProducto.Minimo & " y " & rowProducto.Maximo
                Else
                    laSalida &= " máximo " & rowProducto.Maximo
                End If
                laSalida &= " producto(s) de este Grupo:</p></div>" &
                    "<div class=""col-lg-9""><div class=""row text-center"">"
                grupoActual = rowProducto.NombreGrupoPaquete
            End If
            laSalida &= "<div class=""col-lg-3 col-md-3 col-sm-4 modis"" idproducto=""" & rowProducto.IdProducto & """>" & rowProducto.NomProducto & "</div>"
            laCuenta += 1
        Next
        ' Closes the last group. When there are no rows, only these closing tags are returned.
        laSalida &= "</div> <!--- row ---></div><!--- col ---></div><!--- row --->"
        Return laSalida
    End Function

    ''' <summary>
    ''' Renders a product's modifiers as tiles grouped by modifier group, using the same
    ''' open-and-close pattern as TraeProductosDelPaquete.
    ''' </summary>
    Function TraeModificadoresDeUnProducto(IdProducto As Integer) As String
        Dim laSalida As String = ""
        Dim Modificadores As New CyravanDataSetTableAdapters.ModificadoresDeUnProductoTableAdapter
        Dim getModificadores As New CyravanDataSet.ModificadoresDeUnProductoDataTable
        Modificadores.Fill(getModificadores, IdProducto)
        Dim grupoActual As String = ""
        Dim elMaximo As Integer = 0
        For Each rowModi As CyravanDataSet.ModificadoresDeUnProductoRow In getModificadores.Rows
            If grupoActual <> rowModi.NombreGrupo Then
                If grupoActual.Length > 0 Then
                    laSalida &= "</div> <!--- row ---></div><!--- col ---></div><!--- row --->"
                End If
                ' A Maximo of 0 means no limit. It is written as 99999 in the max attribute, and
                ' no instruction paragraph is shown for that group.
                If rowModi.Maximo = 0 Then
                    elMaximo = 99999
                Else
                    elMaximo = rowModi.Maximo
                End If
                laSalida &= "<div class=""row grupoModi"" min=""" & rowModi.Minimo & """ max=""" & elMaximo & """ lleva=""0"">" &
                    "<div class=""col-lg-3""><h3>" & rowModi.NombreGrupo & "</h3>"
                If elMaximo <> 99999 Then
                    laSalida &= "<p>Seleccione "
                    If rowModi.Minimo > 1 Then
                        ' The text uses rowModi.Maximo, not elMaximo. This branch is only reached
                        ' when the limit is real, so both hold the same value here.
                        laSalida &= " entre " & rowModi.Minimo & " y " & rowModi.Maximo
                    ElseIf elMaximo <> 99999 Then
                        laSalida &= " máximo " & rowModi.Maximo
                    End If
                    laSalida &= " de este Grupo:</p>"
                End If
                laSalida &= "</div>" &
                    "<div class=""col-lg-9""><div class=""row text-center"">"
                grupoActual = rowModi.NombreGrupo
            End If
            laSalida &= "<div class=""col-lg-3 col-md-3 col-sm-4 modis"" codigomodificador=""" & rowModi.CodigoModificador & """"
            ' The precio attribute and the price line are added only when Precio is non-null and
            ' above zero. Free modifiers therefore show just their description.
            If Not IsDBNull(rowModi("Precio")) Then
                If rowModi.Precio > 0 Then
                    laSalida &= " precio=""" & rowModi.Precio & """ "
                End If
            End If
            laSalida &= ">" & rowModi.Descripcion
            If Not IsDBNull(rowModi("Precio")) Then
                If rowModi.Precio > 0 Then
                    ' FormatCurrency uses the server's current culture for the symbol and
                    ' separators, with two decimal places.
                    laSalida &= "<br> " & FormatCurrency(rowModi.Precio, 2)
                End If
            End If
            laSalida &= "</div>"
        Next
        ' Closes the final group, in the same way as the package renderer.
        laSalida &= "</div> <!--- row ---></div><!--- col ---></div><!--- row --->"
        Return laSalida
    End Function
End Class
