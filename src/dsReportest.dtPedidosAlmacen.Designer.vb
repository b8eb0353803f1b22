Partial Public Class dsReportest
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtPedidosAlmacenDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtPedidosAlmacenRow)
        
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property VORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GastosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGastos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GastosArtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGastosArt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ImporteSinGastosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImporteSinGastos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NomFleteroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomFletero
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CodFleteroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodFletero
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Id_ClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId_Cliente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NomClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomCliente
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
        Public ReadOnly Property Es_ArticuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEs_Articulo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CasoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ServicioTallerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServicioTaller
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CotizacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCotizacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DireccionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDireccion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property cpostalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncpostal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RFCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRFC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NoExteriorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNoExterior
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtPedidosAlmacenRow
            Get
                Return CType(Me.Rows(index),dtPedidosAlmacenRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event dtPedidosAlmacenRowChanging As dtPedidosAlmacenRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event dtPedidosAlmacenRowChanged As dtPedidosAlmacenRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event dtPedidosAlmacenRowDeleting As dtPedidosAlmacenRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event dtPedidosAlmacenRowDeleted As dtPedidosAlmacenRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AdddtPedidosAlmacenRow(ByVal row As dtPedidosAlmacenRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AdddtPedidosAlmacenRow( _
                    ByVal Id_Empresa As String,  _
                    ByVal Id_Sucursal As String,  _
                    ByVal LimiteCompras As String,  _
                    ByVal Pedido As String,  _
                    ByVal Fecha As Date,  _
                    ByVal Solicita As String,  _
                    ByVal Comprador As String,  _
                    ByVal Proveedor As String,  _
                    ByVal NomProveedor As String,  _
                    ByVal CentroGastos As String,  _
                    ByVal Observ1 As String,  _
                    ByVal Observ2 As String,  _
                    ByVal Pedida As Double,  _
                    ByVal Articulo As String,  _
                    ByVal NombreArticulo As String,  _
                    ByVal Costo As Double,  _
                    ByVal Neto As Double,  _
                    ByVal SubTotal As Double,  _
                    ByVal ImpIva As Double,  _
                    ByVal ImpIvaTotal As Double,  _
                    ByVal Descto As Double,  _
                    ByVal Total As Double,  _
                    ByVal NombreEmpresa As String,  _
                    ByVal CiudadEmpresa As String,  _
                    ByVal DireccionEmpresa As String,  _
                    ByVal RfcEmpresa As String,  _
                    ByVal TelefonoEmpresa As String,  _
                    ByVal Autorizacion As String,  _
                    ByVal iEtiqueta As Integer,  _
                    ByVal VOR As Double,  _
                    ByVal Gastos As Double,  _
                    ByVal GastosArt As Double,  _
                    ByVal ImporteSinGastos As String,  _
                    ByVal NomFletero As String,  _
                    ByVal CodFletero As String,  _
                    ByVal Id_Cliente As String,  _
                    ByVal NomCliente As String,  _
                    ByVal Depto As String,  _
                    ByVal Es_Articulo As Integer,  _
                    ByVal Caso As String,  _
                    ByVal ServicioTaller As String,  _
                    ByVal Cotizacion As String,  _
                    ByVal Direccion As String,  _
                    ByVal cpostal As String,  _
                    ByVal RFC As String,  _
                    ByVal NoExterior As String) As dtPedidosAlmacenRow
            Dim rowdtPedidosAlmacenRow As dtPedidosAlmacenRow = CType(Me.NewRow,dtPedidosAlmacenRow)
            Dim columnValuesArray() As Object = New Object() {Id_Empresa, Id_Sucursal, LimiteCompras, Pedido, Fecha, Solicita, Comprador, Proveedor, NomProveedor, CentroGastos, Observ1, Observ2, Pedida, Articulo, NombreArticulo, Costo, Neto, SubTotal, ImpIva, ImpIvaTotal, Descto, Total, NombreEmpresa, CiudadEmpresa, DireccionEmpresa, RfcEmpresa, TelefonoEmpresa, Autorizacion, iEtiqueta, VOR, Gastos, GastosArt, ImporteSinGastos, NomFletero, CodFletero, Id_Cliente, NomCliente, Depto, Es_Articulo, Caso, ServicioTaller, Cotizacion, Direccion, cpostal, RFC, NoExterior}
            rowdtPedidosAlmacenRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtPedidosAlmacenRow)
            Return rowdtPedidosAlmacenRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtPedidosAlmacenDataTable = CType(MyBase.Clone,dtPedidosAlmacenDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtPedidosAlmacenDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId_Empresa = MyBase.Columns("Id_Empresa")
            Me.columnId_Sucursal = MyBase.Columns("Id_Sucursal")
            Me.columnLimiteCompras = MyBase.Columns("LimiteCompras")
            Me.columnPedido = MyBase.Columns("Pedido")
            Me.columnFecha = MyBase.Columns("Fecha")
            Me.columnSolicita = MyBase.Columns("Solicita")
            Me.columnComprador = MyBase.Columns("Comprador")
            Me.columnProveedor = MyBase.Columns("Proveedor")
            Me.columnNomProveedor = MyBase.Columns("NomProveedor")
            Me.columnCentroGastos = MyBase.Columns("CentroGastos")
            Me.columnObserv1 = MyBase.Columns("Observ1")
            Me.columnObserv2 = MyBase.Columns("Observ2")
            Me.columnPedida = MyBase.Columns("Pedida")
            Me.columnArticulo = MyBase.Columns("Articulo")
            Me.columnNombreArticulo = MyBase.Columns("NombreArticulo")
            Me.columnCosto = MyBase.Columns("Costo")
            Me.columnNeto = MyBase.Columns("Neto")
            Me.columnSubTotal = MyBase.Columns("SubTotal")
            Me.columnImpIva = MyBase.Columns("ImpIva")
            Me.columnImpIvaTotal = MyBase.Columns("ImpIvaTotal")
            Me.columnDescto = MyBase.Columns("Descto")
            Me.columnTotal = MyBase.Columns("Total")
            Me.columnNombreEmpresa = MyBase.Columns("NombreEmpresa")
            Me.columnCiudadEmpresa = MyBase.Columns("CiudadEmpresa")
            Me.columnDireccionEmpresa = MyBase.Columns("DireccionEmpresa")
            Me.columnRfcEmpresa = MyBase.Columns("RfcEmpresa")
            Me.columnTelefonoEmpresa = MyBase.Columns("TelefonoEmpresa")
            Me.columnAutorizacion = MyBase.Columns("Autorizacion")
            Me.columniEtiqueta = MyBase.Columns("iEtiqueta")
            Me.columnVOR = MyBase.Columns("VOR")
            Me.columnGastos = MyBase.Columns("Gastos")
            Me.columnGastosArt = MyBase.Columns("GastosArt")
            Me.columnImporteSinGastos = MyBase.Columns("ImporteSinGastos")
            Me.columnNomFletero = MyBase.Columns("NomFletero")
            Me.columnCodFletero = MyBase.Columns("CodFletero")
            Me.columnId_Cliente = MyBase.Columns("Id_Cliente")
            Me.columnNomCliente = MyBase.Columns("NomCliente")
            Me.columnDepto = MyBase.Columns("Depto")
            Me.columnEs_Articulo = MyBase.Columns("Es_Articulo")
            Me.columnCaso = MyBase.Columns("Caso")
            Me.columnServicioTaller = MyBase.Columns("ServicioTaller")
            Me.columnCotizacion = MyBase.Columns("Cotizacion")
            Me.columnDireccion = MyBase.Columns("Direccion")
            Me.columncpostal = MyBase.Columns("cpostal")
            Me.columnRFC = MyBase.Columns("RFC")
            Me.columnNoExterior = MyBase.Columns("NoExterior")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId_Empresa = New Global.System.Data.DataColumn("Id_Empresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId_Empresa)
            Me.columnId_Sucursal = New Global.System.Data.DataColumn("Id_Sucursal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId_Sucursal)
            Me.columnLimiteCompras = New Global.System.Data.DataColumn("LimiteCompras", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLimiteCompras)
            Me.columnPedido = New Global.System.Data.DataColumn("Pedido", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPedido)
            Me.columnFecha = New Global.System.Data.DataColumn("Fecha", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha)
            Me.columnSolicita = New Global.System.Data.DataColumn("Solicita", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSolicita)
            Me.columnComprador = New Global.System.Data.DataColumn("Comprador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComprador)
            Me.columnProveedor = New Global.System.Data.DataColumn("Proveedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProveedor)
            Me.columnNomProveedor = New Global.System.Data.DataColumn("NomProveedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomProveedor)
            Me.columnCentroGastos = New Global.System.Data.DataColumn("CentroGastos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCentroGastos)
            Me.columnObserv1 = New Global.System.Data.DataColumn("Observ1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObserv1)
            Me.columnObserv2 = New Global.System.Data.DataColumn("Observ2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObserv2)
            Me.columnPedida = New Global.System.Data.DataColumn("Pedida", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPedida)
            Me.columnArticulo = New Global.System.Data.DataColumn("Articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArticulo)
            Me.columnNombreArticulo = New Global.System.Data.DataColumn("NombreArticulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombreArticulo)
            Me.columnCosto = New Global.System.Data.DataColumn("Costo", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCosto)
            Me.columnNeto = New Global.System.Data.DataColumn("Neto", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNeto)
            Me.columnSubTotal = New Global.System.Data.DataColumn("SubTotal", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubTotal)
            Me.columnImpIva = New Global.System.Data.DataColumn("ImpIva", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImpIva)
            Me.columnImpIvaTotal = New Global.System.Data.DataColumn("ImpIvaTotal", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImpIvaTotal)
            Me.columnDescto = New Global.System.Data.DataColumn("Descto", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescto)
            Me.columnTotal = New Global.System.Data.DataColumn("Total", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal)
            Me.columnNombreEmpresa = New Global.System.Data.DataColumn("NombreEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombreEmpresa)
            Me.columnCiudadEmpresa = New Global.System.Data.DataColumn("CiudadEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCiudadEmpresa)
            Me.columnDireccionEmpresa = New Global.System.Data.DataColumn("DireccionEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDireccionEmpresa)
            Me.columnRfcEmpresa = New Global.System.Data.DataColumn("RfcEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRfcEmpresa)
            Me.columnTelefonoEmpresa = New Global.System.Data.DataColumn("TelefonoEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelefonoEmpresa)
            Me.columnAutorizacion = New Global.System.Data.DataColumn("Autorizacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutorizacion)
            Me.columniEtiqueta = New Global.System.Data.DataColumn("iEtiqueta", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columniEtiqueta)
            Me.columnVOR = New Global.System.Data.DataColumn("VOR", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVOR)
            Me.columnGastos = New Global.System.Data.DataColumn("Gastos", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGastos)
            Me.columnGastosArt = New Global.System.Data.DataColumn("GastosArt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGastosArt)
            Me.columnImporteSinGastos = New Global.System.Data.DataColumn("ImporteSinGastos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImporteSinGastos)
            Me.columnNomFletero = New Global.System.Data.DataColumn("NomFletero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomFletero)
            Me.columnCodFletero = New Global.System.Data.DataColumn("CodFletero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodFletero)
            Me.columnId_Cliente = New Global.System.Data.DataColumn("Id_Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId_Cliente)
            Me.columnNomCliente = New Global.System.Data.DataColumn("NomCliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomCliente)
            Me.columnDepto = New Global.System.Data.DataColumn("Depto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepto)
            Me.columnEs_Articulo = New Global.System.Data.DataColumn("Es_Articulo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEs_Articulo)
            Me.columnCaso = New Global.System.Data.DataColumn("Caso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaso)
            Me.columnServicioTaller = New Global.System.Data.DataColumn("ServicioTaller", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServicioTaller)
            Me.columnCotizacion = New Global.System.Data.DataColumn("Cotizacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCotizacion)
            Me.columnDireccion = New Global.System.Data.DataColumn("Direccion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDireccion)
            Me.columncpostal = New Global.System.Data.DataColumn("cpostal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncpostal)
            Me.columnRFC = New Global.System.Data.DataColumn("RFC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRFC)
            Me.columnNoExterior = New Global.System.Data.DataColumn("NoExterior", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoExterior)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewdtPedidosAlmacenRow() As dtPedidosAlmacenRow
            Return CType(Me.NewRow,dtPedidosAlmacenRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtPedidosAlmacenRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtPedidosAlmacenRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtPedidosAlmacenRowChangedEvent) Is Nothing) Then
                RaiseEvent dtPedidosAlmacenRowChanged(Me, New dtPedidosAlmacenRowChangeEvent(CType(e.Row,dtPedidosAlmacenRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtPedidosAlmacenRowChangingEvent) Is Nothing) Then
                RaiseEvent dtPedidosAlmacenRowChanging(Me, New dtPedidosAlmacenRowChangeEvent(CType(e.Row,dtPedidosAlmacenRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
