Option Strict Off
Option Explicit On

' Typed DataSet over the point-of-sale database (connection string CyravanConnectionString),
' with only the tables, columns and queries the pages use.
Partial Public Class CyravanDataSet
    Inherits DataSet

    Partial Public Class MesasDataTable
        Inherits TypedTableBase(Of MesasRow)

        Friend columnIdMesa As DataColumn
        Friend columnIdCaja As DataColumn

        Public Sub New()
            Me.TableName = "Mesas"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public Overrides Function Clone() As DataTable
            Dim cln As MesasDataTable = CType(MyBase.Clone,MesasDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New MesasDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnIdMesa = MyBase.Columns("IdMesa")
            Me.columnIdCaja = MyBase.Columns("IdCaja")
        End Sub

        Private Sub InitClass()
            Me.columnIdMesa = MyBase.Columns.Add("IdMesa", GetType(Integer))
            Me.columnIdCaja = MyBase.Columns.Add("IdCaja", GetType(Integer))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MesasRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(MesasRow)
        End Function
    End Class

    Partial Public Class MesasRow
        Inherits DataRow

        Private tableMesas As MesasDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableMesas = CType(Me.Table,MesasDataTable)
        End Sub
    End Class

    Partial Public Class ParametrosDataTable
        Inherits TypedTableBase(Of ParametrosRow)

        Friend columnIdParametro As DataColumn
        Friend columnValor As DataColumn

        Public Sub New()
            Me.TableName = "Parametros"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public Default ReadOnly Property Item(ByVal index As Integer) As ParametrosRow
            Get
                Return CType(Me.Rows(index),ParametrosRow)
            End Get
        End Property

        Public Function FindByIdParametro(ByVal IdParametro As Integer) As ParametrosRow
            Return CType(Me.Rows.Find(New Object() {IdParametro}),ParametrosRow)
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As ParametrosDataTable = CType(MyBase.Clone,ParametrosDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New ParametrosDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnIdParametro = MyBase.Columns("IdParametro")
            Me.columnValor = MyBase.Columns("Valor")
        End Sub

        Private Sub InitClass()
            Me.columnIdParametro = MyBase.Columns.Add("IdParametro", GetType(Integer))
            Me.columnValor = MyBase.Columns.Add("Valor", GetType(String))
            Me.PrimaryKey = New DataColumn() {Me.columnIdParametro}
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ParametrosRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ParametrosRow)
        End Function
    End Class

    Partial Public Class ParametrosRow
        Inherits DataRow

        Private tableParametros As ParametrosDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableParametros = CType(Me.Table,ParametrosDataTable)
        End Sub

        Public ReadOnly Property Valor() As String
            Get
                Return CType(Me(Me.tableParametros.columnValor),String)
            End Get
        End Property
    End Class

    Partial Public Class DescuentosPorHorarioDataTable
        Inherits TypedTableBase(Of DescuentosPorHorarioRow)

        Friend columnIdProducto As DataColumn
        Friend columnTipo As DataColumn
        Friend columnDescuento As DataColumn
        Friend columnGratis As DataColumn
        Friend columnEnLaCompra As DataColumn

        Public Sub New()
            Me.TableName = "DescuentosPorHorario"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public Overrides Function Clone() As DataTable
            Dim cln As DescuentosPorHorarioDataTable = CType(MyBase.Clone,DescuentosPorHorarioDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New DescuentosPorHorarioDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnIdProducto = MyBase.Columns("IdProducto")
            Me.columnTipo = MyBase.Columns("Tipo")
            Me.columnDescuento = MyBase.Columns("Descuento")
            Me.columnGratis = MyBase.Columns("Gratis")
            Me.columnEnLaCompra = MyBase.Columns("EnLaCompra")
        End Sub

        Private Sub InitClass()
            Me.columnIdProducto = MyBase.Columns.Add("IdProducto", GetType(Integer))
            Me.columnTipo = MyBase.Columns.Add("Tipo", GetType(Integer))
            Me.columnDescuento = MyBase.Columns.Add("Descuento", GetType(Double))
            Me.columnGratis = MyBase.Columns.Add("Gratis", GetType(Integer))
            Me.columnEnLaCompra = MyBase.Columns.Add("EnLaCompra", GetType(Integer))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DescuentosPorHorarioRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(DescuentosPorHorarioRow)
        End Function
    End Class

    Partial Public Class DescuentosPorHorarioRow
        Inherits DataRow

        Private tableDescuentosPorHorario As DescuentosPorHorarioDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableDescuentosPorHorario = CType(Me.Table,DescuentosPorHorarioDataTable)
        End Sub
    End Class

    Partial Public Class FPagosDataTable
        Inherits TypedTableBase(Of FPagosRow)

        Friend columnIdFPago As DataColumn
        Friend columnCodigo As DataColumn
        Friend columnNombreFPago As DataColumn

        Public Sub New()
            Me.TableName = "FPagos"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public Overrides Function Clone() As DataTable
            Dim cln As FPagosDataTable = CType(MyBase.Clone,FPagosDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New FPagosDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnIdFPago = MyBase.Columns("IdFPago")
            Me.columnCodigo = MyBase.Columns("Codigo")
            Me.columnNombreFPago = MyBase.Columns("NombreFPago")
        End Sub

        Private Sub InitClass()
            Me.columnIdFPago = MyBase.Columns.Add("IdFPago", GetType(Short))
            Me.columnCodigo = MyBase.Columns.Add("Codigo", GetType(String))
            Me.columnNombreFPago = MyBase.Columns.Add("NombreFPago", GetType(String))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New FPagosRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(FPagosRow)
        End Function
    End Class

    Partial Public Class FPagosRow
        Inherits DataRow

        Private tableFPagos As FPagosDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableFPagos = CType(Me.Table,FPagosDataTable)
        End Sub
    End Class

    Partial Public Class GrupoProductosDataTable
        Inherits TypedTableBase(Of GrupoProductosRow)

        Friend columnCodigoGrupo As DataColumn
        Friend columnNombreCompleto As DataColumn

        Public Sub New()
            Me.TableName = "GrupoProductos"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public Overrides Function Clone() As DataTable
            Dim cln As GrupoProductosDataTable = CType(MyBase.Clone,GrupoProductosDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New GrupoProductosDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCodigoGrupo = MyBase.Columns("CodigoGrupo")
            Me.columnNombreCompleto = MyBase.Columns("NombreCompleto")
        End Sub

        Private Sub InitClass()
            Me.columnCodigoGrupo = MyBase.Columns.Add("CodigoGrupo", GetType(String))
            Me.columnNombreCompleto = MyBase.Columns.Add("NombreCompleto", GetType(String))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New GrupoProductosRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(GrupoProductosRow)
        End Function
    End Class

    Partial Public Class GrupoProductosRow
        Inherits DataRow

        Private tableGrupoProductos As GrupoProductosDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableGrupoProductos = CType(Me.Table,GrupoProductosDataTable)
        End Sub

        Public ReadOnly Property CodigoGrupo() As String
            Get
                Return CType(Me(Me.tableGrupoProductos.columnCodigoGrupo),String)
            End Get
        End Property

        Public ReadOnly Property NombreCompleto() As String
            Get
                Return CType(Me(Me.tableGrupoProductos.columnNombreCompleto),String)
            End Get
        End Property
    End Class

    Partial Public Class productosDataTable
        Inherits TypedTableBase(Of productosRow)

        Friend columnIdProducto As DataColumn
        Friend columnCodigoProducto As DataColumn
        Friend columnNomProducto As DataColumn
        Friend columnPrecio As DataColumn
        Friend columnIVA As DataColumn
        Friend columnEsPaquete As DataColumn
        Friend columnElMasCaro As DataColumn

        Public Sub New()
            Me.TableName = "productos"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public Overrides Function Clone() As DataTable
            Dim cln As productosDataTable = CType(MyBase.Clone,productosDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New productosDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnIdProducto = MyBase.Columns("IdProducto")
            Me.columnCodigoProducto = MyBase.Columns("CodigoProducto")
            Me.columnNomProducto = MyBase.Columns("NomProducto")
            Me.columnPrecio = MyBase.Columns("Precio")
            Me.columnIVA = MyBase.Columns("IVA")
            Me.columnEsPaquete = MyBase.Columns("EsPaquete")
            Me.columnElMasCaro = MyBase.Columns("ElMasCaro")
        End Sub

        Private Sub InitClass()
            Me.columnIdProducto = MyBase.Columns.Add("IdProducto", GetType(Integer))
            Me.columnCodigoProducto = MyBase.Columns.Add("CodigoProducto", GetType(String))
            Me.columnNomProducto = MyBase.Columns.Add("NomProducto", GetType(String))
            Me.columnPrecio = MyBase.Columns.Add("Precio", GetType(Decimal))
            Me.columnIVA = MyBase.Columns.Add("IVA", GetType(Double))
            Me.columnEsPaquete = MyBase.Columns.Add("EsPaquete", GetType(Boolean))
            Me.columnElMasCaro = MyBase.Columns.Add("ElMasCaro", GetType(Boolean))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New productosRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(productosRow)
        End Function
    End Class

    Partial Public Class productosRow
        Inherits DataRow

        Private tableproductos As productosDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableproductos = CType(Me.Table,productosDataTable)
        End Sub

        Public ReadOnly Property CodigoProducto() As String
            Get
                Return CType(Me(Me.tableproductos.columnCodigoProducto),String)
            End Get
        End Property

        Public ReadOnly Property NomProducto() As String
            Get
                Return CType(Me(Me.tableproductos.columnNomProducto),String)
            End Get
        End Property
    End Class

    Partial Public Class ProductosDePaqueteDataTable
        Inherits TypedTableBase(Of ProductosDePaqueteRow)

        Friend columnNombreGrupoPaquete As DataColumn
        Friend columnMinimo As DataColumn
        Friend columnMaximo As DataColumn
        Friend columnIdProducto As DataColumn
        Friend columnNomProducto As DataColumn

        Public Sub New()
            Me.TableName = "ProductosDePaquete"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public Overrides Function Clone() As DataTable
            Dim cln As ProductosDePaqueteDataTable = CType(MyBase.Clone,ProductosDePaqueteDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New ProductosDePaqueteDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnNombreGrupoPaquete = MyBase.Columns("NombreGrupoPaquete")
            Me.columnMinimo = MyBase.Columns("Minimo")
            Me.columnMaximo = MyBase.Columns("Maximo")
            Me.columnIdProducto = MyBase.Columns("IdProducto")
            Me.columnNomProducto = MyBase.Columns("NomProducto")
        End Sub

        Private Sub InitClass()
            Me.columnNombreGrupoPaquete = MyBase.Columns.Add("NombreGrupoPaquete", GetType(String))
            Me.columnMinimo = MyBase.Columns.Add("Minimo", GetType(Integer))
            Me.columnMaximo = MyBase.Columns.Add("Maximo", GetType(Integer))
            Me.columnIdProducto = MyBase.Columns.Add("IdProducto", GetType(Integer))
            Me.columnNomProducto = MyBase.Columns.Add("NomProducto", GetType(String))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ProductosDePaqueteRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ProductosDePaqueteRow)
        End Function
    End Class

    Partial Public Class ProductosDePaqueteRow
        Inherits DataRow

        Private tableProductosDePaquete As ProductosDePaqueteDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableProductosDePaquete = CType(Me.Table,ProductosDePaqueteDataTable)
        End Sub

        Public ReadOnly Property NombreGrupoPaquete() As String
            Get
                Return CType(Me(Me.tableProductosDePaquete.columnNombreGrupoPaquete),String)
            End Get
        End Property

        Public ReadOnly Property Minimo() As Integer
            Get
                Return CType(Me(Me.tableProductosDePaquete.columnMinimo),Integer)
            End Get
        End Property

        Public ReadOnly Property Maximo() As Integer
            Get
                Return CType(Me(Me.tableProductosDePaquete.columnMaximo),Integer)
            End Get
        End Property

        Public ReadOnly Property IdProducto() As Integer
            Get
                Return CType(Me(Me.tableProductosDePaquete.columnIdProducto),Integer)
            End Get
        End Property

        Public ReadOnly Property NomProducto() As String
            Get
                Return CType(Me(Me.tableProductosDePaquete.columnNomProducto),String)
            End Get
        End Property
    End Class

    Partial Public Class ModificadoresDeUnProductoDataTable
        Inherits TypedTableBase(Of ModificadoresDeUnProductoRow)

        Friend columnNombreGrupo As DataColumn
        Friend columnMinimo As DataColumn
        Friend columnMaximo As DataColumn
        Friend columnCodigoModificador As DataColumn
        Friend columnDescripcion As DataColumn
        Friend columnPrecio As DataColumn

        Public Sub New()
            Me.TableName = "ModificadoresDeUnProducto"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public Overrides Function Clone() As DataTable
            Dim cln As ModificadoresDeUnProductoDataTable = CType(MyBase.Clone,ModificadoresDeUnProductoDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New ModificadoresDeUnProductoDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnNombreGrupo = MyBase.Columns("NombreGrupo")
            Me.columnMinimo = MyBase.Columns("Minimo")
            Me.columnMaximo = MyBase.Columns("Maximo")
            Me.columnCodigoModificador = MyBase.Columns("CodigoModificador")
            Me.columnDescripcion = MyBase.Columns("Descripcion")
            Me.columnPrecio = MyBase.Columns("Precio")
        End Sub

        Private Sub InitClass()
            Me.columnNombreGrupo = MyBase.Columns.Add("NombreGrupo", GetType(String))
            Me.columnMinimo = MyBase.Columns.Add("Minimo", GetType(Integer))
            Me.columnMaximo = MyBase.Columns.Add("Maximo", GetType(Integer))
            Me.columnCodigoModificador = MyBase.Columns.Add("CodigoModificador", GetType(String))
            Me.columnDescripcion = MyBase.Columns.Add("Descripcion", GetType(String))
            Me.columnPrecio = MyBase.Columns.Add("Precio", GetType(Decimal))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ModificadoresDeUnProductoRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ModificadoresDeUnProductoRow)
        End Function
    End Class

    Partial Public Class ModificadoresDeUnProductoRow
        Inherits DataRow

        Private tableModificadoresDeUnProducto As ModificadoresDeUnProductoDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableModificadoresDeUnProducto = CType(Me.Table,ModificadoresDeUnProductoDataTable)
        End Sub

        Public ReadOnly Property NombreGrupo() As String
            Get
                Return CType(Me(Me.tableModificadoresDeUnProducto.columnNombreGrupo),String)
            End Get
        End Property

        Public ReadOnly Property Minimo() As Integer
            Get
                Return CType(Me(Me.tableModificadoresDeUnProducto.columnMinimo),Integer)
            End Get
        End Property

        Public ReadOnly Property Maximo() As Integer
            Get
                Return CType(Me(Me.tableModificadoresDeUnProducto.columnMaximo),Integer)
            End Get
        End Property

        Public ReadOnly Property CodigoModificador() As String
            Get
                Return CType(Me(Me.tableModificadoresDeUnProducto.columnCodigoModificador),String)
            End Get
        End Property

        Public ReadOnly Property Descripcion() As String
            Get
                Return CType(Me(Me.tableModificadoresDeUnProducto.columnDescripcion),String)
            End Get
        End Property

        Public ReadOnly Property Precio() As Decimal
            Get
                Return CType(Me(Me.tableModificadoresDeUnProducto.columnPrecio),Decimal)
            End Get
        End Property
    End Class

    Partial Public Class UnaMesaDataTable
        Inherits TypedTableBase(Of UnaMesaRow)

        Friend columnMesa As DataColumn
        Friend columnPersonas As DataColumn
        Friend columnMesero As DataColumn
        Friend columnTotal As DataColumn
        Friend columnIdPrecioEspecial As DataColumn
        Friend columnStatusMesa As DataColumn
        Friend columnEsPaquete As DataColumn
        Friend columnIdComandaPaquete As DataColumn
        Friend columnCantidad As DataColumn
        Friend columnNomProducto As DataColumn
        Friend columnModificadores As DataColumn
        Friend columnPrecio As DataColumn
        Friend columnMonto As DataColumn
        Friend columnPersona As DataColumn
        Friend columnTiempo As DataColumn

        Public Sub New()
            Me.TableName = "UnaMesa"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public Overrides Function Clone() As DataTable
            Dim cln As UnaMesaDataTable = CType(MyBase.Clone,UnaMesaDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New UnaMesaDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnMesa = MyBase.Columns("Mesa")
            Me.columnPersonas = MyBase.Columns("Personas")
            Me.columnMesero = MyBase.Columns("Mesero")
            Me.columnTotal = MyBase.Columns("Total")
            Me.columnIdPrecioEspecial = MyBase.Columns("IdPrecioEspecial")
            Me.columnStatusMesa = MyBase.Columns("StatusMesa")
            Me.columnEsPaquete = MyBase.Columns("EsPaquete")
            Me.columnIdComandaPaquete = MyBase.Columns("IdComandaPaquete")
            Me.columnCantidad = MyBase.Columns("Cantidad")
            Me.columnNomProducto = MyBase.Columns("NomProducto")
            Me.columnModificadores = MyBase.Columns("Modificadores")
            Me.columnPrecio = MyBase.Columns("Precio")
            Me.columnMonto = MyBase.Columns("Monto")
            Me.columnPersona = MyBase.Columns("Persona")
            Me.columnTiempo = MyBase.Columns("Tiempo")
        End Sub

        Private Sub InitClass()
            Me.columnMesa = MyBase.Columns.Add("Mesa", GetType(String))
            Me.columnPersonas = MyBase.Columns.Add("Personas", GetType(Integer))
            Me.columnMesero = MyBase.Columns.Add("Mesero", GetType(String))
            Me.columnTotal = MyBase.Columns.Add("Total", GetType(Decimal))
            Me.columnIdPrecioEspecial = MyBase.Columns.Add("IdPrecioEspecial", GetType(Integer))
            Me.columnStatusMesa = MyBase.Columns.Add("StatusMesa", GetType(Integer))
            Me.columnEsPaquete = MyBase.Columns.Add("EsPaquete", GetType(Boolean))
            Me.columnIdComandaPaquete = MyBase.Columns.Add("IdComandaPaquete", GetType(Integer))
            Me.columnCantidad = MyBase.Columns.Add("Cantidad", GetType(Integer))
            Me.columnNomProducto = MyBase.Columns.Add("NomProducto", GetType(String))
            Me.columnModificadores = MyBase.Columns.Add("Modificadores", GetType(String))
            Me.columnPrecio = MyBase.Columns.Add("Precio", GetType(Decimal))
            Me.columnMonto = MyBase.Columns.Add("Monto", GetType(Decimal))
            Me.columnPersona = MyBase.Columns.Add("Persona", GetType(Integer))
            Me.columnTiempo = MyBase.Columns.Add("Tiempo", GetType(Integer))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New UnaMesaRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(UnaMesaRow)
        End Function
    End Class

    Partial Public Class UnaMesaRow
        Inherits DataRow

        Private tableUnaMesa As UnaMesaDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableUnaMesa = CType(Me.Table,UnaMesaDataTable)
        End Sub

        Public ReadOnly Property Mesa() As String
            Get
                Return CType(Me(Me.tableUnaMesa.columnMesa),String)
            End Get
        End Property

        Public ReadOnly Property Personas() As Integer
            Get
                Return CType(Me(Me.tableUnaMesa.columnPersonas),Integer)
            End Get
        End Property

        Public ReadOnly Property Mesero() As String
            Get
                Return CType(Me(Me.tableUnaMesa.columnMesero),String)
            End Get
        End Property

        Public ReadOnly Property Total() As Decimal
            Get
                Return CType(Me(Me.tableUnaMesa.columnTotal),Decimal)
            End Get
        End Property

        Public ReadOnly Property IdPrecioEspecial() As Integer
            Get
                Return CType(Me(Me.tableUnaMesa.columnIdPrecioEspecial),Integer)
            End Get
        End Property

        Public ReadOnly Property StatusMesa() As Integer
            Get
                Return CType(Me(Me.tableUnaMesa.columnStatusMesa),Integer)
            End Get
        End Property

        Public ReadOnly Property EsPaquete() As Boolean
            Get
                Return CType(Me(Me.tableUnaMesa.columnEsPaquete),Boolean)
            End Get
        End Property

        Public ReadOnly Property IdComandaPaquete() As Integer
            Get
                Return CType(Me(Me.tableUnaMesa.columnIdComandaPaquete),Integer)
            End Get
        End Property

        Public ReadOnly Property Cantidad() As Integer
            Get
                Return CType(Me(Me.tableUnaMesa.columnCantidad),Integer)
            End Get
        End Property

        Public ReadOnly Property NomProducto() As String
            Get
                Return CType(Me(Me.tableUnaMesa.columnNomProducto),String)
            End Get
        End Property

        Public ReadOnly Property Modificadores() As String
            Get
                Return CType(Me(Me.tableUnaMesa.columnModificadores),String)
            End Get
        End Property

        Public ReadOnly Property Precio() As Decimal
            Get
                Return CType(Me(Me.tableUnaMesa.columnPrecio),Decimal)
            End Get
        End Property

        Public ReadOnly Property Monto() As Decimal
            Get
                Return CType(Me(Me.tableUnaMesa.columnMonto),Decimal)
            End Get
        End Property

        Public ReadOnly Property Persona() As Integer
            Get
                Return CType(Me(Me.tableUnaMesa.columnPersona),Integer)
            End Get
        End Property

        Public ReadOnly Property Tiempo() As Integer
            Get
                Return CType(Me(Me.tableUnaMesa.columnTiempo),Integer)
            End Get
        End Property
    End Class

    Partial Public Class PagosDeUnaMesaDataTable
        Inherits TypedTableBase(Of PagosDeUnaMesaRow)

        Friend columnNombreFPago As DataColumn
        Friend columnMonto As DataColumn
        Friend columnPropina As DataColumn

        Public Sub New()
            Me.TableName = "PagosDeUnaMesa"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public Overrides Function Clone() As DataTable
            Dim cln As PagosDeUnaMesaDataTable = CType(MyBase.Clone,PagosDeUnaMesaDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New PagosDeUnaMesaDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnNombreFPago = MyBase.Columns("NombreFPago")
            Me.columnMonto = MyBase.Columns("Monto")
            Me.columnPropina = MyBase.Columns("Propina")
        End Sub

        Private Sub InitClass()
            Me.columnNombreFPago = MyBase.Columns.Add("NombreFPago", GetType(String))
            Me.columnMonto = MyBase.Columns.Add("Monto", GetType(Decimal))
            Me.columnPropina = MyBase.Columns.Add("Propina", GetType(Decimal))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PagosDeUnaMesaRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(PagosDeUnaMesaRow)
        End Function
    End Class

    Partial Public Class PagosDeUnaMesaRow
        Inherits DataRow

        Private tablePagosDeUnaMesa As PagosDeUnaMesaDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablePagosDeUnaMesa = CType(Me.Table,PagosDeUnaMesaDataTable)
        End Sub

        Public ReadOnly Property NombreFPago() As String
            Get
                Return CType(Me(Me.tablePagosDeUnaMesa.columnNombreFPago),String)
            End Get
        End Property

        Public ReadOnly Property Monto() As Decimal
            Get
                Return CType(Me(Me.tablePagosDeUnaMesa.columnMonto),Decimal)
            End Get
        End Property

        Public ReadOnly Property Propina() As Decimal
            Get
                Return CType(Me(Me.tablePagosDeUnaMesa.columnPropina),Decimal)
            End Get
        End Property
    End Class
End Class

Namespace CyravanDataSetTableAdapters

    ' What the adapters share: one connection to CyravanConnectionString, the data adapter and the commands.
    Public MustInherit Class CyravanTableAdapter
        Inherits ComponentModel.Component

        Protected ReadOnly _connection As New SqlClient.SqlConnection(Global.System.Configuration.ConfigurationManager.ConnectionStrings("CyravanConnectionString").ConnectionString)
        Protected ReadOnly _adapter As New SqlClient.SqlDataAdapter()
        Protected _commandCollection() As SqlClient.SqlCommand

        ' Empties dataTable and fills it from the command, its parameters taking the values in order.
        Protected Function Llena(ByVal dataTable As DataTable, ByVal command As SqlClient.SqlCommand, ByVal ParamArray valores() As Object) As Integer
            Me._adapter.SelectCommand = command
            PonValores(command, valores)
            dataTable.Clear
            Return Me._adapter.Fill(dataTable)
        End Function

        ' Runs the command, its parameters taking the values in order: the first value read (Nothing for NULL) or the rows affected.
        Protected Shared Function Ejecuta(ByVal command As SqlClient.SqlCommand, ByVal escalar As Boolean, ByVal ParamArray valores() As Object) As Object
            PonValores(command, valores)
            command.Connection.Open()
            Try
                If Not escalar Then Return command.ExecuteNonQuery
                Dim returnValue As Object = command.ExecuteScalar
                If returnValue Is DBNull.Value Then Return Nothing
                Return returnValue
            Finally
                command.Connection.Close()
            End Try
        End Function

        Private Shared Sub PonValores(ByVal command As SqlClient.SqlCommand, ByVal valores() As Object)
            For k As Integer = 0 To valores.Length - 1
                command.Parameters(k).Value = If(valores(k), DBNull.Value)
            Next
        End Sub
    End Class

    Partial Public Class MesasTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(1) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT IdMesa, IdCaja " & _
                "FROM Mesas " & _
                "WHERE IdMesa = @IdMesa", Me._connection)
            Me._commandCollection(0).Parameters.Add("@IdMesa", SqlDbType.Int)
            Me._commandCollection(1) = New SqlClient.SqlCommand("SELECT CONCAT(IdMesa, '-', Clave) " & _
                "FROM Mesas " & _
                "WHERE IdMesa = @IdMesa AND StatusMesa = 1", Me._connection)
            Me._commandCollection(1).Parameters.Add("@IdMesa", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function FillByUnIdMesa(ByVal dataTable As CyravanDataSet.MesasDataTable, ByVal IdMesa As Integer) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(0), IdMesa)
        End Function

        Public Overloads Overridable Function ScalarQueryChecaMesa(ByVal IdMesa As Integer) As Object
            Return Ejecuta(Me._commandCollection(1), True, IdMesa)
        End Function
    End Class

    Partial Public Class ParametrosTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(1) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT IdParametro, Valor " & _
                "FROM Parametros", Me._connection)
            Me._commandCollection(1) = New SqlClient.SqlCommand("SELECT IdParametro, Valor " & _
                "FROM Parametros " & _
                "WHERE IdParametro = @IdParametro", Me._connection)
            Me._commandCollection(1).Parameters.Add("@IdParametro", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As CyravanDataSet.ParametrosDataTable) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(0))
        End Function

        Public Overloads Overridable Function FillByUnParametro(ByVal dataTable As CyravanDataSet.ParametrosDataTable, ByVal IdParametro As Integer) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(1), IdParametro)
        End Function

        Public Overloads Overridable Function GetDataByUnParametro(ByVal IdParametro As Integer) As CyravanDataSet.ParametrosDataTable
            Dim dataTable As New CyravanDataSet.ParametrosDataTable()
            Me.Llena(dataTable, Me._commandCollection(1), IdParametro)
            Return dataTable
        End Function
    End Class

    Partial Public Class DescuentosPorHorarioTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(1) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT IdProducto, Tipo, Descuento, Gratis, EnLaCompra " & _
                "FROM DescuentosPorHorario " & _
                "WHERE (HoraInicial IS NULL OR HoraFinal IS NULL OR @Ahorita BETWEEN HoraInicial AND HoraFinal) " & _
                "AND (DiasActivos IS NULL OR SUBSTRING(DiasActivos, @DiaDeLaSemana, 1) = '1') " & _
                "ORDER BY IdProducto, IdDescuento", Me._connection)
            Me._commandCollection(0).Parameters.Add("@Ahorita", SqlDbType.DateTime)
            Me._commandCollection(0).Parameters.Add("@DiaDeLaSemana", SqlDbType.Int)
            Me._commandCollection(1) = New SqlClient.SqlCommand("SELECT IdProducto, Tipo, Descuento, Gratis, EnLaCompra " & _
                "FROM DescuentosPorHorario " & _
                "WHERE (HoraInicial IS NULL OR HoraFinal IS NULL OR @Ahorita BETWEEN HoraInicial AND HoraFinal) " & _
                "AND (DiasActivos IS NULL OR SUBSTRING(DiasActivos, @DiaDeLaSemana, 1) = '1') " & _
                "AND IdProducto = @IdProducto " & _
                "ORDER BY IdDescuento", Me._connection)
            Me._commandCollection(1).Parameters.Add("@Ahorita", SqlDbType.DateTime)
            Me._commandCollection(1).Parameters.Add("@DiaDeLaSemana", SqlDbType.Int)
            Me._commandCollection(1).Parameters.Add("@IdProducto", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As CyravanDataSet.DescuentosPorHorarioDataTable, ByVal Ahorita As Date, ByVal DiaDeLaSemana As Integer) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(0), Ahorita, DiaDeLaSemana)
        End Function

        Public Overloads Overridable Function FillByUnProducto(ByVal dataTable As CyravanDataSet.DescuentosPorHorarioDataTable, ByVal Ahorita As Date, ByVal DiaDeLaSemana As Integer, ByVal IdProducto As Integer) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(1), Ahorita, DiaDeLaSemana, IdProducto)
        End Function
    End Class

    Partial Public Class MesasBloqueadasTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitAdapter()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitAdapter()
            Me._adapter.DeleteCommand = New SqlClient.SqlCommand("DELETE FROM MesasBloqueadas " & _
                "WHERE IdMesa = @IdMesa", Me._connection)
            Me._adapter.DeleteCommand.Parameters.Add("@IdMesa", SqlDbType.Int)
            Me._adapter.InsertCommand = New SqlClient.SqlCommand("INSERT INTO MesasBloqueadas (IdMesa) " & _
                "VALUES (@IdMesa)", Me._connection)
            Me._adapter.InsertCommand.Parameters.Add("@IdMesa", SqlDbType.Int)
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT COUNT(*) " & _
                "FROM MesasBloqueadas " & _
                "WHERE IdMesa = @IdMesa", Me._connection)
            Me._commandCollection(0).Parameters.Add("@IdMesa", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function EstaBloqueadaLaMesa(ByVal IdMesa As Integer) As Nullable(Of Integer)
            Dim returnValue As Object = Ejecuta(Me._commandCollection(0), True, IdMesa)
            If returnValue Is Nothing Then Return Nothing
            Return CType(returnValue, Integer)
        End Function

        Public Overloads Overridable Function Insert(ByVal IdMesa As Integer) As Integer
            Return Ejecuta(Me._adapter.InsertCommand, False, IdMesa)
        End Function

        Public Overloads Overridable Function Delete(ByVal IdMesa As Integer) As Integer
            Return Ejecuta(Me._adapter.DeleteCommand, False, IdMesa)
        End Function
    End Class

    Partial Public Class FPagosTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT IdFPago, Codigo, NombreFPago " & _
                "FROM FPagos " & _
                "WHERE Codigo = @Codigo", Me._connection)
            Me._commandCollection(0).Parameters.Add("@Codigo", SqlDbType.VarChar)
        End Sub

        Public Overloads Overridable Function FillByCodigo(ByVal dataTable As CyravanDataSet.FPagosDataTable, ByVal Codigo As String) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(0), Codigo)
        End Function
    End Class

    Partial Public Class PagosTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitAdapter()
        End Sub

        Private Sub InitAdapter()
            Me._adapter.InsertCommand = New SqlClient.SqlCommand("INSERT INTO Pagos (IdMesa, IdFPago, Monto, Propina, Fecha, Cambio, Comision, Descuento, " & _
                "Cortesia, Banco, Tarjeta, Autorizacion, Referencia, Cancelado, Aplicado, IdCaja) " & _
                "VALUES (@IdMesa, @IdFPago, @Monto, @Propina, @Fecha, @Cambio, @Comision, @Descuento, " & _
                "@Cortesia, @Banco, @Tarjeta, @Autorizacion, @Referencia, @Cancelado, @Aplicado, @IdCaja)", Me._connection)
            Me._adapter.InsertCommand.Parameters.Add("@IdMesa", SqlDbType.Int)
            Me._adapter.InsertCommand.Parameters.Add("@IdFPago", SqlDbType.SmallInt)
            Me._adapter.InsertCommand.Parameters.Add("@Monto", SqlDbType.Money)
            Me._adapter.InsertCommand.Parameters.Add("@Propina", SqlDbType.Money)
            Me._adapter.InsertCommand.Parameters.Add("@Fecha", SqlDbType.DateTime)
            Me._adapter.InsertCommand.Parameters.Add("@Cambio", SqlDbType.Money)
            Me._adapter.InsertCommand.Parameters.Add("@Comision", SqlDbType.Money)
            Me._adapter.InsertCommand.Parameters.Add("@Descuento", SqlDbType.Money)
            Me._adapter.InsertCommand.Parameters.Add("@Cortesia", SqlDbType.Money)
            Me._adapter.InsertCommand.Parameters.Add("@Banco", SqlDbType.VarChar)
            Me._adapter.InsertCommand.Parameters.Add("@Tarjeta", SqlDbType.VarChar)
            Me._adapter.InsertCommand.Parameters.Add("@Autorizacion", SqlDbType.VarChar)
            Me._adapter.InsertCommand.Parameters.Add("@Referencia", SqlDbType.VarChar)
            Me._adapter.InsertCommand.Parameters.Add("@Cancelado", SqlDbType.Bit)
            Me._adapter.InsertCommand.Parameters.Add("@Aplicado", SqlDbType.Bit)
            Me._adapter.InsertCommand.Parameters.Add("@IdCaja", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function Insert(ByVal IdMesa As Integer, ByVal IdFPago As Short, ByVal Monto As Decimal, ByVal Propina As Decimal, ByVal Fecha As Date, ByVal Cambio As Decimal, ByVal Comision As Decimal, ByVal Descuento As Decimal, ByVal Cortesia As Decimal, ByVal Banco As String, ByVal Tarjeta As String, ByVal Autorizacion As String, ByVal Referencia As String, ByVal Cancelado As Boolean, ByVal Aplicado As Boolean, ByVal IdCaja As Integer) As Integer
            Return Ejecuta(Me._adapter.InsertCommand, False, IdMesa, IdFPago, Monto, Propina, Fecha, Cambio, Comision, Descuento, Cortesia, Banco, Tarjeta, Autorizacion, Referencia, Cancelado, Aplicado, IdCaja)
        End Function
    End Class

    Partial Public Class GrupoProductosTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT CodigoGrupo, CONCAT(CodigoGrupo, ' ', NomGrupo) AS NombreCompleto " & _
                "FROM GrupoProductos " & _
                "WHERE COALESCE(Inactivo, 0) = 0 " & _
                "ORDER BY CodigoGrupo", Me._connection)
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As CyravanDataSet.GrupoProductosDataTable) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(0))
        End Function
    End Class

    Partial Public Class productosTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(1) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT IdProducto, CodigoProducto, NomProducto, COALESCE(Precio, 0) AS Precio, COALESCE(IVA, 0) AS IVA, " & _
                "COALESCE(EsPaquete, 0) AS EsPaquete, COALESCE(ElMasCaro, 0) AS ElMasCaro " & _
                "FROM Productos " & _
                "WHERE COALESCE(Inactivo, 0) = 0 " & _
                "ORDER BY CodigoProducto, IdProducto", Me._connection)
            Me._commandCollection(1) = New SqlClient.SqlCommand("SELECT IdProducto, CodigoProducto, NomProducto, COALESCE(Precio, 0) AS Precio, COALESCE(IVA, 0) AS IVA, " & _
                "COALESCE(EsPaquete, 0) AS EsPaquete, COALESCE(ElMasCaro, 0) AS ElMasCaro " & _
                "FROM Productos " & _
                "WHERE IdProducto = @IdProducto", Me._connection)
            Me._commandCollection(1).Parameters.Add("@IdProducto", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As CyravanDataSet.productosDataTable) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(0))
        End Function

        Public Overloads Overridable Function FillByUnProducto(ByVal dataTable As CyravanDataSet.productosDataTable, ByVal IdProducto As Integer) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(1), IdProducto)
        End Function
    End Class

    Partial Public Class ProductosDePaqueteTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT GP.NombreGrupoPaquete, COALESCE(GP.Minimo, 0) AS Minimo, COALESCE(GP.Maximo, 0) AS Maximo, P.IdProducto, P.NomProducto " & _
                "FROM GruposPaquete GP " & _
                "INNER JOIN ProductosGrupoPaquete PGP ON GP.IdGrupoPaquete = PGP.IdGrupoPaquete " & _
                "INNER JOIN Productos P ON PGP.IdProducto = P.IdProducto " & _
                "WHERE GP.IdProducto = @IdProducto AND COALESCE(P.Inactivo, 0) = 0 " & _
                "ORDER BY GP.IdGrupoPaquete, P.NomProducto", Me._connection)
            Me._commandCollection(0).Parameters.Add("@IdProducto", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As CyravanDataSet.ProductosDePaqueteDataTable, ByVal IdProducto As Integer) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(0), IdProducto)
        End Function
    End Class

    Partial Public Class ModificadoresDeUnProductoTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT GM.NombreGrupo, COALESCE(GM.Minimo, 0) AS Minimo, COALESCE(GM.Maximo, 0) AS Maximo, M.CodigoModificador, M.Descripcion, M.Precio " & _
                "FROM ModificadoresProductos MP " & _
                "INNER JOIN GruposModificadores GM ON MP.IdGrupoModificador = GM.IdGrupoModificador " & _
                "INNER JOIN Modificadores M ON GM.IdGrupoModificador = M.IdGrupoModificador " & _
                "WHERE MP.IdProducto = @IdProducto " & _
                "ORDER BY GM.IdGrupoModificador, M.CodigoModificador", Me._connection)
            Me._commandCollection(0).Parameters.Add("@IdProducto", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As CyravanDataSet.ModificadoresDeUnProductoDataTable, ByVal IdProducto As Integer) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(0), IdProducto)
        End Function
    End Class

    Partial Public Class UnaMesaTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT M.Mesa, M.Personas, CONCAT(E.Nombre, ' ', E.Apellidos) AS Mesero, COALESCE(M.Total, 0) AS Total, " & _
                "M.IdPrecioEspecial, M.StatusMesa, C.EsPaquete, C.IdComandaPaquete, C.Cantidad, P.NomProducto, " & _
                "COALESCE(C.Modificadores, '') AS Modificadores, C.Precio, C.Monto, C.Persona, C.Tiempo " & _
                "FROM Mesas M " & _
                "LEFT JOIN Empleados E ON M.IdEmpleado = E.IdEmpleado " & _
                "LEFT JOIN Comandas C ON M.IdMesa = C.IdMesa " & _
                "LEFT JOIN Productos P ON C.IdProducto = P.IdProducto " & _
                "WHERE M.IdMesa = @IdMesa " & _
                "ORDER BY C.IdComanda", Me._connection)
            Me._commandCollection(0).Parameters.Add("@IdMesa", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As CyravanDataSet.UnaMesaDataTable, ByVal IdMesa As Integer) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(0), IdMesa)
        End Function
    End Class

    Partial Public Class PagosDeUnaMesaTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("SELECT COALESCE(F.NombreFPago, '') AS NombreFPago, COALESCE(P.Monto, 0) AS Monto, P.Propina " & _
                "FROM Pagos P " & _
                "LEFT JOIN FPagos F ON P.IdFPago = F.IdFPago " & _
                "WHERE P.IdMesa = @IdMesa AND COALESCE(P.Cancelado, 0) = 0 " & _
                "ORDER BY P.IdPago", Me._connection)
            Me._commandCollection(0).Parameters.Add("@IdMesa", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As CyravanDataSet.PagosDeUnaMesaDataTable, ByVal IdMesa As Integer) As Integer
            Return Me.Llena(dataTable, Me._commandCollection(0), IdMesa)
        End Function
    End Class

    Partial Public Class QueriesTableAdapter
        Inherits CyravanTableAdapter

        Public Sub New()
            Me.InitCommandCollection()
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New SqlClient.SqlCommand("UPDATE Mesas " & _
                "SET Total = (SELECT COALESCE(SUM(Monto), 0) FROM Comandas WHERE IdMesa = @IdMesa) " & _
                "WHERE IdMesa = @IdMesa", Me._connection)
            Me._commandCollection(0).Parameters.Add("@IdMesa", SqlDbType.Int)
        End Sub

        Public Overloads Overridable Function SumaMesa(ByVal IdMesa As Integer) As Integer
            Return Ejecuta(Me._commandCollection(0), False, IdMesa)
        End Function
    End Class

End Namespace
