Option Strict Off
Option Explicit On

Partial Public Class MenuDigital
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MD_ProductosDataTable
        Inherits Global.System.Data.TypedTableBase(Of MD_ProductosRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As MenuDigital = New MenuDigital()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "MD_ProductosDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DespliegaProductosDataTable
        Inherits Global.System.Data.TypedTableBase(Of DespliegaProductosRow)
        
        Private columnIdProducto As Global.System.Data.DataColumn
        
        Private columnCodigoProductoCyravan As Global.System.Data.DataColumn
        
        Private columnNombreProducto As Global.System.Data.DataColumn
        
        Private columnCodigoGrupoCyravan As Global.System.Data.DataColumn
        
        Private columnDescripcionProducto As Global.System.Data.DataColumn
        
        Private columnImagenProducto As Global.System.Data.DataColumn
        
        Private columnOrdenEnPantalla As Global.System.Data.DataColumn
        
        Private columnABO As Global.System.Data.DataColumn
        
        Private columnNombreGrupo As Global.System.Data.DataColumn
        
        Private columnColor As Global.System.Data.DataColumn
        
        Private columnPrecio As Global.System.Data.DataColumn
        
        Private columnIdProductoCyravan As Global.System.Data.DataColumn
        
        Private columnEsPaquete As Global.System.Data.DataColumn
        
        Private columnTieneModificadores As Global.System.Data.DataColumn
        
        Private columnImagenGrupo As Global.System.Data.DataColumn
        
        Private columnDescripcionGrupo As Global.System.Data.DataColumn
        
        Private columnOrdenGrupo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DespliegaProductos"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IdProductoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdProducto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CodigoProductoCyravanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodigoProductoCyravan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NombreProductoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombreProducto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CodigoGrupoCyravanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodigoGrupoCyravan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DescripcionProductoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescripcionProducto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImagenProductoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImagenProducto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OrdenEnPantallaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrdenEnPantalla
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ABOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnABO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NombreGrupoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombreGrupo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrecioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrecio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IdProductoCyravanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdProductoCyravan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EsPaqueteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEsPaquete
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TieneModificadoresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTieneModificadores
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ImagenGrupoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImagenGrupo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DescripcionGrupoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescripcionGrupo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OrdenGrupoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrdenGrupo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DespliegaProductosRow
            Get
                Return CType(Me.Rows(index),DespliegaProductosRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DespliegaProductosRowChanging As DespliegaProductosRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DespliegaProductosRowChanged As DespliegaProductosRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DespliegaProductosRowDeleting As DespliegaProductosRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DespliegaProductosRowDeleted As DespliegaProductosRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddDespliegaProductosRow(ByVal row As DespliegaProductosRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddDespliegaProductosRow(ByVal CodigoProductoCyravan As String, ByVal NombreProducto As String, ByVal CodigoGrupoCyravan As String, ByVal DescripcionProducto As String, ByVal ImagenProducto As String, ByVal OrdenEnPantalla As Integer, ByVal ABO As String, ByVal NombreGrupo As String, ByVal Color As String, ByVal Precio As Decimal, ByVal IdProductoCyravan As Short, ByVal EsPaquete As Integer, ByVal TieneModificadores As Integer, ByVal ImagenGrupo As String, ByVal DescripcionGrupo As String, ByVal OrdenGrupo As Integer) As DespliegaProductosRow
            Dim rowDespliegaProductosRow As DespliegaProductosRow = CType(Me.NewRow,DespliegaProductosRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, CodigoProductoCyravan, NombreProducto, CodigoGrupoCyravan, DescripcionProducto, ImagenProducto, OrdenEnPantalla, ABO, NombreGrupo, Color, Precio, IdProductoCyravan, EsPaquete, TieneModificadores, ImagenGrupo, DescripcionGrupo, OrdenGrupo}
            rowDespliegaProductosRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDespliegaProductosRow)
            Return rowDespliegaProductosRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByIdProducto(ByVal IdProducto As Integer) As DespliegaProductosRow
            Return CType(Me.Rows.Find(New Object() {IdProducto}),DespliegaProductosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DespliegaProductosDataTable = CType(MyBase.Clone,DespliegaProductosDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DespliegaProductosDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnIdProducto = MyBase.Columns("IdProducto")
            Me.columnCodigoProductoCyravan = MyBase.Columns("CodigoProductoCyravan")
            Me.columnNombreProducto = MyBase.Columns("NombreProducto")
            Me.columnCodigoGrupoCyravan = MyBase.Columns("CodigoGrupoCyravan")
            Me.columnDescripcionProducto = MyBase.Columns("DescripcionProducto")
            Me.columnImagenProducto = MyBase.Columns("ImagenProducto")
            Me.columnOrdenEnPantalla = MyBase.Columns("OrdenEnPantalla")
            Me.columnABO = MyBase.Columns("ABO")
            Me.columnNombreGrupo = MyBase.Columns("NombreGrupo")
            Me.columnColor = MyBase.Columns("Color")
            Me.columnPrecio = MyBase.Columns("Precio")
            Me.columnIdProductoCyravan = MyBase.Columns("IdProductoCyravan")
            Me.columnEsPaquete = MyBase.Columns("EsPaquete")
            Me.columnTieneModificadores = MyBase.Columns("TieneModificadores")
            Me.columnImagenGrupo = MyBase.Columns("ImagenGrupo")
            Me.columnDescripcionGrupo = MyBase.Columns("DescripcionGrupo")
            Me.columnOrdenGrupo = MyBase.Columns("OrdenGrupo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnIdProducto = New Global.System.Data.DataColumn("IdProducto", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdProducto)
            Me.columnCodigoProductoCyravan = New Global.System.Data.DataColumn("CodigoProductoCyravan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigoProductoCyravan)
            Me.columnNombreProducto = New Global.System.Data.DataColumn("NombreProducto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombreProducto)
            Me.columnCodigoGrupoCyravan = New Global.System.Data.DataColumn("CodigoGrupoCyravan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigoGrupoCyravan)
            Me.columnDescripcionProducto = New Global.System.Data.DataColumn("DescripcionProducto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescripcionProducto)
            Me.columnImagenProducto = New Global.System.Data.DataColumn("ImagenProducto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImagenProducto)
            Me.columnOrdenEnPantalla = New Global.System.Data.DataColumn("OrdenEnPantalla", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrdenEnPantalla)
            Me.columnABO = New Global.System.Data.DataColumn("ABO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnABO)
            Me.columnNombreGrupo = New Global.System.Data.DataColumn("NombreGrupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombreGrupo)
            Me.columnColor = New Global.System.Data.DataColumn("Color", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColor)
            Me.columnPrecio = New Global.System.Data.DataColumn("Precio", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrecio)
            Me.columnIdProductoCyravan = New Global.System.Data.DataColumn("IdProductoCyravan", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdProductoCyravan)
            Me.columnEsPaquete = New Global.System.Data.DataColumn("EsPaquete", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEsPaquete)
            Me.columnTieneModificadores = New Global.System.Data.DataColumn("TieneModificadores", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTieneModificadores)
            Me.columnImagenGrupo = New Global.System.Data.DataColumn("ImagenGrupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImagenGrupo)
            Me.columnDescripcionGrupo = New Global.System.Data.DataColumn("DescripcionGrupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescripcionGrupo)
            Me.columnOrdenGrupo = New Global.System.Data.DataColumn("OrdenGrupo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrdenGrupo)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdProducto}, true))
            Me.columnIdProducto.AutoIncrement = true
            Me.columnIdProducto.AutoIncrementSeed = -1
            Me.columnIdProducto.AutoIncrementStep = -1
            Me.columnIdProducto.AllowDBNull = false
            Me.columnIdProducto.ReadOnly = true
            Me.columnIdProducto.Unique = true
            Me.columnCodigoProductoCyravan.AllowDBNull = false
            Me.columnCodigoProductoCyravan.MaxLength = 10
            Me.columnNombreProducto.AllowDBNull = false
            Me.columnNombreProducto.MaxLength = 50
            Me.columnCodigoGrupoCyravan.AllowDBNull = false
            Me.columnCodigoGrupoCyravan.MaxLength = 10
            Me.columnDescripcionProducto.MaxLength = 250
            Me.columnImagenProducto.MaxLength = 2147483647
            Me.columnOrdenEnPantalla.AllowDBNull = false
            Me.columnABO.AllowDBNull = false
            Me.columnABO.MaxLength = 1
            Me.columnNombreGrupo.AllowDBNull = false
            Me.columnNombreGrupo.MaxLength = 50
            Me.columnColor.MaxLength = 8
            Me.columnIdProductoCyravan.ReadOnly = true
            Me.columnEsPaquete.ReadOnly = true
            Me.columnTieneModificadores.ReadOnly = true
            Me.columnImagenGrupo.MaxLength = 2147483647
            Me.columnDescripcionGrupo.MaxLength = 250
            Me.columnOrdenGrupo.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewDespliegaProductosRow() As DespliegaProductosRow
            Return CType(Me.NewRow,DespliegaProductosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DespliegaProductosRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DespliegaProductosRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DespliegaProductosRowChangedEvent) Is Nothing) Then
                RaiseEvent DespliegaProductosRowChanged(Me, New DespliegaProductosRowChangeEvent(CType(e.Row,DespliegaProductosRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DespliegaProductosRowChangingEvent) Is Nothing) Then
                RaiseEvent DespliegaProductosRowChanging(Me, New DespliegaProductosRowChangeEvent(CType(e.Row,DespliegaProductosRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
