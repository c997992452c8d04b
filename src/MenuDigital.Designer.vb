Partial Public Class MenuDigital
    Inherits Global.System.Data.DataSet

    Private tableMD_Promociones As MD_PromocionesDataTable

    Private tableMD_Grupos As MD_GruposDataTable

    Private tableMD_Productos As MD_ProductosDataTable

    Private tableDespliegaProductos As DespliegaProductosDataTable

    Private tableMD_Generales As MD_GeneralesDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property MD_Promociones() As MD_PromocionesDataTable
        Get
            Return Me.tableMD_Promociones
        End Get
    End Property

    Public ReadOnly Property MD_Grupos() As MD_GruposDataTable
        Get
            Return Me.tableMD_Grupos
        End Get
    End Property

    Public ReadOnly Property MD_Productos() As MD_ProductosDataTable
        Get
            Return Me.tableMD_Productos
        End Get
    End Property

    Public ReadOnly Property DespliegaProductos() As DespliegaProductosDataTable
        Get
            Return Me.tableDespliegaProductos
        End Get
    End Property

    Public ReadOnly Property MD_Generales() As MD_GeneralesDataTable
        Get
            Return Me.tableMD_Generales
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As MenuDigital = CType(MyBase.Clone,MenuDigital)
        cln.InitVars
        Return cln
    End Function

    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    Friend Sub InitVars()
        Me.tableMD_Promociones = CType(MyBase.Tables("MD_Promociones"),MD_PromocionesDataTable)
        If (Not (Me.tableMD_Promociones) Is Nothing) Then
            Me.tableMD_Promociones.InitVars
        End If
        Me.tableMD_Grupos = CType(MyBase.Tables("MD_Grupos"),MD_GruposDataTable)
        If (Not (Me.tableMD_Grupos) Is Nothing) Then
            Me.tableMD_Grupos.InitVars
        End If
        Me.tableMD_Productos = CType(MyBase.Tables("MD_Productos"),MD_ProductosDataTable)
        If (Not (Me.tableMD_Productos) Is Nothing) Then
            Me.tableMD_Productos.InitVars
        End If
        Me.tableDespliegaProductos = CType(MyBase.Tables("DespliegaProductos"),DespliegaProductosDataTable)
        If (Not (Me.tableDespliegaProductos) Is Nothing) Then
            Me.tableDespliegaProductos.InitVars
        End If
        Me.tableMD_Generales = CType(MyBase.Tables("MD_Generales"),MD_GeneralesDataTable)
        If (Not (Me.tableMD_Generales) Is Nothing) Then
            Me.tableMD_Generales.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "MenuDigital"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/MenuDigital.xsd"
        Me.EnforceConstraints = true
        Me.tableMD_Promociones = New MD_PromocionesDataTable()
        MyBase.Tables.Add(Me.tableMD_Promociones)
        Me.tableMD_Grupos = New MD_GruposDataTable()
        MyBase.Tables.Add(Me.tableMD_Grupos)
        Me.tableMD_Productos = New MD_ProductosDataTable()
        MyBase.Tables.Add(Me.tableMD_Productos)
        Me.tableDespliegaProductos = New DespliegaProductosDataTable()
        MyBase.Tables.Add(Me.tableDespliegaProductos)
        Me.tableMD_Generales = New MD_GeneralesDataTable()
        MyBase.Tables.Add(Me.tableMD_Generales)
    End Sub

    Public Delegate Sub MD_PromocionesRowChangeEventHandler(ByVal sender As Object, ByVal e As MD_PromocionesRowChangeEvent)

    Public Delegate Sub MD_GruposRowChangeEventHandler(ByVal sender As Object, ByVal e As MD_GruposRowChangeEvent)

    Public Delegate Sub MD_ProductosRowChangeEventHandler(ByVal sender As Object, ByVal e As MD_ProductosRowChangeEvent)

    Public Delegate Sub DespliegaProductosRowChangeEventHandler(ByVal sender As Object, ByVal e As DespliegaProductosRowChangeEvent)

    Public Delegate Sub MD_GeneralesRowChangeEventHandler(ByVal sender As Object, ByVal e As MD_GeneralesRowChangeEvent)

    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class MD_PromocionesDataTable
        Inherits Global.System.Data.TypedTableBase(Of MD_PromocionesRow)

        Public Sub New()
            MyBase.New
            Me.TableName = "MD_Promociones"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property IdPromocionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPromocion
            End Get
        End Property

        Public ReadOnly Property NombrePromocionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombrePromocion
            End Get
        End Property

        Public ReadOnly Property DescripcionPromocionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescripcionPromocion
            End Get
        End Property

        Public ReadOnly Property ImagenPromocionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImagenPromocion
            End Get
        End Property

        Public ReadOnly Property AccionPromocionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccionPromocion
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As MD_PromocionesRow
            Get
                Return CType(Me.Rows(index),MD_PromocionesRow)
            End Get
        End Property

        Public Event MD_PromocionesRowChanging As MD_PromocionesRowChangeEventHandler

        Public Event MD_PromocionesRowChanged As MD_PromocionesRowChangeEventHandler

        Public Event MD_PromocionesRowDeleting As MD_PromocionesRowChangeEventHandler

        Public Event MD_PromocionesRowDeleted As MD_PromocionesRowChangeEventHandler

        Public Overloads Sub AddMD_PromocionesRow(ByVal row As MD_PromocionesRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddMD_PromocionesRow(ByVal NombrePromocion As String, ByVal DescripcionPromocion As String, ByVal ImagenPromocion As String, ByVal AccionPromocion As String) As MD_PromocionesRow
            Dim rowMD_PromocionesRow As MD_PromocionesRow = CType(Me.NewRow,MD_PromocionesRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, NombrePromocion, DescripcionPromocion, ImagenPromocion, AccionPromocion}
            rowMD_PromocionesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMD_PromocionesRow)
            Return rowMD_PromocionesRow
        End Function
    End Class

    Partial Public Class MD_PromocionesRow
        Inherits Global.System.Data.DataRow

        Public Property ImagenPromocion() As String
            Get
                Try 
                    Return CType(Me(Me.tableMD_Promociones.ImagenPromocionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImagenPromocion' in table 'MD_Promociones' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMD_Promociones.ImagenPromocionColumn) = value
            End Set
        End Property
    End Class

    Partial Public Class MD_GruposRow
        Inherits Global.System.Data.DataRow

        Private tableMD_Grupos As MD_GruposDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMD_Grupos = CType(Me.Table,MD_GruposDataTable)
        End Sub

        Public Property IdGrupo() As Integer
            Get
                Return CType(Me(Me.tableMD_Grupos.IdGrupoColumn),Integer)
            End Get
            Set
                Me(Me.tableMD_Grupos.IdGrupoColumn) = value
            End Set
        End Property

        Public Property ABO() As String
            Get
                Return CType(Me(Me.tableMD_Grupos.ABOColumn),String)
            End Get
            Set
                Me(Me.tableMD_Grupos.ABOColumn) = value
            End Set
        End Property

        Public Property NombreGrupo() As String
            Get
                Return CType(Me(Me.tableMD_Grupos.NombreGrupoColumn),String)
            End Get
            Set
                Me(Me.tableMD_Grupos.NombreGrupoColumn) = value
            End Set
        End Property

        Public Property DescripcionGrupo() As String
            Get
                Try 
                    Return CType(Me(Me.tableMD_Grupos.DescripcionGrupoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescripcionGrupo' in table 'MD_Grupos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMD_Grupos.DescripcionGrupoColumn) = value
            End Set
        End Property

        Public Property ImagenGrupo() As String
            Get
                Try 
                    Return CType(Me(Me.tableMD_Grupos.ImagenGrupoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImagenGrupo' in table 'MD_Grupos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMD_Grupos.ImagenGrupoColumn) = value
            End Set
        End Property

        Public Property CodigoGrupoCyravan() As String
            Get
                Try 
                    Return CType(Me(Me.tableMD_Grupos.CodigoGrupoCyravanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodigoGrupoCyravan' in table 'MD_Grupos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMD_Grupos.CodigoGrupoCyravanColumn) = value
            End Set
        End Property

        Public Property OrdenEnPantalla() As Integer
            Get
                Return CType(Me(Me.tableMD_Grupos.OrdenEnPantallaColumn),Integer)
            End Get
            Set
                Me(Me.tableMD_Grupos.OrdenEnPantallaColumn) = value
            End Set
        End Property

        Public Property Inactivo() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMD_Grupos.InactivoColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inactivo' in table 'MD_Grupos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMD_Grupos.InactivoColumn) = value
            End Set
        End Property
    End Class

    Partial Public Class MD_ProductosRow
        Inherits Global.System.Data.DataRow

        Private tableMD_Productos As MD_ProductosDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMD_Productos = CType(Me.Table,MD_ProductosDataTable)
        End Sub

        Public Property IdProducto() As Integer
            Get
                Return CType(Me(Me.tableMD_Productos.IdProductoColumn),Integer)
            End Get
            Set
                Me(Me.tableMD_Productos.IdProductoColumn) = value
            End Set
        End Property

        Public Property CodigoProductoCyravan() As String
            Get
                Return CType(Me(Me.tableMD_Productos.CodigoProductoCyravanColumn),String)
            End Get
            Set
                Me(Me.tableMD_Productos.CodigoProductoCyravanColumn) = value
            End Set
        End Property

        Public Property NombreProducto() As String
            Get
                Return CType(Me(Me.tableMD_Productos.NombreProductoColumn),String)
            End Get
            Set
                Me(Me.tableMD_Productos.NombreProductoColumn) = value
            End Set
        End Property

        Public Property CodigoGrupoCyravan() As String
            Get
                Return CType(Me(Me.tableMD_Productos.CodigoGrupoCyravanColumn),String)
            End Get
            Set
                Me(Me.tableMD_Productos.CodigoGrupoCyravanColumn) = value
            End Set
        End Property

        Public Property DescripcionProducto() As String
            Get
                Try 
                    Return CType(Me(Me.tableMD_Productos.DescripcionProductoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescripcionProducto' in table 'MD_Productos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMD_Productos.DescripcionProductoColumn) = value
            End Set
        End Property

        Public Property ImagenProducto() As String
            Get
                Try 
                    Return CType(Me(Me.tableMD_Productos.ImagenProductoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImagenProducto' in table 'MD_Productos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMD_Productos.ImagenProductoColumn) = value
            End Set
        End Property

        Public Property OrdenEnPantalla() As Integer
            Get
                Return CType(Me(Me.tableMD_Productos.OrdenEnPantallaColumn),Integer)
            End Get
            Set
                Me(Me.tableMD_Productos.OrdenEnPantallaColumn) = value
            End Set
        End Property

        Public Property Inactivo() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMD_Productos.InactivoColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inactivo' in table 'MD_Productos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMD_Productos.InactivoColumn) = value
            End Set
        End Property
    End Class

    Partial Public Class DespliegaProductosRow
        Inherits Global.System.Data.DataRow

        Private tableDespliegaProductos As DespliegaProductosDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDespliegaProductos = CType(Me.Table,DespliegaProductosDataTable)
        End Sub

        Public Property NombreProducto() As String
            Get
                Return CType(Me(Me.tableDespliegaProductos.NombreProductoColumn),String)
            End Get
            Set
                Me(Me.tableDespliegaProductos.NombreProductoColumn) = value
            End Set
        End Property

        Public Property CodigoGrupoCyravan() As String
            Get
                Return CType(Me(Me.tableDespliegaProductos.CodigoGrupoCyravanColumn),String)
            End Get
            Set
                Me(Me.tableDespliegaProductos.CodigoGrupoCyravanColumn) = value
            End Set
        End Property

        Public Property DescripcionProducto() As String
            Get
                Try 
                    Return CType(Me(Me.tableDespliegaProductos.DescripcionProductoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescripcionProducto' in table 'DespliegaProductos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDespliegaProductos.DescripcionProductoColumn) = value
            End Set
        End Property

        Public Property ImagenProducto() As String
            Get
                Try 
                    Return CType(Me(Me.tableDespliegaProductos.ImagenProductoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImagenProducto' in table 'DespliegaProductos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDespliegaProductos.ImagenProductoColumn) = value
            End Set
        End Property

        Public Property ABO() As String
            Get
                Return CType(Me(Me.tableDespliegaProductos.ABOColumn),String)
            End Get
            Set
                Me(Me.tableDespliegaProductos.ABOColumn) = value
            End Set
        End Property

        Public Property NombreGrupo() As String
            Get
                Return CType(Me(Me.tableDespliegaProductos.NombreGrupoColumn),String)
            End Get
            Set
                Me(Me.tableDespliegaProductos.NombreGrupoColumn) = value
            End Set
        End Property

        Public Property Color() As String
            Get
                Try 
                    Return CType(Me(Me.tableDespliegaProductos.ColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Color' in table 'DespliegaProductos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDespliegaProductos.ColorColumn) = value
            End Set
        End Property

        Public Property Precio() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDespliegaProductos.PrecioColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Precio' in table 'DespliegaProductos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDespliegaProductos.PrecioColumn) = value
            End Set
        End Property

        Public Property IdProductoCyravan() As Short
            Get
                Try 
                    Return CType(Me(Me.tableDespliegaProductos.IdProductoCyravanColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdProductoCyravan' in table 'DespliegaProductos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDespliegaProductos.IdProductoCyravanColumn) = value
            End Set
        End Property

        Public Property EsPaquete() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDespliegaProductos.EsPaqueteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EsPaquete' in table 'DespliegaProductos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDespliegaProductos.EsPaqueteColumn) = value
            End Set
        End Property

        Public Property TieneModificadores() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDespliegaProductos.TieneModificadoresColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TieneModificadores' in table 'DespliegaProductos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDespliegaProductos.TieneModificadoresColumn) = value
            End Set
        End Property

        Public Property DescripcionGrupo() As String
            Get
                Try 
                    Return CType(Me(Me.tableDespliegaProductos.DescripcionGrupoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescripcionGrupo' in table 'DespliegaProductos' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDespliegaProductos.DescripcionGrupoColumn) = value
            End Set
        End Property
    End Class

    Partial Public Class MD_GeneralesRow
        Inherits Global.System.Data.DataRow

        Private tableMD_Generales As MD_GeneralesDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMD_Generales = CType(Me.Table,MD_GeneralesDataTable)
        End Sub

        Public Property IdGeneral() As Integer
            Get
                Return CType(Me(Me.tableMD_Generales.IdGeneralColumn),Integer)
            End Get
            Set
                Me(Me.tableMD_Generales.IdGeneralColumn) = value
            End Set
        End Property

        Public Property NombreCorto() As String
            Get
                Return CType(Me(Me.tableMD_Generales.NombreCortoColumn),String)
            End Get
            Set
                Me(Me.tableMD_Generales.NombreCortoColumn) = value
            End Set
        End Property

        Public Property Descripcion() As String
            Get
                Return CType(Me(Me.tableMD_Generales.DescripcionColumn),String)
            End Get
            Set
                Me(Me.tableMD_Generales.DescripcionColumn) = value
            End Set
        End Property

        Public Property Valor() As String
            Get
                Try 
                    Return CType(Me(Me.tableMD_Generales.ValorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Valor' in table 'MD_Generales' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMD_Generales.ValorColumn) = value
            End Set
        End Property

        Public Property Tipo() As String
            Get
                Return CType(Me(Me.tableMD_Generales.TipoColumn),String)
            End Get
            Set
                Me(Me.tableMD_Generales.TipoColumn) = value
            End Set
        End Property
    End Class

    Public Class MD_PromocionesRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MD_PromocionesRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MD_PromocionesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MD_PromocionesRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Class MD_GruposRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MD_GruposRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MD_GruposRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MD_GruposRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Class MD_ProductosRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MD_ProductosRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MD_ProductosRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MD_ProductosRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Class DespliegaProductosRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As DespliegaProductosRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As DespliegaProductosRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As DespliegaProductosRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Class MD_GeneralesRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MD_GeneralesRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MD_GeneralesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MD_GeneralesRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
