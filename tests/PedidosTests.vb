Imports System.Data.SqlClient
Imports System.IO
Imports misaNix
Imports OfficeOpenXml
Imports XlApp = Microsoft.Office.Interop.Excel.Application

''' <summary>
''' Presupuesto de gastos y ordenes de compra de nomina desde el menu de
''' OPERACIONES, contra la base sembrada.
''' </summary>
<Collection("Programa")>
Public Class PedidosTests
    Implements IDisposable

    ''' <summary>
    ''' Reaches the project's default form instances; each form type has one shared instance, so
    ''' every test that calls Abrir works with the same login and main window objects.
    ''' </summary>
    Private Shared ReadOnly Property Formas As misaNix.My.MyProject.MyForms
        Get
            Return misaNix.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Dialogos que la prueba contesto: ShowDialog los deja ocultos y se liberan al terminar, no en el finalizador.</summary>
    Private Shared ReadOnly Dialogos As New List(Of Form)

    ''' <summary>
    ''' Field initializers run before the constructor body, so this captures the culture in effect
    ''' before the switch to es-MX; Dispose puts it back.
    ''' </summary>
    Private ReadOnly Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    ''' <summary>El programa corre en equipos con la cultura de Mexico (fechas dd/MM/yyyy).</summary>
    Public Sub New(servidor As ServidorPrograma)
        ' Runs before any form is opened, so the database behind the seeded rows is reachable when
        ' Abrir logs in.
        servidor.Conectar()
        ' Also fixes number formatting, which the string assertions depend on, e.g. "1,060.00"
        ' with a comma group separator and a period decimal.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
    End Sub

    ''' <summary>Corre el manejador de evento privado de la forma (un clic en la celda de un grid).</summary>
    Private Shared Sub Manejador(f As Object, nombre As String, ParamArray args() As Object)
        ' Looks the handler up by name on the runtime type, including private members, and calls
        ' it directly. This is needed because setting values in code does not raise clicks or
        ' focus events. An overloaded name would make GetMethod throw, and a missing one gives
        ' Nothing and a NullReferenceException. Exceptions from the handler itself arrive wrapped
        ' in a TargetInvocationException.
        f.GetType().GetMethod(nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(f, args)
    End Sub

    ''' <summary>
    ''' Every control lookup in this class goes through this one line to Contestador.Control, so the
    ''' type argument fixes the kind of control the caller gets back.
    ''' </summary>
    Private Shared Function C(Of T)(f As Object, nombre As String) As T
        Return Contestador.Control(Of T)(f, nombre)
    End Function

    ''' <summary>Entra como admin y abre la pantalla de su renglon del menu OPERACIONES.</summary>
    Private Shared Function Abrir(Of T As Form)(forma As String) As T
        ' Logs in again on every call. This keeps each test free of whatever state an earlier test
        ' left in the session.
        Dim login = Formas.frmLogin
        login.Show()
        login.txtUsuario.Text = "admin"
        login.txtPassword.Text = "admin"
        ' Clicks the private accept button, which opens the main MDI window used on the next line.
        C(Of Button)(login, "cmdAceptar").PerformClick()
        Dim mdi = Formas.MdiPrincipal
        ' Opens the OPERACIONES submenu so that its panel holds the buttons searched on the next
        ' line.
        C(Of Button)(mdi, "btnOperaciones").PerformClick()
        ' Controls(forma) finds the submenu button by its Name. If no button has that name, the
        ' result is Nothing and PerformClick throws.
        CType(C(Of Panel)(mdi, "panelOperacionesSubMenu").Controls(forma), Button).PerformClick()
        ' The main window keeps the opened form in the selected tab's Tag. If the form there is
        ' not of type T, the cast throws InvalidCastException.
        Dim f = CType(C(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
        ' Lets queued window messages run so that the form's load-time work finishes before the
        ' test reads its grids.
        Application.DoEvents()
        Return f
    End Function

    Private Shared ReadOnly Property Empleado1 As String
        Get
            ' Re-queries the seeded employee '000001' on every access and returns its internal id
            ' as text. Grid cells and SQL parameters are compared against that text.
            Return CStr(LoginTests.Escalar("SELECT Id_Empleado FROM Nom_Empleados WHERE s_Empleado = '000001'"))
        End Get
    End Property

    <Fact>
    Public Sub ElPresupuestoPorEmpleadoMuestraSusClavesYElDetalleDeUnaConSusTotales()
        Using cc = New Contestador().Al("Error", Sub(m)
                                                      Console.WriteLine(Contestador.TextoDe(m))
                                                      m.DialogResult = DialogResult.OK
                                                  End Sub)
            Dim f = Abrir(Of frmCargaPrespuestosGts)("frmCargaPrespuestosGts")
            Dim filtros = C(Of DataGridView)(f, "dgv_Filtros")
            ' The employee list fills when the form loads, so the first filter row must already
            ' hold the seeded employee before any click.
            Assert.Equal(Empleado1, CStr(filtros.Rows(0).Cells(0).Value))
            Assert.IsType(Of DataGridViewButtonColumn)(filtros.Columns(1))
            Dim detalle = C(Of DataGridView)(f, "dgv_detalle")
            ' DataGridViewCellEventArgs takes the column first and the row second, so (0, 0)
            ' double-clicks the key cell of the first employee and loads that employee's detail.
            Manejador(f, "dgv_Filtros_CellDoubleClick", filtros, New DataGridViewCellEventArgs(0, 0))
            Assert.Equal(30, detalle.Columns.Count)
            Assert.Equal(2, detalle.Rows.Count)
            Dim totales = C(Of DataGridView)(f, "dgv_totales")
            Assert.Equal(1500D, CDec(totales.Rows(0).Cells(0).Value))
            ' Column 12 of the totals row holds 18000, which is twelve times the 1500 in column 0.
            Assert.Equal(18000D, CDec(totales.Rows(0).Cells(12).Value))
            ' Joining the recorded texts means a failure shows every unexpected message instead of
            ' only a count.
            Assert.Equal("", String.Join(Environment.NewLine, cc.Mensajes))
        End Using
    End Sub

    <Fact>
    Public Sub LosImportesEditadosYAutorizadosDeUnaSucursalSeAplicanYLoAutorizadoYaNoCambia()
        ' Prompts are answered in the order the save raises them: the confirmation to apply is
        ' answered Yes, and the success notice OK.
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("aplicar los cambios", DialogResult.Yes).MsgBox("exitosamente", DialogResult.OK)
            Dim f = Abrir(Of frmCargaPrespuestosGts)("frmCargaPrespuestosGts")
            ' Switches the filter list from employees to branches, which is why the first key is
            ' "01" on the next line.
            C(Of Button)(f, "btn_sucursal").PerformClick()
            Dim filtros = C(Of DataGridView)(f, "dgv_Filtros")
            Assert.Equal("01", CStr(filtros.Rows(0).Cells(0).Value))
            Manejador(f, "dgv_Filtros_CellDoubleClick", filtros, New DataGridViewCellEventArgs(0, 0))
            Dim detalle = C(Of DataGridView)(f, "dgv_detalle")
            Assert.Equal(17, detalle.Columns.Count)
            ' Column 4 of the first detail row is the value the test expects to find later in
            ' Enero_Importe.
            detalle.Rows(0).Cells(4).Value = 3500D
            ' Marks every detail row before review. Only marked rows are expected to be applied
            ' and authorized.
            C(Of Button)(f, "btn_selAll").PerformClick()
            C(Of Button)(f, "CmdRevisar").PerformClick()
            ' Two recorded texts: the apply confirmation and the success notice.
            Assert.Equal(2, cc.Mensajes.Count)
            Dim sql = "SELECT CAST(Enero_Importe AS INT) FROM gto.PresupuestoGastos WHERE Agrupacion = 'Sucursal' AND Para = '01' AND Autorizacion = 1"
            Assert.Equal(3500, CInt(LoginTests.Escalar(sql)))
            ' Ya autorizado: otra carga del mismo renglon no lo cambia
            Manejador(f, "dgv_Filtros_CellDoubleClick", filtros, New DataGridViewCellEventArgs(0, 0))
            detalle.Rows(0).Cells(4).Value = 1D
            C(Of Button)(f, "CmdRevisar").PerformClick()
            Assert.Equal(3500, CInt(LoginTests.Escalar(sql)))
        End Using
    End Sub

    <Fact>
    Public Sub LosLitrosMensualesDeUnEmpleadoSeGuardanYSeVenEnLaLista()
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK)
            ' The litres dialog is modal, so it is filled from this callback while it is open. It
            ' is added to Dialogos for disposal afterwards.
            cc.Al("FrmLitrosPrespuestosGts", Sub(d)
                                                 Dialogos.Add(d)
                                                 Dim g = C(Of DataGridView)(d, "dgv_prorrateos")
                                                 g.Rows(0).Cells(1).Value = 150D
                                                 g.Rows(11).Cells(1).Value = 50D
                                                 C(Of Button)(d, "cmdImportar").PerformClick()
                                             End Sub)
            Dim f = Abrir(Of frmCargaPrespuestosGts)("frmCargaPrespuestosGts")
            Dim filtros = C(Of DataGridView)(f, "dgv_Filtros")
            ' Column 1 is the button column checked in the first test, and clicking its content
            ' opens the litres dialog for the employee in row 0.
            Manejador(f, "dgv_Filtros_CellContentClick", filtros, New DataGridViewCellEventArgs(1, 0))
            Assert.Equal(150D, CDec(LoginTests.Escalar("SELECT Litros FROM gto.LitrosPresupuesto WHERE Empleado = @p0 AND Mes = 1", Empleado1)))
            ' The list refreshes after import, and the button cell shows the total litres: 150 +
            ' 50 = 200.
            Assert.Equal(200D, CDec(C(Of DataGridView)(f, "dgv_Filtros").Rows(0).Cells(1).Value))
            Assert.Empty(cc.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub ElDetalleDelPresupuestoSeExportaAExcel()
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of frmCargaPrespuestosGts)("frmCargaPrespuestosGts")
            Manejador(f, "dgv_Filtros_CellDoubleClick", C(Of DataGridView)(f, "dgv_Filtros"), New DataGridViewCellEventArgs(0, 0))
            ' Comparing the saved path before and after the click proves that the export wrote a
            ' new workbook rather than reusing an old one.
            Dim antes = XlApp.LastSavedPath
            C(Of Button)(f, "Button1").PerformClick()
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Dim hoja = ExportarYReportesTests.Renglones(XlApp.LastSavedPath, Nothing)
            ' At least one sheet row must carry both the expense account and the seeded employee's
            ' name.
            Assert.Contains(hoja, Function(r) r.Contains("6100.01.01") AndAlso r.Contains("JUAN PEREZ LOPEZ"))
            Assert.Empty(cc.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub ElPresupuestoSeCargaDesdeUnArchivoDeExcel()
        ' A GUID in "N" format, 32 hex digits with no dashes, keeps each run's workbook name
        ' unique in the shared temp folder.
        Dim archivo = Path.Combine(Path.GetTempPath(), "presupuesto_" & Guid.NewGuid().ToString("N") & ".xlsx")
        ' Uses employee '000002' so the import targets a different row than the tests built on the
        ' first employee.
        Dim empleado2 = CStr(LoginTests.Escalar("SELECT Id_Empleado FROM Nom_Empleados WHERE s_Empleado = @p0", "000002"))
        Using p As New ExcelPackage(New FileInfo(archivo))
            Dim h = p.Workbook.Worksheets.Add("Presupuesto")
            h.Cells(1, 1).Value = "Empleado" : h.Cells(1, 2).Value = "Concepto"
            h.Cells(2, 1).Value = empleado2 : h.Cells(2, 2).Value = "6100.01.01"
            For mes = 1 To 12
                h.Cells(2, mes + 2).Value = mes * 100
            Next
            p.Save()
        End Using
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("renglones cargados", DialogResult.OK)
            ' The import dialog is modal. It is handed the path of the workbook written above and
            ' told to load it.
            cc.Al("FrmImporteExcelGastos", Sub(d)
                                               Dialogos.Add(d)
                                               C(Of TextBox)(d, "txtArchivo").Text = archivo
                                               C(Of Button)(d, "btnCargar").PerformClick()
                                           End Sub)
            Dim f = Abrir(Of frmCargaPrespuestosGts)("frmCargaPrespuestosGts")
            C(Of Button)(f, "btn_Importar").PerformClick()
            Assert.Equal(1200D, CDec(LoginTests.Escalar("SELECT Diciembre_Importe FROM gto.PresupuestoGastos WHERE Agrupacion = 'Empleado' AND Para = @p0 AND Subcuenta = '6100.01.01'", empleado2)))
            ' After the import, the filter list must be refreshed to include the newly loaded
            ' employee.
            Assert.Contains(C(Of DataGridView)(f, "dgv_Filtros").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = empleado2)
            ' Only the "renglones cargados" notice is expected. Any error box would make the count
            ' two.
            Assert.Single(cc.Mensajes)
        End Using
        File.Delete(archivo)
    End Sub

    ''' <summary>Escoge el primer renglon del selector (frmSel*), consultando si aun no hay renglones, y lo acepta.</summary>
    Private Shared Sub Escoger(f As Form)
        ' Registered first so the selector is disposed in Dispose even when a later step throws.
        Dialogos.Add(f)
        Try
            Dim g = C(Of DataGridView)(f, "Grid")
            ' Some selectors open empty and only query on refresh, so the grid is filled before
            ' the first row is taken.
            If g.Rows.Count = 0 Then C(Of Button)(f, "cmdRefrescar").PerformClick()
            g.CurrentCell = g.Rows(0).Cells(0)
            ' Setting CurrentCell does not run the form's content-click logic, so the handler is
            ' called directly to record the chosen row.
            Manejador(f, "Grid_CellContentClick", g, New DataGridViewCellEventArgs(0, 0))
            C(Of Button)(f, "cmdAceptar").PerformClick()
        Catch ex As Exception
            ' A failing selector is logged and closed so that the modal loop returns. The calling
            ' test then fails on its own assertion instead of hanging.
            Console.WriteLine(f.Name & " [" & f.Text & "]: " & ex.ToString())
            f.Close()
        End Try
    End Sub

    ''' <summary>Orden nueva desde el indice: proveedor, departamento y concepto; la deja creada en captura.</summary>
    Private Shared Function NuevaOrden(cc As Contestador) As frmPedidosSinInvRH
        cc.MsgBox("creado correctamente", DialogResult.OK)
        Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
        C(Of Button)(f, "CmdNuevo").PerformClick()
        C(Of ComboBox)(f, "cboSuc").Text = "01"
        C(Of TextBox)(f, "TxtCodProveedor").Text = "100"
        ' Typing the supplier code in code does not fire LostFocus, so the handler is run by hand
        ' to load the supplier's data.
        Manejador(f, "TxtCodProveedor_LostFocus", Nothing, EventArgs.Empty)
        C(Of ComboBox)(f, "CmbDepartamento").Text = "RECURSOS HUMANOS"
        C(Of TextBox)(f, "TxtConcepto").Text = "NOMINA SEMANA 1"
        ' Accepting the header creates the order in Captura, fills TxtPedido, and leaves the form
        ' open for detail entry.
        C(Of Button)(f, "CmdAceptar").PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub UnaOrdenNuevaConGastoDeEmpleadoEImpuestoGuardaSusRenglonesYTotales()
        Using cc = New Contestador().Al("Error", Sub(m)
                                                      Console.WriteLine(Contestador.TextoDe(m))
                                                      m.DialogResult = DialogResult.OK
                                                  End Sub)
            Dim f = NuevaOrden(cc)
            Dim pedido = C(Of TextBox)(f, "TxtPedido").Text
            Assert.Equal("100", C(Of TextBox)(f, "TxtCodProveedor").Text)
            ' The header must already exist in the database after NuevaOrden, before any detail is
            ' added.
            Assert.Equal("Captura", CStr(LoginTests.Escalar("SELECT Estatus FROM Pedidos WHERE Pedido = @p0", pedido)))
            cc.MsgBox("modificar el pedido", DialogResult.Yes).MsgBox("ha sido modificado", DialogResult.OK)
            Assert.Equal("NOMINA EMPLEADOS", C(Of TextBox)(f, "TxtNomProveedor").Text)
            ' Supplier 100 turns on the sub-ledger option, which is what lets an employee be tied
            ' to the expense row below.
            Assert.True(C(Of CheckBox)(f, "chkSublibro").Checked)
            C(Of TextBox)(f, "txt_Id_Empleado").Text = Empleado1
            C(Of TextBox)(f, "txtNomEmpleado").Text = "JUAN PEREZ LOPEZ"
            C(Of TextBox)(f, "txtCtaCtbEmpleado").Text = "1130.01.000001"
            C(Of TextBox)(f, "TxtCtactb_Concepto").Text = "6100.01.01.000001"
            C(Of TextBox)(f, "txtConceptoDetalle").Text = "SUELDOS Y SALARIOS"
            C(Of TextBox)(f, "txtImporte").Text = "1000"
            C(Of CheckBox)(f, "chk_Apl_Ret").Checked = True
            C(Of Button)(f, "cmdAgregarDet").PerformClick()
            C(Of TextBox)(f, "txt_CtactbImpuesto").Text = "1180.01"
            C(Of TextBox)(f, "txtConceptoImpuesto").Text = "IVA ACREDITABLE 16%"
            C(Of TextBox)(f, "txt_PorcImp").Text = "16"
            C(Of Button)(f, "btnAdd").PerformClick()
            ' Switches the tax input to retentions, so the next 10% entry is withheld rather than
            ' added.
            C(Of RadioButton)(f, "rbtnRetenciones").Checked = True
            C(Of TextBox)(f, "txt_CtactbImpuesto").Text = "2160.01"
            C(Of TextBox)(f, "txtConceptoImpuesto").Text = "RETENCION ISR 10%"
            C(Of TextBox)(f, "txt_PorcImp").Text = "10"
            C(Of Button)(f, "btnAdd").PerformClick()
            ' 1000 + 16% (160) − 10% (100) = 1060, shown with es-MX grouping.
            Assert.Equal("1,060.00", C(Of TextBox)(f, "TxtTotal").Text)
            C(Of Button)(f, "CmdAceptar").PerformClick()
            ' Only error texts are checked, because the "created" and "modified" notices are
            ' expected.
            Assert.Equal("", String.Join(Environment.NewLine, cc.Mensajes.Where(Function(m) m.Contains("Error"))))
            Using cmd As New SqlCommand("SELECT Renglon, ctactb_concepto, Sublibro, Costo, Impuestos, Retenciones, CostoNeto FROM PedidoServicios WHERE Pedido = @p0", Conexiones.Glb_cnnServer())
                cmd.Parameters.AddWithValue("@p0", pedido)
                Using r = cmd.ExecuteReader()
                    Assert.True(r.Read())
                    Assert.Equal({"1", "6100.01.01.000001", Empleado1}, {CStr(r(0)), CStr(r(1)), CStr(r(2))})
                    ' Cost 1000, taxes 160, retentions 100, and net 1000 + 160 − 100 = 1060.
                    Assert.Equal({1000D, 160D, 100D, 1060D}, {CDec(r(3)), CDec(r(4)), CDec(r(5)), CDec(r(6))})
                    Assert.False(r.Read())
                End Using
            End Using
            Assert.Equal(1060D, CDec(LoginTests.Escalar("SELECT Total FROM Pedidos WHERE Pedido = @p0", pedido)))
            ' The header keeps the withheld amount apart from the total, so Impuestos_Ret equals
            ' the 100 retention.
            Assert.Equal(100D, CDec(LoginTests.Escalar("SELECT Impuestos_Ret FROM Pedidos WHERE Pedido = @p0", pedido)))
            Assert.Equal("RECURSOS HUMANOS", CStr(LoginTests.Escalar("SELECT Depto FROM Pedidos WHERE Pedido = @p0", pedido)))
            Assert.Equal("1180.01", CStr(LoginTests.Escalar("SELECT ctactb_Imp FROM pedidosimpuestos WHERE Pedido = @p0 AND Tipo_Imp = 'A'", pedido)))
            ' After saving, the index grid must list the new order.
            Assert.Contains(C(Of DataGridView)(f, "Grid").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColPedido").Value) = pedido)
        End Using
    End Sub

    ''' <summary>Una orden de nomina con un renglon de gasto de JUAN (1000 + IVA), en el estatus dado.</summary>
    Private Shared Function Orden(pedido As String, estatus As String, autorizado As String) As String
        ' One batch seeds the header, one detail row and one tax row. The parameters are @p0
        ' order, @p1 status, @p2 authorization (written to both TempAutorizado and Confirmo), @p3
        ' today, and @p4 the first employee. The amounts are consistent: subtotal 1000 + taxes 160
        ' = total 1160, with no retentions. Each calling test passes its own order key, so seeded
        ' orders do not overlap.
        LoginTests.Ejecutar("INSERT INTO Pedidos (Id_Empresa, Id_Sucursal, Pedido, Tipo, Fecha, Proveedor, Estatus, Observ1, Formato, Moneda, TempAccion, TempAutorizado, Confirmo, " &
                            "Depto, Articulos, Cantidad, Subtotal, Impuestos, Impuestos_Ret, Total, EstatusImp, CentroGastos) " &
                            "VALUES ('01', '01', @p0, 'NOMINA', @p3, '100', @p1, 'NOMINA QUINCENA', 'ORDEN', 'PESOS', '', @p2, @p2, 'RECURSOS HUMANOS', 1, 1, 1000, 160, 0, 1160, 'NO', 'GENERAL'); " &
                            "INSERT INTO PedidoServicios (Id_Empresa, Pedido, Renglon, Concepto, ctactb_concepto, Id_Sucursal, Depto, Costo, CostoNeto, Impuestos, Retenciones, Sublibro, ctactb_Sublibro, Nombre_Sublibro, Aplica_Imp, Aplica_Ret) " &
                            "VALUES ('01', @p0, 1, 'SUELDOS Y SALARIOS', '6100.01.01.000001', '01', 'RECURSOS HUMANOS', 1000, 1160, 160, 0, @p4, '1130.01.000001', 'JUAN PEREZ LOPEZ', 'S', 'N'); " &
                            "INSERT INTO pedidosimpuestos (Pedido, ctactb_Imp, Tipo_Imp, Concepto, Porc_Imp) VALUES (@p0, '1180.01', 'A', 'IVA ACREDITABLE 16%', 16)",
                            pedido, estatus, autorizado, Date.Today, Empleado1)
        ' Returns the key it was given, so callers can write Dim x = Orden("T-..", ...) and use x
        ' afterwards.
        Return pedido
    End Function

    ''' <summary>Refresca el indice y se pone en el renglon de la orden.</summary>
    Private Shared Function EnIndice(f As frmPedidosSinInvRH, pedido As String) As DataGridView
        ' The refresh button belongs to the index tab, so that tab is selected before clicking.
        C(Of TabControl)(f, "SSTab").SelectedTab = C(Of TabPage)(f, "TabIndice")
        C(Of Button)(f, "CmdRefrescar").PerformClick()
        Dim g = C(Of DataGridView)(f, "Grid")
        ' Finds the order by its ColPedido cell. If the order is not listed, the current cell
        ' stays where it was, and the caller's later actions apply to that row.
        Dim fila = g.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells("ColPedido").Value) = pedido)
        If fila IsNot Nothing Then g.CurrentCell = fila.Cells("ColPedido")
        Return g
    End Function

    Private Shared Function Estatus(pedido As String) As String
        ' Reads the status straight from Pedidos, independent of what the grid shows.
        Return CStr(LoginTests.Escalar("SELECT Estatus FROM Pedidos WHERE Pedido = @p0", pedido))
    End Function

    <Fact>
    Public Sub ConsultarUnaOrdenMuestraSuEncabezadoRenglonesEImpuestos()
        Dim pedido = Orden("T-CONS", "Captura", "PENDIENTE")
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            C(Of Button)(f, "CmdConsultar").PerformClick()
            Assert.Same(C(Of TabPage)(f, "TabPedidos"), C(Of TabControl)(f, "SSTab").SelectedTab)
            Assert.Equal(pedido, C(Of TextBox)(f, "TxtPedido").Text)
            Assert.Equal("NOMINA EMPLEADOS", C(Of TextBox)(f, "TxtNomProveedor").Text)
            Dim arti = C(Of DataGridView)(f, "GridArti")
            Assert.Equal("SUELDOS Y SALARIOS", CStr(arti.Rows(0).Cells("ColDescripcion").Value))
            Assert.Equal(1, C(Of DataGridView)(f, "gridImpuestos").Rows.Count)
            ' The seeded totals give 1000 + 160 = 1160.
            Assert.Equal("1,160.00", C(Of TextBox)(f, "TxtTotal").Text)
            Assert.False(C(Of GroupBox)(f, "gpConceptos").Enabled)
            Assert.Empty(cc.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub UnaOrdenEnCapturaSeEliminaYUnaActualizadaSeCancela()
        Dim captura = Orden("T-ELIM", "Captura", "PENDIENTE")
        Dim actualizada = Orden("T-CANC", "Actualizad", "SI")
        ' The first pair of prompts answers the deletion of the Captura order. The second pair
        ' answers the cancellation of the updated one.
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("Deseas Cancelar", DialogResult.Yes).MsgBox("Ha Sido Eliminado", DialogResult.OK).
                                     MsgBox("Estas Seguro", DialogResult.Yes).MsgBox("Ha Sido Cancelado", DialogResult.OK)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, captura)
            C(Of Button)(f, "CmdCancelar").PerformClick()
            Assert.Equal("Eliminado", Estatus(captura))
            ' A deleted order must also drop out of the refreshed index.
            Assert.DoesNotContain(C(Of DataGridView)(f, "Grid").Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColPedido").Value) = captura)
            EnIndice(f, actualizada)
            C(Of Button)(f, "CmdCancelar").PerformClick()
            Assert.Equal("Cancelado", Estatus(actualizada))
            ' Four recorded texts, one for each of the four non-error prompts registered above.
            Assert.Equal(4, cc.Mensajes.Count)
        End Using
    End Sub

    ''' <summary>Actualizar pide el permiso ACTUALIZAR_SININVENT y una orden autorizada: una pendiente se
    ''' rechaza antes de llamar al procedimiento.</summary>
    <Fact>
    Public Sub UnaOrdenSinAutorizarNoSeActualiza()
        Dim pendiente = Orden("T-PEND", "Captura", "PENDIENTE")
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("no ha sido correctamente autorizado", DialogResult.OK)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pendiente)
            C(Of Button)(f, "CmdActualizar").PerformClick()
            ' The status is still Captura, so nothing was updated.
            Assert.Equal("Captura", Estatus(pendiente))
            Assert.Single(cc.Mensajes)
        End Using
    End Sub

    ''' <summary>La ventana de espera corre en su propio hilo mientras se actualiza; se cierra en ese hilo y el hilo termina.</summary>
    <Fact>
    Public Sub UnaOrdenAutorizadaSeActualiza()
        ' Authorization "SI" is what lets CmdActualizar go ahead, in contrast to the PENDIENTE
        ' order in the previous test.
        Dim pedido = Orden("T-ACT", "Captura", "SI")
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("Deseas actualizar", DialogResult.Yes).MsgBox("actualizo satisfactoriamente", DialogResult.OK)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            C(Of Button)(f, "CmdActualizar").PerformClick()
            Assert.Equal("Actualizad", Estatus(pedido))
            ' The grid row is updated in place, so the current row shows the new status without a
            ' refresh.
            Assert.Equal("Actualizad", CStr(C(Of DataGridView)(f, "Grid").CurrentRow.Cells("ColEstatus").Value))
            ' Reads the form's private waiting-window thread by reflection to check that it has
            ' finished once the click returns.
            Dim hilo = CType(f.GetType().GetField("hiloLoading", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), Threading.Thread)
            Assert.False(hilo.IsAlive)
            Assert.Equal(2, cc.Mensajes.Count)
        End Using
    End Sub

    ''' <summary>Una nomina chica de Microsip (ALVAREZ, prorrateado 60% en 01, y JUAN) se carga en la orden y
    ''' la orden se reparte entre sucursales: la parte de ALVAREZ fuera de su sucursal va a 02.</summary>
    <Fact>
    Public Sub UnaNominaDeMicrosipSeCargaEnLaOrdenYSeProrrateaEntreSucursales()
        Dim pedido = Orden("T-MSP", "Captura", "PENDIENTE")
        ' The second employee is looked up by name in the seeded data, because the payroll rows
        ' below are keyed by its id.
        Dim alvarez = CInt(LoginTests.Escalar("SELECT Id_Empleado FROM Nom_Empleados WHERE Nombre = 'ALVAREZ RUIZ ANA'"))
        For Each r In {New Object() {alvarez, 1, "P", 1000}, New Object() {alvarez, 2, "D", 100}, New Object() {CInt(Empleado1), 1, "P", 500}}
            LoginTests.Ejecutar("INSERT INTO Nom_Nominas_Microsip (Id_Empresa, Nomina_Id, Fecha_Pago, Pago_Nomina_Id, Tipo_Nom, Dias_Periodo, Empleado_Id, Numero, Concepto_No_Id, Nombre, Naturaleza, Importe) " &
                                "VALUES ('01', 9001, @p0, 1, 'N', 15, @p1, @p1, @p2, 'CONCEPTO', @p3, @p4)", Date.Today, r(0), r(1), r(2), r(3))
        Next
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("Cargar la nomina", DialogResult.Yes).
                                     MsgBox("Prorratear entre sucursales", DialogResult.Yes).MsgBox("Orden prorrateada", DialogResult.OK)
            ' The selector is modal. Its callback selects payroll 9001, runs the SelectionChanged
            ' handler directly so the dialog records that row, and accepts.
            cc.Al("frmSel_NominaMicrosip", Sub(d)
                                               Dialogos.Add(d)
                                               Dim g = C(Of DataGridView)(d, "Grid")
                                               g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(x) CInt(x.Cells("Nomina_Id").Value) = 9001).Cells(0)
                                               Manejador(d, "Grid_SelectionChanged", g, EventArgs.Empty)
                                               C(Of Button)(d, "CmdAceptar").PerformClick()
                                           End Sub)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            ' Loading a payroll requires the order to be in edit mode first.
            C(Of Button)(f, "CmdModificar").PerformClick()
            C(Of Button)(f, "cmdCargarNomina").PerformClick()
            Assert.Equal(9001, CInt(LoginTests.Escalar("SELECT Nomina_Id FROM Pedidos WHERE Pedido = @p0", pedido)))
            ' The grid's new-row placeholder is excluded, leaving one row per employee.
            Assert.Equal(2, C(Of DataGridView)(f, "GridArti").Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow))
            Assert.Equal(1400D, CDec(LoginTests.Escalar("SELECT Total FROM Pedidos WHERE Pedido = @p0", pedido)))
            ' Proration moves the part of the second employee's 900 that lies outside branch 01
            ' (40%, or 360) into a branch 02 row. The total stays 1400, and the order gains one
            ' row.
            C(Of Button)(f, "cmdProrratear").PerformClick()
            Assert.Equal(3, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM PedidoServicios WHERE Pedido = @p0", pedido)))
            Assert.Equal(1400D, CDec(LoginTests.Escalar("SELECT SUM(Costo) FROM PedidoServicios WHERE Pedido = @p0", pedido)))
            ' 900 × 40% = 360. The first employee's 500 and the remaining 540 stay in 01.
            Assert.Equal(360D, CDec(LoginTests.Escalar("SELECT Costo FROM PedidoServicios WHERE Pedido = @p0 AND Id_Sucursal = '02'", pedido)))
            Assert.Equal(3, C(Of DataGridView)(f, "GridArti").Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow))
            Assert.Equal(3, cc.Mensajes.Count)
        End Using
    End Sub

    ''' <summary>Los selectores de empleado y de impuesto se cierran solos y dejan su renglon en la orden; el de
    ''' empleado se abre otra vez de nuevo.</summary>
    <Fact>
    Public Sub LosSelectoresDanEmpleadoEImpuesto()
        Dim pedido = Orden("T-SEL2", "Captura", "PENDIENTE")
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK)
            ' Both selectors are answered by Escoger, which takes the first row and accepts.
            cc.Al("frmSelEmpleado_ctatctb", AddressOf Escoger).Al("frmSelTipoImpuestos", AddressOf Escoger)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            C(Of Button)(f, "CmdModificar").PerformClick()
            C(Of Button)(f, "BtnBuscarEmpleado").PerformClick()
            ' The selector leaves its choice in a global, and the form copies that global into the
            ' text box.
            Assert.Equal(CStr(NetVariables.Glb_Id_Empleado), C(Of TextBox)(f, "txt_Id_Empleado").Text)
            Assert.NotEqual("", C(Of TextBox)(f, "txtCtaCtbEmpleado").Text)
            ' Clearing the id and searching again checks that the employee selector can be opened
            ' a second time and still fills the box.
            C(Of TextBox)(f, "txt_Id_Empleado").Text = ""
            C(Of Button)(f, "BtnBuscarEmpleado").PerformClick()
            Assert.NotEqual("", C(Of TextBox)(f, "txt_Id_Empleado").Text)
            C(Of Button)(f, "btnBuscarImpuesto").PerformClick()
            ' The global is trimmed before comparing because the form shows the account without
            ' padding.
            Assert.Equal(Trim(NetVariables.Glb_CtaCtbImpuesto), C(Of TextBox)(f, "txt_CtactbImpuesto").Text)
            Assert.NotEqual("", C(Of TextBox)(f, "txt_CtactbImpuesto").Text)
            Assert.Empty(cc.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub ModificarUnaOrdenYaActualizadaPideElPermisoDelSupervisor()
        Dim pedido = Orden("T-MOD", "Actualizad", "SI")
        ' An updated order first shows the not-in-Captura notice, then asks for supervisor
        ' permission before allowing edits.
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("no presenta un estatus de captura", DialogResult.OK).
                                     MsgBox("Deseas modificar", DialogResult.Yes).MsgBox("ha sido modificado", DialogResult.OK)
            cc.Al("frmSupervisor", Sub(d)
                                       Dialogos.Add(d)
                                       ' Supervisor credentials are taken from the seeded users.
                                       C(Of TextBox)(d, "txtUsuario").Text = "supervisor"
                                       C(Of TextBox)(d, "txtContraseña").Text = "super"
                                       C(Of Button)(d, "cmdAceptar").PerformClick()
                                   End Sub)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            C(Of Button)(f, "CmdModificar").PerformClick()
            ' Edits are allowed only after the supervisor dialog accepts, which the enabled
            ' concepts group confirms.
            Assert.True(C(Of GroupBox)(f, "gpConceptos").Enabled)
            C(Of TextBox)(f, "TxtConcepto").Text = "NOMINA QUINCENA CORREGIDA"
            C(Of Button)(f, "CmdAceptar").PerformClick()
            Assert.Equal("NOMINA QUINCENA CORREGIDA", CStr(LoginTests.Escalar("SELECT Observ1 FROM Pedidos WHERE Pedido = @p0", pedido)))
            ' Changing only the concept keeps the single seeded detail row.
            Assert.Equal(1, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM PedidoServicios WHERE Pedido = @p0", pedido)))
            Assert.Equal(3, cc.Mensajes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LaOrdenActualizadaSeImprimeYSuReimpresionPideAlSupervisor()
        Dim pedido = Orden("T-IMP", "Actualizad", "SI")
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("Deseas Generar El Reporte", DialogResult.Yes)
            ' Counts supervisor prompts. The lambda captures this local, so its value is read
            ' after each click.
            Dim supervisor = 0
            cc.Al("frmSupervisor", Sub(d)
                                       Dialogos.Add(d)
                                       supervisor += 1
                                       C(Of TextBox)(d, "txtUsuario").Text = "supervisor"
                                       C(Of TextBox)(d, "txtContraseña").Text = "super"
                                       C(Of Button)(d, "cmdAceptar").PerformClick()
                                   End Sub)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            ' The first print of an order whose EstatusImp is 'NO' needs no supervisor and marks
            ' the order printed ('SI').
            C(Of Button)(f, "CmdReporte").PerformClick()
            Assert.Equal("SI", CStr(LoginTests.Escalar("SELECT EstatusImp FROM Pedidos WHERE Pedido = @p0", pedido)))
            ' Each print opens a new viewer, so the last one belongs to this click.
            Dim visor = Application.OpenForms.OfType(Of Erp_Visor_Reportes).Last()
            Dim rpt = CType(visor.Visor.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            Assert.EndsWith("rptPedidosSinInv_.rpt", rpt.FileName)
            Assert.Equal("SUELDOS Y SALARIOS", CStr(visor.Visor.Grid.Rows(0).Cells("DetConcepto").Value))
            Assert.Equal(0, supervisor)
            ' A second print of the same order is a reprint and asks the supervisor exactly once.
            C(Of Button)(f, "CmdReporte").PerformClick()
            Assert.Equal(1, supervisor)
            ' Two viewers are open, one for each print.
            Assert.Equal(2, Application.OpenForms.OfType(Of Erp_Visor_Reportes).Count())
        End Using
    End Sub

    <Fact>
    Public Sub ElDetalleDeLaOrdenSeExportaAExcel()
        Dim pedido = Orden("T-EXP", "Captura", "PENDIENTE")
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            ' The detail grid is loaded by consulting first, so the export has rows to write.
            C(Of Button)(f, "CmdConsultar").PerformClick()
            Dim antes = XlApp.LastSavedPath
            C(Of Button)(f, "Button1").PerformClick()
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Dim hoja = ExportarYReportesTests.Renglones(XlApp.LastSavedPath, Nothing)
            Assert.Contains(hoja, Function(r) r.Contains("SUELDOS Y SALARIOS") AndAlso r.Contains("JUAN PEREZ LOPEZ"))
        End Using
    End Sub

    <Fact>
    Public Sub LaSolicitudDeAutorizacionSeRegistraYLlegaPorCorreoAlSupervisor()
        Dim pedido = Orden("T-AUT", "Captura", "PENDIENTE")
        ' A fresh mailbox folder per run, so exactly one mail is expected in it.
        Dim buzon = Path.Combine(Path.GetTempPath(), "correo_" & Guid.NewGuid().ToString("N"))
        Dim puerto = CInt(Configuration.ConfigurationManager.AppSettings("CorreoSmtpPuerto"))
        ' Starts a local SMTP receiver from the Python aiosmtpd package on the configured port. It
        ' stores each incoming mail as a file under buzon.
        Using smtp = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & puerto & " -c aiosmtpd.handlers.Mailbox " & buzon) With {.UseShellExecute = False})
            Try
                ' Waits until the receiver accepts connections before the form tries to send.
                Assert.True(SqlServerFixture.PuertoAbierto(smtp, puerto, 20))
                Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("Deseas enviar la solicitud", DialogResult.Yes).
                                             MsgBox("registrado Correctamente", DialogResult.OK).
                                             MsgBox("Se Envio Correctamente", DialogResult.OK).MsgBox("Autorizacion Enviada", DialogResult.OK)
                    ' The request dialog must default to the supervisor recipient. The message is
                    ' typed and sent from inside its modal loop.
                    cc.Al("FrmComSolicitaAutorizacion", Sub(d)
                                                            Dialogos.Add(d)
                                                            Assert.Equal("SUPERVISOR DE COMPRAS", C(Of ComboBox)(d, "cmbCorreoPara").Text)
                                                            C(Of TextBox)(d, "txtMensaje").Text = "Favor de autorizar la nomina"
                                                            C(Of Button)(d, "cmdSend").PerformClick()
                                                        End Sub)
                    Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
                    Dim g = EnIndice(f, pedido)
                    g.CurrentCell = g.CurrentRow.Cells("ColAutorizado")
                    ' Clicking the authorization cell of the order's row starts the request. The
                    ' column index is read from the grid instead of assumed.
                    Manejador(f, "Grid_CellContentClick", g, New DataGridViewCellEventArgs(g.Columns("ColAutorizado").Index, g.CurrentRow.Index))
                    ' Passing the joined texts as the message shows which prompts appeared when
                    ' the count is wrong.
                    Assert.True(cc.Mensajes.Count = 4, String.Join(" // ", cc.Mensajes))
                End Using
                ' The request stores its id on the order. The history row is found by that id
                ' together with the order key.
                Dim id = CInt(LoginTests.Escalar("SELECT Id_Autorizacion FROM Pedidos WHERE Pedido = @p0", pedido))
                Assert.Equal("PENDIENTE", CStr(LoginTests.Escalar("SELECT Estatus FROM ComHistorialAutorizaciones WHERE Id_Autorizacion = @p0 AND Movimiento = @p1", id, pedido)))
                Dim correos = Directory.GetFiles(buzon, "*", SearchOption.AllDirectories)
                Assert.Single(correos)
                Dim texto = File.ReadAllText(correos(0))
                Assert.Contains("To: supervisor@misanix.local", texto)
                ' The body starts after the first blank line. Its whitespace is removed, and the
                ' rest is decoded from base64 as UTF-8.
                Dim cuerpo = Text.Encoding.UTF8.GetString(Convert.FromBase64String(String.Concat(texto.Substring(texto.IndexOf(vbLf & vbLf)).Where(Function(ch) Not Char.IsWhiteSpace(ch)))))
                Assert.Contains("AUTORIZACION - NOMINA - " & pedido, cuerpo)
                ' Las ligas de aprobar y rechazar empiezan con la pagina de autorizacion de net_parametros
                Dim ruta = CStr(LoginTests.Escalar("SELECT valor FROM net_parametros WHERE parametro = 'RUTA_WEB_AUTORIZA'"))
                Assert.StartsWith("http://", ruta)
                ' Splitting on the link prefix gives one more piece than there are matches, so
                ' Length − 1 counts the links: two, one to approve and one to reject.
                Assert.Equal(2, cuerpo.Split({"href=""" & ruta & "/"}, StringSplitOptions.None).Length - 1)
            Finally
                ' Runs in Finally, so the receiver process ends even when an assertion fails.
                smtp.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ElReporteResumidoMuestraLasOrdenesDelPeriodo()
        ' Seeds an updated SININVENT order with its PedidosTienda row directly, without going
        ' through the form.
        LoginTests.Ejecutar("INSERT INTO Pedidos (Id_Empresa, Id_Sucursal, Pedido, Tipo, Fecha, Proveedor, Estatus, CentroGastos, Observ1, Cantidad, Costo, ImpIva) " &
                            "VALUES ('01', '01', 'T-RES', 'SININVENT', @p0, '100', 'Actualizad', 'GENERAL', 'GASTO RESUMIDO', 1, 500, 80); " &
                            "INSERT INTO PedidosTienda (Id_Empresa, Id_Sucursal, Pedido) VALUES ('01', '01', 'T-RES')", Date.Today)
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("Reporte Resumido", DialogResult.Yes)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            C(Of Button)(f, "BtnReporteResumido").PerformClick()
            Dim visor = Application.OpenForms.OfType(Of Erp_Visor_Reportes).Single()
            Dim rpt = CType(visor.Visor.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            Assert.EndsWith("rpt_RepPedidos.rpt", rpt.FileName)
            ' The period formula must be passed to the report.
            Assert.Contains(visor.Visor.FormulaList.Items.Cast(Of String), Function(t) t.StartsWith("Periodo = 'Periodo Del"))
            Assert.Single(cc.Mensajes)
        End Using
    End Sub

    <Theory>
    <InlineData("frmPedidosSinInvRH", "T-RESN")>
    <InlineData("frmPedidosSinInvRH_Ant", "T-RESA")>
    Public Sub ElReporteResumidoGuardaEnSuTablaLasOrdenesDelPeriodo(forma As String, pedido As String)
        ' Cost 1000 and VAT 160 for the order key given by each data row. The two keys keep the
        ' current and previous forms' rows apart.
        LoginTests.Ejecutar("INSERT INTO Pedidos (Id_Empresa, Id_Sucursal, Pedido, Tipo, Fecha, Proveedor, Estatus, CentroGastos, Observ1, Cantidad, Costo, ImpIva) " &
                            "VALUES ('01', '01', @p1, 'SININVENT', @p0, '100', 'Actualizad', 'GENERAL', 'GASTO RESUMIDO', 1, 1000, 160); " &
                            "INSERT INTO PedidosTienda (Id_Empresa, Id_Sucursal, Pedido) VALUES ('01', '01', @p1)", Date.Today, pedido)
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("Reporte Resumido", DialogResult.Yes)
            ' Each form is opened with its own type, because Abrir casts the tab's Tag to T.
            Dim f As Form = If(forma = "frmPedidosSinInvRH", CType(Abrir(Of frmPedidosSinInvRH)(forma), Form), Abrir(Of frmPedidosSinInvRH_Ant)(forma))
            C(Of Button)(f, "BtnReporteResumido").PerformClick()
            Assert.Single(cc.Mensajes)
        End Using
        ' El reporte lee esta tabla: un renglon por orden, con el total (costo + IVA)
        Assert.Equal("1,160.00", CStr(LoginTests.Escalar("SELECT Total FROM rpt_RepPedidosConInv WHERE Pedido = @p0", pedido)))
    End Sub

    <Fact>
    Public Sub LosRenglonesDeLaOrdenSeImportanDeExcelYSeGuardan()
        Dim pedido = Orden("T-XLS", "Captura", "PENDIENTE")
        Dim archivo = Path.Combine(Path.GetTempPath(), "detalle_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using p As New ExcelPackage(New FileInfo(archivo))
            Dim h = p.Workbook.Worksheets.Add("Detalle")
            ' The 15 values mirror one stored detail row: order, row number, account, branch,
            ' department, concept, amounts, employee and flags.
            Dim fila = {pedido, "1", "6100.01.01.000001", "01", "RECURSOS HUMANOS", "SUELDOS Y SALARIOS", "700", "0", "0", "700", Empleado1, "1130.01.000001", "JUAN PEREZ LOPEZ", "N", "N"}
            For col = 1 To 15
                h.Cells(1, col).Value = "C" & col
                h.Cells(2, col).Value = fila(col - 1)
                ' Row 3 copies row 2 except for the row number 2, the concept COMISIONES, and
                ' amount columns 7 and 10 set to 300.
                h.Cells(3, col).Value = If(col = 2, "2", If(col = 6, "COMISIONES", If(col = 7 Or col = 10, "300", fila(col - 1))))
            Next
            p.Save()
        End Using
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("Deseas modificar", DialogResult.Yes).MsgBox("ha sido modificado", DialogResult.OK)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            C(Of Button)(f, "CmdModificar").PerformClick()
            ' El boton abre el dialogo de archivos y pasa el escogido a ImportExcellToDataGridView
            Manejador(f, "ImportExcellToDataGridView", archivo)
            ' The imported rows replace the seeded one, so the grid holds the two sheet rows.
            Assert.Equal(2, C(Of DataGridView)(f, "GridArti").Rows.Count)
            C(Of Button)(f, "CmdAceptar").PerformClick()
            Assert.Equal(2, cc.Mensajes.Count)
        End Using
        ' 700 + 300 = 1000.
        Assert.Equal(1000D, CDec(LoginTests.Escalar("SELECT Subtotal FROM Pedidos WHERE Pedido = @p0", pedido)))
        Assert.Equal("COMISIONES", CStr(LoginTests.Escalar("SELECT Concepto FROM PedidoServicios WHERE Pedido = @p0 AND Renglon = 2", pedido)))
        File.Delete(archivo)
    End Sub

    <Fact>
    Public Sub LaFormaAnteriorCreaUnaOrdenLaConsultaYLaElimina()
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("creado correctamente", DialogResult.OK).
                                     MsgBox("Accion Cancelada", DialogResult.OK).MsgBox("Deseas Cancelar", DialogResult.Yes).MsgBox("Ha Sido Eliminado", DialogResult.OK)
            ' The previous version of the order form, driven through the same steps.
            Dim f = Abrir(Of frmPedidosSinInvRH_Ant)("frmPedidosSinInvRH_Ant")
            C(Of Button)(f, "CmdNuevo").PerformClick()
            C(Of ComboBox)(f, "cboSuc").Text = "01"
            C(Of TextBox)(f, "TxtCodProveedor").Text = "100"
            Manejador(f, "TxtCodProveedor_LostFocus", Nothing, EventArgs.Empty)
            C(Of ComboBox)(f, "CmbDepartamento").Text = "RECURSOS HUMANOS"
            C(Of TextBox)(f, "TxtConcepto").Text = "NOMINA ANTERIOR"
            C(Of Button)(f, "CmdAceptar").PerformClick()
            Dim pedido = C(Of TextBox)(f, "TxtPedido").Text
            Assert.Equal("Captura", Estatus(pedido))
            ' CmdCancela leaves the capture view without deleting anything. The order then has to
            ' be selected again in the refreshed index.
            C(Of Button)(f, "CmdCancela").PerformClick()
            C(Of Button)(f, "CmdRefrescar").PerformClick()
            Dim g = C(Of DataGridView)(f, "Grid")
            g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColPedido").Value) = pedido).Cells("ColPedido")
            C(Of Button)(f, "CmdConsultar").PerformClick()
            Assert.Equal("NOMINA ANTERIOR", C(Of TextBox)(f, "TxtConcepto").Text)
            C(Of Button)(f, "CmdCancela").PerformClick()
            ' Reselects the order after leaving the consult view, so that CmdCancelar acts on it.
            g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColPedido").Value) = pedido).Cells("ColPedido")
            C(Of Button)(f, "CmdCancelar").PerformClick()
            Assert.Equal("Eliminado", Estatus(pedido))
            Assert.Equal(4, cc.Mensajes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LosSelectoresDanProveedorYCuentaDeGasto()
        Dim pedido = Orden("T-SEL", "Captura", "PENDIENTE")
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK)
            cc.Al("frmSelProveedor", AddressOf Escoger).Al("FrmSelCtaCtbConceptos", AddressOf Escoger)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            C(Of Button)(f, "CmdModificar").PerformClick()
            ' Clearing the code makes the search open the supplier selector instead of reusing the
            ' current supplier.
            C(Of TextBox)(f, "TxtCodProveedor").Text = ""
            C(Of Button)(f, "BtnBuscaProv").PerformClick()
            Assert.Equal("100", C(Of TextBox)(f, "TxtCodProveedor").Text)
            ' The selector also stores the supplier's RFC in a global.
            Assert.Equal("XAXX010101000", NetVariables.Glb_RfcProveedor)
            ' Departamento sin sublibro: cuentas de gasto generales
            C(Of ComboBox)(f, "CmbDepartamento").Text = "ADMON"
            ' Running LostFocus by hand applies the department change, so the concept selector
            ' lists general expense accounts.
            Manejador(f, "CmbDepartamento_LostFocus", Nothing, EventArgs.Empty)
            C(Of Button)(f, "BtnBuscarConcepto").PerformClick()
            Assert.Equal({"6100.02", "GASTOS DE ADMINISTRACION"}, {"TxtCtactb_Concepto", "txtConceptoDetalle"}.Select(Function(n) C(Of TextBox)(f, n).Text))
            Assert.Empty(cc.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub LaPolizaContableDeLaOrdenSeAbreDesdeElIndice()
        Dim pedido = Orden("T-POL", "Actualizad", "SI")
        ' Links the order to journal entry D-100, with one debit and one credit of 1000 each.
        LoginTests.Ejecutar("UPDATE Pedidos SET Poliza = 'D-100' WHERE Pedido = @p0; " &
                            "INSERT INTO CtbPolizasDet (Id_Empresa, Poliza, Renglon, Id_CuentaCtb, Concepto, Cargo, Abono) VALUES " &
                            "('01', 'D-100', 1, '6100.01.01.000001', 'SUELDOS', 1000, 0), ('01', 'D-100', 2, '2105.01', 'NOMINA', 0, 1000)", pedido)
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim vista As String() = Nothing
            cc.Al("frmVerCtbPoliza", Sub(d)
                                         Dialogos.Add(d)
                                         ' The journal viewer is modal, so its title, row count
                                         ' and totals are captured inside the callback before it
                                         ' is closed.
                                         vista = {d.Text, C(Of DataGridView)(d, "Grid").Rows.Count.ToString(), C(Of TextBox)(d, "TxtCargos").Text, C(Of TextBox)(d, "TxtAbonos").Text}
                                         C(Of Button)(d, "CmdSalir").PerformClick()
                                     End Sub)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            Dim g = EnIndice(f, pedido)
            g.CurrentCell = g.CurrentRow.Cells("ColPoliza")
            Manejador(f, "Grid_CellContentClick", g, New DataGridViewCellEventArgs(g.Columns("ColPoliza").Index, g.CurrentRow.Index))
            ' One debit and one credit give two rows and matching totals of 1,000.00.
            Assert.Equal({"Poliza D-100 ( CONSULTA )", "2", "1,000.00", "1,000.00"}, vista)
            Assert.Empty(cc.Mensajes)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Restores the culture captured before the constructor switched it.
        Threading.Thread.CurrentThread.CurrentCulture = Cultura
        ' ToList copies the open forms first, because closing a form removes it from the
        ' collection being enumerated.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        ' Forms closed after ShowDialog are hidden, not disposed, so the answered dialogs are
        ' disposed here, skipping any already disposed.
        For Each d In Dialogos.Where(Function(x) Not x.IsDisposed)
            d.Dispose()
        Next
        ' The list is shared, so clearing it keeps the next test from disposing forms it did not
        ' use.
        Dialogos.Clear()
    End Sub

    ''' <summary>Orden nueva desde Nuevo en la pantalla dada: sucursal, proveedor del selector, departamento ADMON y
    ''' concepto; luego dos renglones de gastos de administracion, y se guarda.</summary>
    Private Sub UnaOrdenNuevaConDosRenglonesSeGuardaEn(Of T As Form)(forma As String)
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("creado correctamente", DialogResult.OK).
                                     MsgBox("Deseas modificar", DialogResult.Yes).MsgBox("ha sido modificado", DialogResult.OK)
            ' The supplier comes from the selector, with no typed code.
            cc.Al("frmSelProveedor", AddressOf Escoger)
            Dim f = Abrir(Of T)(forma)
            C(Of Button)(f, "CmdNuevo").PerformClick()
            C(Of ComboBox)(f, "cboSuc").Text = "01"
            C(Of Button)(f, "BtnBuscaProv").PerformClick()
            Dim depto = C(Of ComboBox)(f, "CmbDepartamento")
            ' The department box must be usable once a supplier is chosen.
            Assert.True(depto.Enabled)
            depto.Text = "ADMON"
            C(Of TextBox)(f, "TxtConcepto").Text = "GASTOS DE OFICINA"
            C(Of Button)(f, "CmdAceptar").PerformClick()
            Dim pedido = C(Of TextBox)(f, "TxtPedido").Text
            For Each importe In {"700", "300"}
                C(Of TextBox)(f, "TxtCtactb_Concepto").Text = "6100.02"
                C(Of TextBox)(f, "txtConceptoDetalle").Text = "GASTOS DE ADMINISTRACION"
                C(Of TextBox)(f, "txtImporte").Text = importe
                C(Of Button)(f, "cmdAgregarDet").PerformClick()
            Next
            C(Of Button)(f, "CmdAceptar").PerformClick()
            ' Three texts: created, the modify confirmation, and modified.
            Assert.Equal(3, cc.Mensajes.Count)
            Assert.Equal(2, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM PedidoServicios WHERE Pedido = @p0 AND ctactb_concepto = '6100.02'", pedido)))
            Assert.Equal(1000D, CDec(LoginTests.Escalar("SELECT Subtotal FROM Pedidos WHERE Pedido = @p0 AND Depto = 'ADMON'", pedido)))
        End Using
    End Sub

    <Fact>
    Public Sub ElDobleClicEnLaAccionDeUnaOrdenActualizadaLaImprime()
        Dim pedido = Orden("T-DCL", "Actualizad", "SI")
        ' Double-clicking the action of an updated order first shows the not-in-Captura notice,
        ' then offers the report.
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("no presenta un estatus de captura", DialogResult.OK).MsgBox("Deseas Generar El Reporte", DialogResult.Yes)
            Dim g = EnIndice(Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH"), pedido)
            DobleClic(g, "ColAccion", g.CurrentRow.Index)
            Assert.Equal("SI", CStr(LoginTests.Escalar("SELECT EstatusImp FROM Pedidos WHERE Pedido = @p0", pedido)))
            ' Exactly one viewer shows that the double click printed once.
            Assert.Single(Application.OpenForms.OfType(Of Erp_Visor_Reportes))
        End Using
    End Sub

    <Fact>
    Public Sub UnaOrdenNuevaConDosRenglonesSeGuarda()
        UnaOrdenNuevaConDosRenglonesSeGuardaEn(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
    End Sub

    <Fact>
    Public Sub UnaOrdenNuevaConDosRenglonesSeGuardaEnLaFormaAnterior()
        UnaOrdenNuevaConDosRenglonesSeGuardaEn(Of frmPedidosSinInvRH_Ant)("frmPedidosSinInvRH_Ant")
    End Sub

    <Fact>
    Public Sub ElDetalleConUnRenglonSinEmpleadoSeExportaAExcel()
        Dim pedido = Orden("T-EXP2", "Captura", "PENDIENTE")
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("Deseas modificar", DialogResult.Yes).MsgBox("ha sido modificado", DialogResult.OK)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            C(Of Button)(f, "CmdModificar").PerformClick()
            C(Of ComboBox)(f, "CmbDepartamento").Text = "ADMON"
            C(Of ComboBox)(f, "cboSucDet").Text = "01"
            C(Of TextBox)(f, "TxtCtactb_Concepto").Text = "6100.02"
            C(Of TextBox)(f, "txtConceptoDetalle").Text = "GASTOS DE ADMINISTRACION"
            C(Of TextBox)(f, "txtImporte").Text = "250"
            ' The row is added on screen but not yet saved.
            C(Of Button)(f, "cmdAgregarDet").PerformClick()
            ' el renglon aun sin guardar (empleado vacio) se exporta con empleado 0, como ya guardado
            C(Of Button)(f, "Button1").PerformClick()
            ' Cell 4 of the exported row is "0" while the row's employee is still empty.
            Assert.Contains(ExportarYReportesTests.Renglones(XlApp.LastSavedPath, Nothing), Function(r) r.Contains("GASTOS DE ADMINISTRACION") AndAlso r(4) = "0")
            C(Of Button)(f, "CmdAceptar").PerformClick()
            EnIndice(f, pedido)
            ' After saving, the order is consulted again so the export reads the stored rows.
            C(Of Button)(f, "CmdConsultar").PerformClick()
            Dim antes = XlApp.LastSavedPath
            C(Of Button)(f, "Button1").PerformClick()
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Dim hoja = ExportarYReportesTests.Renglones(XlApp.LastSavedPath, Nothing)
            Assert.Contains(hoja, Function(r) r.Contains("GASTOS DE ADMINISTRACION") AndAlso r.Contains("250"))
            Assert.Equal(2, cc.Mensajes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ElDobleClicEnLaAccionDeLaFormaAnteriorImprimeLaOrdenConSuComprador()
        Dim pedido = Orden("T-DCA", "Actualizad", "SI")
        ' Sets the buyer to the supervisor user, whose name the report shows in its authorization
        ' field.
        LoginTests.Ejecutar("UPDATE Pedidos SET Id_Comprador = (SELECT Id FROM Gob_Usuarios WHERE Usuario = 'supervisor') WHERE Pedido = @p0", pedido)
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("no presenta un estatus de captura", DialogResult.OK).MsgBox("Deseas Generar El Reporte", DialogResult.Yes)
            Dim f = Abrir(Of frmPedidosSinInvRH_Ant)("frmPedidosSinInvRH_Ant")
            C(Of Button)(f, "CmdRefrescar").PerformClick()
            Dim g = C(Of DataGridView)(f, "Grid")
            ' The previous form has no EnIndice helper, so its row is found by order key after
            ' refreshing.
            DobleClic(g, "ColAccion", g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColPedido").Value) = pedido).Index)
            Assert.Contains(cc.Mensajes, Function(m) m.Contains("Deseas Generar El Reporte del Pedido : T-DCA"))
            Assert.DoesNotContain(cc.Mensajes, Function(m) m.Contains("Error"))
            Dim visor = Application.OpenForms.OfType(Of Erp_Visor_Reportes).Single()
            ' The formula value joins the authorization number and the buyer's name, as the report
            ' receives it.
            Assert.Equal("'Autorizacion = 0-SUPERVISOR DE COMPRAS'", CStr(visor.Visor.Grid.Rows(0).Cells("Autorizacion").Value))
        End Using
    End Sub

    <Fact>
    Public Sub LosSelectoresDeLaOrdenSeEligenConDobleClic()
        Dim pedido = Orden("T-SELD", "Captura", "PENDIENTE")
        Dim abiertos As New List(Of String)
        ' Shared by all four selectors. It double-clicks the last row in the first visible column
        ' and expects that to close the selector.
        Dim doble As Action(Of Form) = Sub(d)
                                           Dialogos.Add(d)
                                           Dim g = C(Of DataGridView)(d, "Grid")
                                           If g.Rows.Count = 0 Then C(Of Button)(d, "cmdRefrescar").PerformClick()
                                           Dim cerrado = False
                                           ' FormClosing marks that the double click closed the
                                           ' form. The relaxed delegate ignores the event
                                           ' arguments.
                                           AddHandler d.FormClosing, Sub() cerrado = True
                                           DobleClic(g, g.Columns.Cast(Of DataGridViewColumn).First(Function(col) col.Visible).Name, g.Rows.Count - 1)
                                           ' el doble clic cierra el selector; si no, se cierra aqui y la prueba falla
                                           If Not cerrado Then abiertos.Add(d.Name) : d.Close()
                                       End Sub
        ' The "dado de BAJA" prompt is answered No.
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("esta dado de BAJA", DialogResult.No)
            cc.Al("frmSelProveedor", doble).Al("FrmSelCtaCtbConceptos", doble).Al("frmSelEmpleado_ctatctb", doble).Al("frmSelTipoImpuestos", doble)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            C(Of Button)(f, "CmdModificar").PerformClick()
            C(Of Button)(f, "BtnBuscarEmpleado").PerformClick()
            C(Of Button)(f, "btnBuscarImpuesto").PerformClick()
            ' Both boxes must hold the globals set by the selectors, and neither may be empty.
            Dim elegidos = {"txt_Id_Empleado", "txt_CtactbImpuesto"}.Select(Function(n) C(Of TextBox)(f, n).Text).ToArray()
            Assert.Equal({CStr(NetVariables.Glb_Id_Empleado), Trim(NetVariables.Glb_CtaCtbImpuesto)}, elegidos)
            Assert.DoesNotContain("", elegidos)
            C(Of TextBox)(f, "TxtCodProveedor").Text = ""
            C(Of Button)(f, "BtnBuscaProv").PerformClick()
            C(Of ComboBox)(f, "CmbDepartamento").Text = "ADMON"
            ' The department change is applied by hand before the concept selector opens, as in
            ' the single-click test.
            Manejador(f, "CmbDepartamento_LostFocus", Nothing, EventArgs.Empty)
            C(Of Button)(f, "BtnBuscarConcepto").PerformClick()
            Assert.Equal({"100", "6100.02"}, {"TxtCodProveedor", "TxtCtactb_Concepto"}.Select(Function(n) C(Of TextBox)(f, n).Text))
            Assert.DoesNotContain(cc.Mensajes, Function(m) m.Contains("Error"))
        End Using
        ' Checked after the Using block, so a selector that stayed open fails the test only after
        ' every form has been handled.
        Assert.Empty(abiertos)
    End Sub

    <Fact>
    Public Sub LaListaConElEstatusVacioIncluyeLasOrdenesEnCaptura()
        Dim pedido = Orden("T-VAC", "Captura", "PENDIENTE")
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            ' An empty status filter must still list orders in Captura.
            C(Of ComboBox)(f, "CboEstatusConsulta").Text = ""
            Dim g = EnIndice(f, pedido)
            Assert.Contains(g.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ColPedido").Value) = pedido)
            Assert.Empty(cc.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub UnRenglonAgregadoDespuesDeQuitarOtroTomaUnNumeroNuevo()
        ' Starts from the seeded order, whose detail row is number 1.
        Dim pedido = Orden("T-REN", "Captura", "PENDIENTE")
        Using cc = New Contestador().MsgBox("Error", DialogResult.OK).MsgBox("Deseas modificar", DialogResult.Yes).MsgBox("ha sido modificado", DialogResult.OK)
            Dim f = Abrir(Of frmPedidosSinInvRH)("frmPedidosSinInvRH")
            EnIndice(f, pedido)
            C(Of Button)(f, "CmdModificar").PerformClick()
            C(Of ComboBox)(f, "CmbDepartamento").Text = "ADMON"
            C(Of ComboBox)(f, "cboSucDet").Text = "01"
            Dim arti = C(Of DataGridView)(f, "GridArti")
            For Each importe In {"200", "300"}
                C(Of TextBox)(f, "TxtCtactb_Concepto").Text = "6100.02"
                C(Of TextBox)(f, "txtConceptoDetalle").Text = "GASTOS DE ADMINISTRACION"
                C(Of TextBox)(f, "txtImporte").Text = importe
                C(Of Button)(f, "cmdAgregarDet").PerformClick()
                ' despues del primero se quita el renglon 1: quedan 2 y el que sigue
                If importe = "200" Then
                    ' Row 0 is the seeded row. Removing it leaves the 200 row, and the 300 row is
                    ' added next.
                    arti.CurrentCell = arti.Rows(0).Cells("ColDescripcion")
                    C(Of Button)(f, "cmdQuitarDet").PerformClick()
                End If
            Next
            C(Of Button)(f, "CmdAceptar").PerformClick()
            Assert.Equal(2, cc.Mensajes.Count)
        End Using
        ' Two distinct numbers prove that the 300 row did not reuse the 200 row's number.
        Assert.Equal(2, CInt(LoginTests.Escalar("SELECT COUNT(DISTINCT Renglon) FROM PedidoServicios WHERE Pedido = @p0", pedido)))
    End Sub
End Class
