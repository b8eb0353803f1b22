Option Strict Off
Option Explicit On

Partial Public Class dsReportest
    Inherits Global.System.Data.DataSet
    
    Partial Public Class dtPedidosAlmacenRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NomProveedor() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.NomProveedorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomProveedor' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.NomProveedorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CentroGastos() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.CentroGastosColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CentroGastos' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.CentroGastosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Observ1() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.Observ1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Observ1' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.Observ1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Observ2() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.Observ2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Observ2' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.Observ2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Pedida() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.PedidaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Pedida' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.PedidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Articulo() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.ArticuloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Articulo' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.ArticuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NombreArticulo() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.NombreArticuloColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NombreArticulo' de la tabla 'dtPedidosAlmacen' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.NombreArticuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Costo() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.CostoColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Costo' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.CostoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Neto() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.NetoColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Neto' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.NetoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SubTotal() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.SubTotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'SubTotal' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.SubTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ImpIva() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.ImpIvaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ImpIva' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.ImpIvaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ImpIvaTotal() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.ImpIvaTotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ImpIvaTotal' de la tabla 'dtPedidosAlmacen' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.ImpIvaTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Descto() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.DesctoColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Descto' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.DesctoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Total() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.TotalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Total' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.TotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NombreEmpresa() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.NombreEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NombreEmpresa' de la tabla 'dtPedidosAlmacen' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.NombreEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CiudadEmpresa() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.CiudadEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CiudadEmpresa' de la tabla 'dtPedidosAlmacen' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.CiudadEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DireccionEmpresa() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.DireccionEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'DireccionEmpresa' de la tabla 'dtPedidosAlmacen' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.DireccionEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RfcEmpresa() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.RfcEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'RfcEmpresa' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.RfcEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TelefonoEmpresa() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.TelefonoEmpresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'TelefonoEmpresa' de la tabla 'dtPedidosAlmacen' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.TelefonoEmpresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Autorizacion() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.AutorizacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Autorizacion' de la tabla 'dtPedidosAlmacen' es DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.AutorizacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property iEtiqueta() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.iEtiquetaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'iEtiqueta' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.iEtiquetaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VOR() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.VORColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'VOR' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.VORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Gastos() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.GastosColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Gastos' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.GastosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GastosArt() As Double
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.GastosArtColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'GastosArt' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.GastosArtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ImporteSinGastos() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.ImporteSinGastosColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ImporteSinGastos' de la tabla 'dtPedidosAlmacen' es D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.ImporteSinGastosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NomFletero() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.NomFleteroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomFletero' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.NomFleteroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CodFletero() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.CodFleteroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'CodFletero' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.CodFleteroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Id_Cliente() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.Id_ClienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Id_Cliente' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.Id_ClienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NomCliente() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.NomClienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'NomCliente' de la tabla 'dtPedidosAlmacen' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.NomClienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Depto() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.DeptoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Depto' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.DeptoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Es_Articulo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.Es_ArticuloColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Es_Articulo' de la tabla 'dtPedidosAlmacen' es DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.Es_ArticuloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Caso() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.CasoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Caso' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.CasoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ServicioTaller() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.ServicioTallerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ServicioTaller' de la tabla 'dtPedidosAlmacen' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.ServicioTallerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Cotizacion() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.CotizacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cotizacion' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.CotizacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Direccion() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.DireccionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Direccion' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.DireccionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cpostal() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtPedidosAlmacen.cpostalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cpostal' de la tabla 'dtPedidosAlmacen' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtPedidosAlmacen.cpostalColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
