Option Strict Off
Option Explicit On

Partial Public Class dsReportest
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtPedidosAlmacenDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtPedidosAlmacenRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtPedidosAlmacenRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtPedidosAlmacenRowDeleted(Me, New dtPedidosAlmacenRowChangeEvent(CType(e.Row,dtPedidosAlmacenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtPedidosAlmacenRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtPedidosAlmacenRowDeleting(Me, New dtPedidosAlmacenRowChangeEvent(CType(e.Row,dtPedidosAlmacenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemovedtPedidosAlmacenRow(ByVal row As dtPedidosAlmacenRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsReportest = New dsReportest()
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
            attribute2.FixedValue = "dtPedidosAlmacenDataTable"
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
    Partial Public Class dtPedidosSinInvDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtPedidosSinInvRow)
        
        Private columnId_Empresa As Global.System.Data.DataColumn
        
        Private columnId_Sucursal As Global.System.Data.DataColumn
        
        Private columnPedido As Global.System.Data.DataColumn
        
        Private columnTipo As Global.System.Data.DataColumn
        
        Private columnFecha As Global.System.Data.DataColumn
        
        Private columnProveedor As Global.System.Data.DataColumn
        
        Private columnNomProveedor As Global.System.Data.DataColumn
        
        Private columnDepto As Global.System.Data.DataColumn
        
        Private columnComprador As Global.System.Data.DataColumn
        
        Private columnConcepto As Global.System.Data.DataColumn
        
        Private columnDetSucursal As Global.System.Data.DataColumn
        
        Private columnDetCtaConcepto As Global.System.Data.DataColumn
        
        Private columnDetConcepto As Global.System.Data.DataColumn
        
        Private columnDetSublibro As Global.System.Data.DataColumn
        
        Private columnDetNomSublibro As Global.System.Data.DataColumn
        
        Private columnDetImporte As Global.System.Data.DataColumn
        
        Private columnDetImpuestos As Global.System.Data.DataColumn
        
        Private columnDetRetenciones As Global.System.Data.DataColumn
        
        Private columnDetSubtotal As Global.System.Data.DataColumn
        
        Private columnTotSubtotal As Global.System.Data.DataColumn
        
        Private columnTotImpuestos As Global.System.Data.DataColumn
        
        Private columnTotRetenciones As Global.System.Data.DataColumn
        
        Private columnTotTotal As Global.System.Data.DataColumn
        
        Private columnNombreEmpresa As Global.System.Data.DataColumn
        
        Private columnCiudadEmpresa As Global.System.Data.DataColumn
        
        Private columnDireccionEmpresa As Global.System.Data.DataColumn
        
        Private columnRfcEmpresa As Global.System.Data.DataColumn
        
        Private columnTelefonoEmpresa As Global.System.Data.DataColumn
        
        Private columnAutorizacion As Global.System.Data.DataColumn
        
        Private columniEtiqueta As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtPedidosSinInv"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Id_EmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId_Empresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Id_SucursalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId_Sucursal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PedidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPedido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TipoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ProveedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProveedor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NomProveedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomProveedor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DeptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CompradorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComprador
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ConceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConcepto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DetSucursalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetSucursal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DetCtaConceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetCtaConcepto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DetConceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetConcepto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DetSublibroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetSublibro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DetNomSublibroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetNomSublibro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DetImporteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetImporte
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DetImpuestosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetImpuestos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DetRetencionesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetRetenciones
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DetSubtotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetSubtotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TotSubtotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotSubtotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TotImpuestosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotImpuestos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TotRetencionesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotRetenciones
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TotTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NombreEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombreEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CiudadEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCiudadEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DireccionEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDireccionEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RfcEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRfcEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TelefonoEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTelefonoEmpresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AutorizacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAutorizacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property iEtiquetaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columniEtiqueta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtPedidosSinInvRow
            Get
                Return CType(Me.Rows(index),dtPedidosSinInvRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event dtPedidosSinInvRowChanging As _
            dtPedidosSinInvRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event dtPedidosSinInvRowChanged As _
            dtPedidosSinInvRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event dtPedidosSinInvRowDeleting As _
            dtPedidosSinInvRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event dtPedidosSinInvRowDeleted As _
            dtPedidosSinInvRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AdddtPedidosSinInvRow(ByVal row As dtPedidosSinInvRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AdddtPedidosSinInvRow( _
                    ByVal Id_Empresa As String,  _
                    ByVal Id_Sucursal As String,  _
                    ByVal Pedido As String,  _
                    ByVal Tipo As String,  _
                    ByVal Fecha As Date,  _
                    ByVal Proveedor As String,  _
                    ByVal NomProveedor As String,  _
                    ByVal Depto As String,  _
                    ByVal Comprador As String,  _
                    ByVal Concepto As String,  _
                    ByVal DetSucursal As String,  _
                    ByVal DetCtaConcepto As String,  _
                    ByVal DetConcepto As String,  _
                    ByVal DetSublibro As String,  _
                    ByVal DetNomSublibro As String,  _
                    ByVal DetImporte As Double,  _
                    ByVal DetImpuestos As Double,  _
                    ByVal DetRetenciones As Double,  _
                    ByVal DetSubtotal As Double,  _
                    ByVal TotSubtotal As Double,  _
                    ByVal TotImpuestos As Double,  _
                    ByVal TotRetenciones As Double,  _
                    ByVal TotTotal As Double,  _
                    ByVal NombreEmpresa As String,  _
                    ByVal CiudadEmpresa As String,  _
                    ByVal DireccionEmpresa As String,  _
                    ByVal RfcEmpresa As String,  _
                    ByVal TelefonoEmpresa As String,  _
                    ByVal Autorizacion As String,  _
                    ByVal iEtiqueta As Integer) As dtPedidosSinInvRow
            Dim rowdtPedidosSinInvRow As dtPedidosSinInvRow = CType(Me.NewRow,dtPedidosSinInvRow)
            Dim columnValuesArray() As Object = New Object() {Id_Empresa, Id_Sucursal, Pedido, Tipo, Fecha, Proveedor, NomProveedor, Depto, Comprador, Concepto, DetSucursal, DetCtaConcepto, DetConcepto, DetSublibro, DetNomSublibro, DetImporte, DetImpuestos, DetRetenciones, DetSubtotal, TotSubtotal, TotImpuestos, TotRetenciones, TotTotal, NombreEmpresa, CiudadEmpresa, DireccionEmpresa, RfcEmpresa, TelefonoEmpresa, Autorizacion, iEtiqueta}
            rowdtPedidosSinInvRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtPedidosSinInvRow)
            Return rowdtPedidosSinInvRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtPedidosSinInvDataTable = CType(MyBase.Clone,dtPedidosSinInvDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtPedidosSinInvDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId_Empresa = MyBase.Columns("Id_Empresa")
            Me.columnId_Sucursal = MyBase.Columns("Id_Sucursal")
            Me.columnPedido = MyBase.Columns("Pedido")
            Me.columnTipo = MyBase.Columns("Tipo")
            Me.columnFecha = MyBase.Columns("Fecha")
            Me.columnProveedor = MyBase.Columns("Proveedor")
            Me.columnNomProveedor = MyBase.Columns("NomProveedor")
            Me.columnDepto = MyBase.Columns("Depto")
            Me.columnComprador = MyBase.Columns("Comprador")
            Me.columnConcepto = MyBase.Columns("Concepto")
            Me.columnDetSucursal = MyBase.Columns("DetSucursal")
            Me.columnDetCtaConcepto = MyBase.Columns("DetCtaConcepto")
            Me.columnDetConcepto = MyBase.Columns("DetConcepto")
            Me.columnDetSublibro = MyBase.Columns("DetSublibro")
            Me.columnDetNomSublibro = MyBase.Columns("DetNomSublibro")
            Me.columnDetImporte = MyBase.Columns("DetImporte")
            Me.columnDetImpuestos = MyBase.Columns("DetImpuestos")
            Me.columnDetRetenciones = MyBase.Columns("DetRetenciones")
            Me.columnDetSubtotal = MyBase.Columns("DetSubtotal")
            Me.columnTotSubtotal = MyBase.Columns("TotSubtotal")
            Me.columnTotImpuestos = MyBase.Columns("TotImpuestos")
            Me.columnTotRetenciones = MyBase.Columns("TotRetenciones")
            Me.columnTotTotal = MyBase.Columns("TotTotal")
            Me.columnNombreEmpresa = MyBase.Columns("NombreEmpresa")
            Me.columnCiudadEmpresa = MyBase.Columns("CiudadEmpresa")
            Me.columnDireccionEmpresa = MyBase.Columns("DireccionEmpresa")
            Me.columnRfcEmpresa = MyBase.Columns("RfcEmpresa")
            Me.columnTelefonoEmpresa = MyBase.Columns("TelefonoEmpresa")
            Me.columnAutorizacion = MyBase.Columns("Autorizacion")
            Me.columniEtiqueta = MyBase.Columns("iEtiqueta")
        End Sub
        
    End Class
    
End Class
