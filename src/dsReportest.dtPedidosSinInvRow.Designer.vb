Option Strict Off
Option Explicit On

Partial Public Class dsReportest
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtPedidosAlmacenRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCotizacionNull()
            Me(Me.tabledtPedidosAlmacen.CotizacionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDireccionNull() As Boolean
            Return Me.IsNull(Me.tabledtPedidosAlmacen.DireccionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDireccionNull()
            Me(Me.tabledtPedidosAlmacen.DireccionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IscpostalNull() As Boolean
            Return Me.IsNull(Me.tabledtPedidosAlmacen.cpostalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetcpostalNull()
            Me(Me.tabledtPedidosAlmacen.cpostalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRFCNull() As Boolean
            Return Me.IsNull(Me.tabledtPedidosAlmacen.RFCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRFCNull()
            Me(Me.tabledtPedidosAlmacen.RFCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNoExteriorNull() As Boolean
            Return Me.IsNull(Me.tabledtPedidosAlmacen.NoExteriorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNoExteriorNull()
            Me(Me.tabledtPedidosAlmacen.NoExteriorColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class dtPedidosSinInvRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtPedidosSinInv As dtPedidosSinInvDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtPedidosSinInv = CType(Me.Table,dtPedidosSinInvDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Id_Empresa As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.Id_EmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Id_Empresa' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.Id_EmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Id_Sucursal As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.Id_SucursalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Id_Sucursal' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.Id_SucursalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Pedido As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.PedidoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Pedido' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.PedidoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Tipo As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.TipoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Tipo' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.TipoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Fecha As Date
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.FechaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Fecha' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.FechaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Proveedor As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.ProveedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Proveedor' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.ProveedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NomProveedor As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.NomProveedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomProveedor' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.NomProveedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Depto As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DeptoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Depto' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DeptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Comprador As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.CompradorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Comprador' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.CompradorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Concepto As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.ConceptoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Concepto' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.ConceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DetSucursal As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DetSucursalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DetSucursal' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DetSucursalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DetCtaConcepto As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DetCtaConceptoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DetCtaConcepto' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DetCtaConceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DetConcepto As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DetConceptoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DetConcepto' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DetConceptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DetSublibro As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DetSublibroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DetSublibro' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DetSublibroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DetNomSublibro As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DetNomSublibroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DetNomSublibro' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DetNomSublibroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DetImporte As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DetImporteColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DetImporte' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DetImporteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DetImpuestos As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DetImpuestosColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DetImpuestos' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DetImpuestosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DetRetenciones As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DetRetencionesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DetRetenciones' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DetRetencionesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DetSubtotal As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DetSubtotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DetSubtotal' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DetSubtotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TotSubtotal As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.TotSubtotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotSubtotal' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.TotSubtotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TotImpuestos As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.TotImpuestosColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotImpuestos' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.TotImpuestosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TotRetenciones As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.TotRetencionesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotRetenciones' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.TotRetencionesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TotTotal As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.TotTotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TotTotal' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.TotTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NombreEmpresa As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.NombreEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NombreEmpresa' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.NombreEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CiudadEmpresa As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.CiudadEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CiudadEmpresa' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.CiudadEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DireccionEmpresa As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.DireccionEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DireccionEmpresa' de la tabla 'dtPedidosSinInv' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.DireccionEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RfcEmpresa As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.RfcEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RfcEmpresa' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.RfcEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TelefonoEmpresa As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.TelefonoEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TelefonoEmpresa' de la tabla 'dtPedidosSinInv' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.TelefonoEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Autorizacion As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.AutorizacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Autorizacion' de la tabla 'dtPedidosSinInv' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.AutorizacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property iEtiqueta As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosSinInv.iEtiquetaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'iEtiqueta' de la tabla 'dtPedidosSinInv' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosSinInv.iEtiquetaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsId_EmpresaNull() As Boolean
            Return Me.IsNull(Me.tabledtPedidosSinInv.Id_EmpresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetId_EmpresaNull()
            Me(Me.tabledtPedidosSinInv.Id_EmpresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsId_SucursalNull() As Boolean
            Return Me.IsNull(Me.tabledtPedidosSinInv.Id_SucursalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetId_SucursalNull()
            Me(Me.tabledtPedidosSinInv.Id_SucursalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPedidoNull() As Boolean
            Return Me.IsNull(Me.tabledtPedidosSinInv.PedidoColumn)
        End Function
        
    End Class
    
End Class
