Imports System.Data.SqlClient
Imports System.Reflection
Imports misaNix
Imports XlApp = Microsoft.Office.Interop.Excel.Application

''' <summary>
''' Prestamos de nomina, su programacion de descuentos, periodos vacacionales, descuentos
''' Infonavit/Fonacot y las consultas de percepciones y deducciones, abiertos desde el menu de
''' MdiPrincipal.
''' </summary>
<Collection("Programa")>
Public Class PrestamosTests
    Implements IDisposable

    ''' <summary>
    ''' Culture in effect when the instance is built, before the constructor switches to es-MX.
    ''' Dispose puts it back so later tests, and the export that leaves en-US behind, do not change
    ''' the culture of other test classes.
    ''' </summary>
    Private ReadOnly Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    ''' <summary>El programa corre en equipos es-MX (lee y escribe fechas dd/MM/yyyy con CDate).</summary>
    Public Sub New(servidor As ServidorPrograma)
        ' The connection through the shared server fixture comes first. The culture is set on each
        ' instance because xUnit builds a new instance for every Fact, and Dispose restores it
        ' after each one.
        servidor.Conectar()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
    End Sub

    ''' <summary>
    ''' The application's My.Forms default instances. Tests read the same form objects the program's
    ''' own code shows, and Dispose can clear the dialog instances that ShowDialog leaves hidden.
    ''' </summary>
    Private Shared ReadOnly Property Formas As misaNix.My.MyProject.MyForms
        Get
            Return misaNix.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Entra como admin y abre la pantalla desde su renglon del menu (grupo del menu).</summary>
    Private Shared Function Abrir(Of T As Form)(grupo As String) As T
        ' Logs in as admin, clicks the menu group's button on MdiPrincipal, then clicks the
        ' submenu button whose Name equals the form type's name. The form comes from the Tag of
        ' the tab that becomes selected. If that Tag is not a T, DirectCast throws, so the button
        ' name and the type name must match exactly.
        Dim login = Formas.frmLogin
        login.Show()
        login.txtUsuario.Text = "admin"
        login.txtPassword.Text = "admin"
        Contestador.Control(Of Button)(login, "cmdAceptar").PerformClick()
        Dim mdi = Formas.MdiPrincipal
        ' Only the first letter keeps its case. "OPERACIONES" becomes "Operaciones", which gives
        ' the button "btnOperaciones" and the panel "panelOperacionesSubMenu"; "REPORTES" gives
        ' "btnReportes" and "panelReportesSubMenu".
        Dim nombre = grupo.Substring(0, 1) & grupo.Substring(1).ToLower()
        Contestador.Control(Of Button)(mdi, "btn" & nombre).PerformClick()
        CType(Contestador.Control(Of Panel)(mdi, "panel" & nombre & "SubMenu").Controls(GetType(T).Name), Button).PerformClick()
        ' Pumps pending messages so the tab opened by the submenu click is selected and tagged
        ' before SelectedTab is read.
        Application.DoEvents()
        Return DirectCast(Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
    End Function

    ''' <summary>
    ''' Looks a button up by its Name through Contestador.Control. Tests use it for buttons they
    ''' reach only by name, including those inside dialogs handed to the Al handlers.
    ''' </summary>
    Private Shared Function Boton(f As Form, nombre As String) As Button
        Return Contestador.Control(Of Button)(f, nombre)
    End Function

    Private Shared Sub Clic(f As Form, nombre As String)
        Boton(f, nombre).PerformClick()
    End Sub

    ''' <summary>El control pierde el foco (sus manejadores de LostFocus corren).</summary>
    Private Shared Sub Salir(c As Control)
        ' Focus only succeeds on a visible, enabled control. When it does, moving to the next tab
        ' stop and pumping messages runs the control's real focus-leaving handlers. When it does
        ' not, for instance on a form that never became visible, the other branch raises LostFocus
        ' directly.
        c.Focus()
        If c.Focused Then
            c.FindForm().SelectNextControl(c, True, True, True, True)
            Application.DoEvents()
        Else
            ' Calls the protected OnLostFocus through reflection so LostFocus handlers still run.
            ' Only LostFocus is raised here, not the rest of the focus-change sequence.
            GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
        End If
    End Sub

    Private Shared Function Valores(sql As String, ParamArray p() As Object) As List(Of Object())
        Dim filas As New List(Of Object())
        Using cmd = LoginTests.Comando(sql, p)
            Using r = cmd.ExecuteReader()
                While r.Read()
                    ' The array is sized to FieldCount, and GetValues fills it in the column order
                    ' of the SELECT, which the callers index by position.
                    Dim v(r.FieldCount - 1) As Object
                    r.GetValues(v)
                    filas.Add(v)
                End While
            End Using
        End Using
        Return filas
    End Function

    ''' <summary>Empleado ACTIVO de la empresa 01 (sucursal 01, depto 01 SEMANAL); regresa su clave.</summary>
    Private Shared Function NuevoEmpleado(nombre As String, sueldoDiario As Decimal, ingreso As Date) As Integer
        ' The department and the VENDEDOR puesto are inserted only when missing, so every test
        ' that calls this shares one row of each. The department check looks at cve_depto alone,
        ' not at the company.
        LoginTests.Ejecutar("IF NOT EXISTS (SELECT 1 FROM Nom_Departamentos WHERE cve_depto = '01') " &
                            "INSERT INTO Nom_Departamentos (id_empresa, cve_depto, descripcion, frecuencia_pago) VALUES ('01', '01', 'VENTAS', 'SEMANAL'); " &
                            "IF NOT EXISTS (SELECT 1 FROM Nom_Puestos WHERE descripcion = 'VENDEDOR') " &
                            "INSERT INTO Nom_Puestos (id_empresa, descripcion) VALUES ('01', 'VENDEDOR')")
        ' The puesto is MAX(id_puesto), which exists once the statement above has run. The daily
        ' salary fills both SalarioDiarioInt and SueldoReal, the values the loan and vacation
        ' screens read for this employee.
        LoginTests.Ejecutar("INSERT INTO Nom_Empleados (Nombre, id_empresa, id_sucursal, cve_depto, id_puesto, tipo, estatus, fechaingreso, SalarioDiarioInt, SueldoReal) " &
                            "SELECT @p0, '01', '01', '01', MAX(id_puesto), 'FIJO', 'ACTIVO', @p1, @p2, @p2 FROM Nom_Puestos", nombre, ingreso, sueldoDiario)
        ' The new key is read back as MAX(Id_Empleado), so this relies on the inserted employee
        ' holding the highest id when the query runs.
        Dim id = CInt(Valores("SELECT MAX(Id_Empleado) FROM Nom_Empleados")(0)(0))
        ' Links the employee to company 01 with Estatus 1, alongside the ACTIVO employee status,
        ' for the screens that list employees of the company.
        LoginTests.Ejecutar("INSERT INTO Nom_Rel_Emp_Emp (id_empleado, id_empresa, Estatus) VALUES (@p0, '01', 1)", id)
        Return id
    End Function

    ''' <summary>
    ''' Writes one deduction for company 01 with observaciones 'prueba'. The tests pass movimiento 0
    ''' for a hand-entered deduction, and a loan number or another nonzero value for a programmed
    ''' one; the Deducciones screen treats those two kinds differently.
    ''' </summary>
    Private Shared Sub Deduccion(concepto As String, empleado As Integer, fecha As Date, importe As Decimal, movimiento As Integer)
        LoginTests.Ejecutar("INSERT INTO Nom_Deducciones (id_empresa, concepto, id_empleado, fecha, deduccion, movimiento, observaciones, fum) VALUES ('01', @p0, @p1, @p2, @p3, @p4, 'prueba', GETDATE())",
                            concepto, empleado, fecha, importe, movimiento)
    End Sub

    ''' <summary>Un prestamo de la empresa 01 en el estatus dado; regresa su numero.</summary>
    Private Shared Function NuevoPrestamo(empleado As Integer, estatus As String, importe As Decimal, periodos As Integer, descuento As Decimal) As Integer
        ' The loan number is the current maximum plus one, or 1 on an empty table through
        ' COALESCE. The loan is dated today with type SEMANAL, so the today ± 5 window in Consulta
        ' always includes it.
        LoginTests.Ejecutar("INSERT INTO Nom_Prestamos (prestamo, fecha, id_empresa, id_empleado, tipo_prestamo, importe, periodos, descuento, estatus, fum) " &
                            "SELECT COALESCE(MAX(prestamo), 0) + 1, @p0, '01', @p1, 'SEMANAL', @p2, @p3, @p4, @p5, GETDATE() FROM Nom_Prestamos",
                            Date.Today, empleado, importe, periodos, descuento, estatus)
        ' Read back as MAX(prestamo), which is the row just inserted as long as nothing else
        ' inserts loans in between.
        Return CInt(Valores("SELECT MAX(prestamo) FROM Nom_Prestamos")(0)(0))
    End Function

    ''' <summary>
    ''' Sets the name filter and a date window of today minus 5 to today plus 5, refreshes, and
    ''' returns the grid. The status filter is not touched, so the caller's choice in
    ''' CboEstatusConsulta, or the form's default, still applies.
    ''' </summary>
    Private Shared Function Consulta(f As ErpNominas_Abc_Prestamos_Empleados, nombre As String) As DataGridView
        f.TxtNombreConsulta.Text = nombre
        f.DpFechaIniConsulta.Value = Date.Today.AddDays(-5)
        f.DpFechaFinConsulta.Value = Date.Today.AddDays(5)
        Clic(f, "CmdRefrescar")
        Return f.Grid
    End Function

    <Fact>
    Public Sub UnPrestamoSeSolicitaListaModificaConsultaImprimeAutorizaRegresaACapturaYElimina()
        Dim id = NuevoEmpleado("ANA PRESTAMO", 800D, Date.Today.AddYears(-2))
        ' Confirmations containing "Deseas" are answered Yes and success notices OK. The final
        ' assertion checks that no message shown during the whole lifecycle contained "Error".
        Using c = New Contestador().MsgBox("Deseas", DialogResult.Yes).MsgBox("correctamente", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Prestamos_Empleados)("OPERACIONES")
            Clic(f, "CmdAgregar")
            ' The minimum wage is already filled in when a new request opens, before any employee
            ' is chosen. The capacity check below is based on it.
            Assert.Equal("278.80", f.TxtSalarioMinimo.Text)
            f.TxtCodEmpleado.Text = CStr(id)
            ' Leaving the employee code runs the handler that loads the name and the default loan
            ' type for that employee.
            Salir(f.TxtCodEmpleado)
            Assert.Equal("ANA PRESTAMO", f.TxtNombreEmpleado.Text)
            Assert.Equal("SEMANAL", f.CmbTipoPrestamo.Text)
            f.TxtImportePrestamo.Value = 3000D
            Salir(f.TxtImportePrestamo)
            f.TxtPeriodos.Value = 10D
            Salir(f.TxtPeriodos)
            ' Aceptar saves the request in CAPTURA status with the discount per period computed
            ' from the amount and the periods.
            Clic(f, "CmdAceptar")
            ' sueldo 800 x 6 dias = 4800; capacidad por periodo (4800/7 - 278.80) x 0.3 x 7
            Dim p = Valores("SELECT prestamo, importe, periodos, descuento, estatus, sueldo, periodo_solicitado FROM Nom_Prestamos WHERE id_empleado = @p0", id).Single()
            ' 3000 over 10 periods gives a discount of 300. The stored sueldo 4800 is the daily
            ' 800 times 6 days, as the earlier comment states.
            Assert.Equal({3000D, 10D, 300D, 4800D}, {CDec(p(1)), CDec(p(2)), CDec(p(3)), CDec(p(5))})
            Assert.Equal("CAPTURA", p(4))
            ' Worked example: 4800 / 7 = 685.714…, minus 278.80 = 406.914…, times 0.3 = 122.074…,
            ' times 7 = 854.52 per period, and times 10 periods = 8545.20 in periodo_solicitado.
            Assert.Equal(Math.Round((4800D / 7D - 278.8D) * 0.3D * 7D * 10D, 2), Math.Round(CDec(p(6)), 2))
            ' el renglon que Aceptar agrega al grid lleva el folio nuevo y el importe
            Dim r = f.Grid.Rows(f.Grid.Rows.Count - 1)
            ' Aceptar appends a row to the grid, so the last row carries the new loan number. The
            ' amount appears with thousands grouping, "3,000.00".
            Assert.Equal({CStr(p(0)), "3,000.00"}, {r.Cells("ColMovimiento").Value, r.Cells("ColImporte").Value})

            f.CboEstatusConsulta.Text = "AUTORIZADO"
            ' With the AUTORIZADO filter only one row remains, which means no authorized loan for
            ' this name; with CAPTURA the count is one higher because the new request appears.
            Assert.Equal(1, Consulta(f, "ANA PRESTAMO").Rows.Count)
            f.CboEstatusConsulta.Text = "CAPTURA"
            Dim g = Consulta(f, "ANA PRESTAMO")
            Assert.Equal(2, g.Rows.Count)
            ' A request in CAPTURA shows the text AUTORIZAR in its authorize column; a PROGRAMADO
            ' loan leaves that cell empty, as a later test checks.
            Assert.Equal({"AUTORIZAR", CStr(p(0)), "CAPTURA"}, {g.Rows(0).Cells("ColAutorizar").Value, g.Rows(0).Cells("ColMovimiento").Value, g.Rows(0).Cells("ColEstatus").Value})

            ' Setting CurrentCell picks the row that Modificar, Desactualizar and Eliminar act on.
            g.CurrentCell = g.Rows(0).Cells("ColNombre")
            Clic(f, "CmdModificar")
            Assert.Equal("278.80", f.TxtSalarioMinimo.Text)
            f.TxtImportePrestamo.Value = 2000D
            Salir(f.TxtImportePrestamo)
            Clic(f, "CmdAceptar")
            ' Lowering the amount to 2000 over the same 10 periods recomputes the discount to 200
            ' when the field is left. Aceptar writes both values and updates the existing grid row
            ' instead of adding a new one.
            Assert.Equal({2000D, 200D}, Valores("SELECT importe, descuento FROM Nom_Prestamos WHERE id_empleado = @p0", id).Single().Select(Function(v) CDec(v)))
            Assert.Equal("2,000.00", g.Rows(0).Cells("ColImporte").Value)

            ' Consultar reloads the request read-only, with the amount disabled; Aceptar then
            ' leaves that mode before printing.
            Clic(f, "CmdConsultar")
            Assert.Equal("ANA PRESTAMO", f.TxtNombreEmpleado.Text)
            Assert.False(f.TxtImportePrestamo.Enabled)
            Clic(f, "CmdAceptar")

            ' Printing a CAPTURA request fills the report viewer with Prestamo.rpt. The amount
            ' 2000 appears in words as "DOS MIL", next to the demo company's name.
            Clic(f, "BtnReporte")
            Dim visor = Application.OpenForms.OfType(Of Erp_Visor_Reportes).Single()
            Dim fila = visor.Visor.Grid.Rows(0)
            Assert.EndsWith("Prestamo.rpt", glb_objeto_reporte.FileName)
            Assert.Equal({"ANA PRESTAMO", "DOS MIL", "EMPRESA DEMO S.A. DE C.V."}, {fila.Cells("Nombre").Value, fila.Cells("Importeletra").Value, fila.Cells("Nombre_empresa").Value})
            visor.Close()

            ' Double-clicking the authorize cell sets AUTORIZADO both in Nom_Prestamos and in the
            ' grid row.
            DobleClic(g, "ColAutorizar", 0)
            Assert.Equal("AUTORIZADO", Valores("SELECT estatus FROM Nom_Prestamos WHERE id_empleado = @p0", id).Single()(0))
            Assert.Equal("AUTORIZADO", g.Rows(0).Cells("ColEstatus").Value)

            ' Desactualizar acts on the current row, the same one just authorized, and returns it
            ' to CAPTURA.
            Clic(f, "CmdDesactualizar")
            Assert.Equal("CAPTURA", Valores("SELECT estatus FROM Nom_Prestamos WHERE id_empleado = @p0", id).Single()(0))

            g.CurrentCell = g.Rows(0).Cells("ColNombre")
            ' Eliminar removes the request row itself; the employee has no loan left afterwards.
            Clic(f, "CmdEliminar")
            Assert.Empty(Valores("SELECT prestamo FROM Nom_Prestamos WHERE id_empleado = @p0", id))
            Assert.DoesNotContain(c.Mensajes, Function(m) m.Contains("Error"))
        End Using
    End Sub

    <Fact>
    Public Sub UnEmpleadoConPrestamoEnCapturaOAutorizadoNoPideOtro()
        Dim id = NuevoEmpleado("LUIS DOBLE", 700D, Date.Today.AddYears(-3))
        ' An AUTORIZADO loan already exists, which should block a second request for the same
        ' employee.
        NuevoPrestamo(id, "AUTORIZADO", 1000D, 5, 200D)
        Using c = New Contestador().MsgBox("Prestamo Cancelado", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Prestamos_Empleados)("OPERACIONES")
            Clic(f, "CmdAgregar")
            f.TxtCodEmpleado.Text = CStr(id)
            Salir(f.TxtCodEmpleado)
            ' The refusal names the count and the two blocking statuses. "Prestamo Cancelado" is
            ' answered OK as well.
            Assert.Contains(c.Mensajes, Function(m) m.Contains("1 solicitud de prestamo en estatus CAPTURA O AUTORIZADO"))
            ' Stripping zeros and dots accepts "", "0" or "0.00". The salary field must not be
            ' filled with a real value once the request is refused.
            Assert.Equal("", f.TxtSueldo.Text.Replace("0", "").Replace(".", ""))
        End Using
    End Sub

    <Fact>
    Public Sub UnaSolicitudQueFallaAlImprimirseRegresaElCursor()
        Dim id = NuevoEmpleado("PIA SIN INGRESO", 700D, Date.Today.AddYears(-3))
        ' A NULL hiring date makes printing this request fail. The test needs the error path, not
        ' a successful report.
        LoginTests.Ejecutar("UPDATE Nom_Empleados SET FechaIngreso = NULL WHERE Id_Empleado = @p0", id)
        NuevoPrestamo(id, "CAPTURA", 1000D, 5, 200D)
        Using c = New Contestador().MsgBox("Deseas", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Prestamos_Empleados)("OPERACIONES")
            Dim g = Consulta(f, "PIA SIN INGRESO")
            g.CurrentCell = g.Rows(0).Cells("ColNombre")
            Clic(f, "BtnReporte")
            ' la pregunta y el error de la solicitud (el empleado no tiene fecha de ingreso)
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Equal(Cursors.Default, f.Cursor)
        End Using
    End Sub

    <Fact>
    Public Sub UnPrestamoProgramadoNoSeImprimeAutorizaRegresaModificaNiElimina()
        Dim id = NuevoEmpleado("LIA PROGRAMADA", 700D, Date.Today.AddYears(-3))
        ' A PROGRAMADO loan already has its discounts scheduled. None of the actions below may
        ' print it or change its status.
        Dim prestamo = NuevoPrestamo(id, "PROGRAMADO", 1000D, 5, 200D)
        Using c = New Contestador().MsgBox("PROGRAMADO", DialogResult.OK).MsgBox("CAPTURA", DialogResult.OK).MsgBox("Deseas", DialogResult.Yes)
            Dim f = Abrir(Of ErpNominas_Abc_Prestamos_Empleados)("OPERACIONES")
            Dim g = Consulta(f, "LIA PROGRAMADA")
            ' Programmed loans show nothing in the authorize column.
            Assert.Equal("", g.Rows(0).Cells("ColAutorizar").Value)
            ' Each button acts on the same current row, which is set again before every click in
            ' case a previous click moved it.
            For Each nombre In {"BtnReporte", "CmdDesactualizar", "CmdModificar", "CmdEliminar"}
                g.CurrentCell = g.Rows(0).Cells("ColNombre")
                Clic(f, nombre)
            Next
            DobleClic(g, "ColAutorizar", 0)
            ' The four buttons and the authorize double-click produce five messages in all. The
            ' report viewer must stay closed, and the status check after the Using block confirms
            ' the loan is still PROGRAMADO.
            Assert.Equal(5, c.Mensajes.Count)
            Assert.Empty(Application.OpenForms.OfType(Of Erp_Visor_Reportes))
        End Using
        Assert.Equal("PROGRAMADO", Valores("SELECT estatus FROM Nom_Prestamos WHERE prestamo = @p0", prestamo).Single()(0))
    End Sub

    <Fact>
    Public Sub UnPrestamoAutorizadoSeProgramaEnDescuentosSemanalesYUnoSeCambiaDeFecha()
        Dim id = NuevoEmpleado("EVA PROGRAMA", 900D, Date.Today.AddYears(-4))
        ' 1000 over 3 periods with a discount of 333.34. Three full discounts would exceed the
        ' amount, so the schedule must shorten the last one.
        Dim prestamo = NuevoPrestamo(id, "AUTORIZADO", 1000D, 3, 333.34D)
        Dim inicio = Date.Today.AddDays(3)
        Dim nueva = inicio.AddDays(30)
        Using c As New Contestador()
            c.MsgBox("Deseas", DialogResult.Yes).MsgBox("se cambio al dia", DialogResult.OK)
            ' The handler gets the date-change dialog. It checks the loan and employee numbers
            ' passed in from the clicked row, then sets the new date and accepts.
            c.Al("ErpNominas_Cambiar_Fecha_Prestamo", Sub(d)
                                                           Dim cf = DirectCast(d, ErpNominas_Cambiar_Fecha_Prestamo)
                                                           Assert.Equal({CStr(prestamo), CStr(id)}, {cf.TxtPrestamo.Text, cf.TxtCodEmpleado.Text})
                                                           cf.DpFechaNueva.Value = nueva
                                                           cf.CmdAceptar.PerformClick()
                                                       End Sub)
            Dim visto As New List(Of Object)
            c.Al("ErpNominas_Pagos_Prestamos", Sub(d)
                                                   Dim pp = DirectCast(d, ErpNominas_Pagos_Prestamos)
                                                   ' Any exception is recorded in visto so the later
                                                   ' assertion on visto shows it. Finally always
                                                   ' cancels, so the modal dialog closes and control
                                                   ' returns to the test.
                                                   Try
                                                       ' visto collects, in order: Aceptar enabled before
                                                       ' scheduling, the grid row count after scheduling,
                                                       ' and Aceptar enabled afterwards. The expected list
                                                       ' is True, 4, False.
                                                       visto.Add(Boton(pp, "CmdAceptar").Enabled)
                                                       pp.dpFechaInicio.Value = inicio
                                                       Clic(pp, "CmdAceptar")
                                                       ' Four rows means three weekly discounts plus the
                                                       ' totals row.
                                                       visto.Add(pp.Grid.Rows.Count)
                                                       visto.Add(Boton(pp, "CmdAceptar").Enabled)
                                                       ' Row 1 is the second weekly discount, dated inicio
                                                       ' + 7. Double-clicking its date opens the
                                                       ' date-change dialog handled above.
                                                       DobleClic(pp.Grid, "ColFecha", 1)
                                                   Catch ex As Exception
                                                       ' The inner exception is preferred when there is
                                                       ' one.
                                                       visto.Add(If(ex.InnerException, ex).ToString())
                                                   Finally
                                                       Clic(pp, "CmdCancela")
                                                   End Try
                                               End Sub)
            Dim f = Abrir(Of ErpNominas_Abc_Prestamos_Empleados)("OPERACIONES")
            Dim g = Consulta(f, "EVA PROGRAMA")
            g.CurrentCell = g.Rows(0).Cells("ColNombre")
            Clic(f, "CmdProgramarPago")
            Assert.Equal({True, 4, False}, visto)
            Assert.DoesNotContain(c.Mensajes, Function(m) m.Contains("Error"))
        End Using
        ' Accepting the schedule moves the loan from AUTORIZADO to PROGRAMADO.
        Assert.Equal("PROGRAMADO", Valores("SELECT estatus FROM Nom_Prestamos WHERE prestamo = @p0", prestamo).Single()(0))
        Dim descuentos = Valores("SELECT fecha, deduccion FROM Nom_Deducciones WHERE concepto = 'DESCUENTOS PRESTAMOS' AND movimiento = @p0 AND id_empleado = @p1 ORDER BY fecha", prestamo, id)
        ' The discounts were weekly: inicio, inicio + 7 and inicio + 14. The one dated inicio + 7
        ' moved to nueva (inicio + 30), so ordered by date they read inicio, inicio + 14, nueva.
        Assert.Equal({inicio, inicio.AddDays(14), nueva}, descuentos.Select(Function(d) CDate(d(0)).Date))
        ' The first two discounts took 333.34 each (666.68 in total), so the last one covers 1000
        ' − 666.68 = 333.32. The moved discount keeps its 333.34 and sorts last.
        Assert.Equal({333.34D, 333.32D, 333.34D}, descuentos.Select(Function(d) Math.Round(CDec(d(1)), 2)))
    End Sub

    <Fact>
    Public Sub CuandoLosDescuentosIgualesNoLleganAlImporteElUltimoCubreLoQueFalta()
        Dim id = NuevoEmpleado("NOE FALTANTE", 900D, Date.Today.AddYears(-4))
        ' Three discounts of 333.33 add up to 999.99, one cent short of the amount.
        Dim prestamo = NuevoPrestamo(id, "AUTORIZADO", 1000D, 3, 333.33D)
        Using c = New Contestador().MsgBox("Deseas", DialogResult.Yes)
            c.Al("ErpNominas_Pagos_Prestamos", Sub(d)
                                                   ' The handler accepts the dialog's default start
                                                   ' date and then closes it.
                                                   Clic(d, "CmdAceptar")
                                                   Clic(d, "CmdCancela")
                                               End Sub)
            Dim f = Abrir(Of ErpNominas_Abc_Prestamos_Empleados)("OPERACIONES")
            Dim g = Consulta(f, "NOE FALTANTE")
            g.CurrentCell = g.Rows(0).Cells("ColNombre")
            Clic(f, "CmdProgramarPago")
            Assert.DoesNotContain(c.Mensajes, Function(m) m.Contains("Error"))
        End Using
        Dim descuentos = Valores("SELECT deduccion FROM Nom_Deducciones WHERE concepto = 'DESCUENTOS PRESTAMOS' AND movimiento = @p0 AND id_empleado = @p1 ORDER BY fecha", prestamo, id)
        ' The missing cent goes to the last discount: 1000 − 666.66 = 333.34.
        Assert.Equal({333.33D, 333.33D, 333.34D}, descuentos.Select(Function(d) Math.Round(CDec(d(0)), 2)))
    End Sub

    <Fact>
    Public Sub UnPeriodoVacacionalSeAgregaListaConSusDiasModificaConsultaYElimina()
        ' Three years and twenty days of service: three completed years, with the anniversary
        ' already past.
        Dim ingreso = Date.Today.AddYears(-3).AddDays(-20)
        Dim id = NuevoEmpleado("OLGA VACACIONES", 600D, ingreso)
        Using c = New Contestador().MsgBox("Deseas", DialogResult.Yes)
            Dim f = Abrir(Of ErpNominas_Abc_Pagos_Vacaciones)("OPERACIONES")
            Clic(f, "CmdAgregar")
            f.TxtCodEmpleado.Text = CStr(id)
            Salir(f.TxtCodEmpleado)
            ' The vacation days follow from the completed years: 3 years gives 10 days here, and 2
            ' years gives 8 in the later rounding test.
            Assert.Equal({"OLGA VACACIONES", "3", "10"}, {f.TxtNombreEmpleado.Text, f.CmbAños.Text, f.CmbDias.Text})
            f.DpFechaIni.Value = Date.Today
            f.TxtObservaciones.Text = "TERCER ANIVERSARIO"
            f.CmbEstatus.Text = "ACTIVO"
            Clic(f, "CmdAceptar")
            Dim nueva = f.Grid.Rows(f.Grid.Rows.Count - 1)
            ' The new grid row shows the hiring date and the start date in dd/MM/yyyy, the format
            ' set up by the es-MX culture.
            Assert.Equal({Format(ingreso, "dd/MM/yyyy"), Format(Date.Today, "dd/MM/yyyy")}, {CStr(nueva.Cells("ColFechaIng").Value), CStr(nueva.Cells("ColFecha_Base").Value)})
            ' The period is found by employee, años 3 and dias 10. Single() fails if Aceptar saved
            ' nothing or saved twice.
            Dim mov = CInt(Valores("SELECT movimiento FROM Nom_Pagos_Vacaciones WHERE id_empleado = @p0 AND años = 3 AND dias = 10", id).Single()(0))

            ' Adds a paid VACACIONES perception of 1200 for 2 days and one 'Vaca' movement, both
            ' tied to the period's movement number, so the listing has taken and paid days to
            ' report.
            LoginTests.Ejecutar("INSERT INTO Nom_Percepciones (id_empresa, concepto, id_empleado, movimiento, fecha, percepcion, dias_pago, fum) VALUES ('01', 'VACACIONES', @p0, @p1, GETDATE(), 1200, 2, GETDATE()); " &
                                "INSERT INTO Nom_Movimientos (id_empresa, id_empleado, fecha, hora, movimiento) VALUES ('01', @p0, GETDATE(), 'Vaca', @p1)", id, mov)
            f.TxtFiltro.Text = "OLGA VACACIONES"
            f.DpFechaIniConsulta.Value = Date.Today.AddDays(-1)
            f.DpFechaFinConsulta.Value = Date.Today.AddDays(1)
            Clic(f, "cmdRefrescar")
            Dim fila = f.Grid.Rows(0)
            ' Remaining days: the 10 granted minus 1 taken minus 2 paid gives 7.
            Assert.Equal({CStr(mov), "10", "1", "2", "1,200.00", "7"},
                         {"ColMovto", "ColDias", "ColDiasTom", "ColDiasPag", "ColDIneroPagado", "ColDiasRest"}.Select(Function(n) CStr(fila.Cells(n).Value)))

            f.Grid.CurrentCell = fila.Cells("ColMovto")
            ' Modificar edits the period under CurrentCell; only the observations change.
            Clic(f, "CmdModificar")
            f.TxtObservaciones.Text = "AJUSTADO"
            Clic(f, "CmdAceptar")
            Assert.Equal("AJUSTADO", Valores("SELECT observaciones FROM Nom_Pagos_Vacaciones WHERE movimiento = @p0", mov).Single()(0))

            ' Consultar reloads the period into the capture fields, where the edited observations
            ' must appear.
            Clic(f, "CmdConsultar")
            Assert.Equal({CStr(mov), "AJUSTADO"}, {f.TxtMovto.Text, f.TxtObservaciones.Text})
            Clic(f, "CmdAceptar")

            f.Grid.CurrentCell = f.Grid.Rows(0).Cells("ColMovto")
            ' Eliminar on the first listed row deletes the period by its movement number.
            Clic(f, "CmdEliminar")
            Assert.Empty(Valores("SELECT movimiento FROM Nom_Pagos_Vacaciones WHERE movimiento = @p0", mov))
            Assert.DoesNotContain(c.Mensajes, Function(m) m.Contains("Error"))
        End Using
    End Sub

    <Fact>
    Public Sub UnPeriodoQueCruzaUnVeintinueveDeFebreroTerminaElDiaAntesDelAniversario()
        ' An "Error" message would be answered, but the assertion requires that none appears.
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Pagos_Vacaciones)("OPERACIONES")
            Clic(f, "CmdAgregar")
            ' Del 1 de junio de 2023 al aniversario cae el 29 de febrero de 2024
            f.DpFechaIni.Value = New Date(2023, 6, 1)
            ' The period ends the day before the anniversary (31 May 2024), even though 29 Feb
            ' 2024 lies inside it.
            Assert.Equal(New Date(2024, 5, 31), f.DpFechaFin.Value.Date)
            f.DpFechaIni.Value = New Date(2024, 6, 1)
            ' Starting one year later gives 31 May 2025 by the same rule.
            Assert.Equal(New Date(2025, 5, 31), f.DpFechaFin.Value.Date)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub InfonavitSeProgramaEnDescuentosQuincenalesYUnoSeCambiaDeFecha()
        Dim id = NuevoEmpleado("RAUL INFONAVIT", 500D, Date.Today.AddYears(-1))
        Dim nueva = Date.Today.AddDays(40)
        Using c As New Contestador()
            c.MsgBox("Deseas", DialogResult.Yes).MsgBox("se cambio al dia", DialogResult.OK)
            c.Al("ErpNominas_Cambiar_Fecha_Prestamo", Sub(d)
                                                           Dim cf = DirectCast(d, ErpNominas_Cambiar_Fecha_Prestamo)
                                                           cf.DpFechaNueva.Value = nueva
                                                           cf.CmdAceptar.PerformClick()
                                                       End Sub)
            Dim f = Abrir(Of ErpNominas_Pagos_Infonavit_Fonacot)("OPERACIONES")
            f.TxtCodEmpleado.Text = CStr(id)
            ' Leaving the employee code loads the employee, including the ACTIVO status shown.
            Salir(f.TxtCodEmpleado)
            Assert.Equal("ACTIVO", f.TxtEstatus.Text)
            f.CmbConcepto.Text = "INFONAVIT"
            f.CmbTipoPago.Text = "QUINCENAL"
            f.CmbPeriodos.Text = "3"
            f.NumImporte.Value = 450D
            f.dpFecha.Value = Date.Today
            ' Three QUINCENAL periods of 450 starting today are written as deductions 15 days
            ' apart.
            Clic(f, "CmdAceptar")
            Dim filas = Valores("SELECT fecha, deduccion, movimiento FROM Nom_Deducciones WHERE concepto = 'INFONAVIT' AND id_empleado = @p0 ORDER BY fecha", id)
            Assert.Equal({Date.Today, Date.Today.AddDays(15), Date.Today.AddDays(30)}, filas.Select(Function(r) CDate(r(0)).Date))
            Assert.All(filas, Sub(r) Assert.Equal(450D, CDec(r(1))))
            ' Three discounts plus a totals row. The total, 1350, is 3 × 450.
            Assert.Equal(4, f.Grid.Rows.Count)
            Assert.Equal("RAUL INFONAVIT", f.Grid.Rows(0).Cells("ColNombre").Value)
            ' el total va bajo el importe
            Assert.Equal("1,350.00", f.Grid.Rows(3).Cells("ColImporte").Value)

            ' Double-clicking the date in row 0 (today's discount) opens the date-change dialog.
            ' The remaining dates become today + 15, today + 30 and nueva (today + 40).
            DobleClic(f.Grid, "ColFecha", 0)
            Assert.DoesNotContain(c.Mensajes, Function(m) m.Contains("Error"))
        End Using
        Assert.Equal({Date.Today.AddDays(15), Date.Today.AddDays(30), nueva},
                     Valores("SELECT fecha FROM Nom_Deducciones WHERE concepto = 'INFONAVIT' AND id_empleado = @p0 ORDER BY fecha", id).Select(Function(r) CDate(r(0)).Date))
    End Sub

    <Fact>
    Public Sub LasDeduccionesSeFiltranBorranReprogramanYExportan()
        Dim id = NuevoEmpleado("ZOE DEDUCCIONES", 500D, Date.Today.AddYears(-1))
        ' Both concepts are registered for company 01 so the concept filter can offer them.
        LoginTests.Ejecutar("INSERT INTO Nom_Conceptos (id_empresa, concepto, tipo) VALUES ('01', 'AHORRO', 'DEDUCCION'), ('01', 'DESCUENTOS PRESTAMOS', 'DEDUCCION')")
        Deduccion("AHORRO", id, Date.Today, 150D, 0)
        ' Movement 77 marks this as a programmed loan discount rather than one entered by hand.
        Deduccion("DESCUENTOS PRESTAMOS", id, Date.Today, 250D, 77)
        Dim nueva = Date.Today.AddDays(7)
        Using c As New Contestador()
            c.MsgBox("Deseas", DialogResult.Yes).MsgBox("Eliminar movimiento", DialogResult.Yes).MsgBox("se cambio al dia", DialogResult.OK)
            c.Al("ErpNominas_Cambiar_Fecha_Prestamo", Sub(d)
                                                           Dim cf = DirectCast(d, ErpNominas_Cambiar_Fecha_Prestamo)
                                                           cf.DpFechaNueva.Value = nueva
                                                           cf.CmdAceptar.PerformClick()
                                                       End Sub)
            Dim f = Abrir(Of ErpNominas_Deducciones)("REPORTES")
            f.CmbId_SucursalConsulta.Text = "01"
            f.TxtFiltroEmpleado.Text = "ZOE DEDUCCIONES"
            f.DpFechaIniConsulta.Value = Date.Today.AddDays(-1)
            f.dpFechaFinConsulta.Value = Date.Today.AddDays(1)
            f.CboConceptoNominaDet.Text = "AHORRO"
            ' The department list entry is picked by its "01 - " prefix, the code followed by its
            ' description.
            f.LstDeptos.SelectedItem = f.LstDeptos.Items.Cast(Of String).First(Function(d) d.StartsWith("01 - "))
            Clic(f, "CmdRefrescar")
            Assert.Equal({"AHORRO", "150.00"}, {f.Grid.Rows(0).Cells("ColTipoPercepcion").Value, f.Grid.Rows(0).Cells("ColImporte").Value})
            ' Two rows: the AHORRO deduction and one extra row in the grid.
            Assert.Equal(2, f.Grid.Rows.Count)

            f.CboConceptoNominaDet.Text = "TODOS"
            Clic(f, "CmdRefrescar")
            Assert.Equal(3, f.Grid.Rows.Count)
            ' Row 0 is the AHORRO deduction (movimiento 0). After the Yes to "Eliminar movimiento"
            ' it is deleted from the table.
            DobleClic(f.Grid, "ColBorrar", 0)
            Assert.Empty(Valores("SELECT Id FROM Nom_Deducciones WHERE concepto = 'AHORRO' AND id_empleado = @p0", id))

            ' The loan discount with movimiento 77 is now row 0. The same double-click on it ends
            ' with the row still present but dated nueva, through the date-change dialog.
            DobleClic(f.Grid, "ColBorrar", 0)
            Assert.Equal(nueva, CDate(Valores("SELECT fecha FROM Nom_Deducciones WHERE movimiento = 77 AND id_empleado = @p0", id).Single()(0)).Date)

            ' La exportacion deja la cultura en en-US (Exporta_a_Excel_G), por eso va al final
            f.dpFechaFinConsulta.Value = nueva
            Clic(f, "CmdRefrescar")
            ' A different saved path after the click shows that the export produced a new file.
            Dim antes = XlApp.LastSavedPath
            Clic(f, "BtnExportarAExcel")
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            ' Reads the exported rows for the sheet named after the grid and requires one row with
            ' both the employee and the concept.
            Assert.Contains(ExportarYReportesTests.Renglones(XlApp.LastSavedPath, f.Grid.Name), Function(r) r.Contains("ZOE DEDUCCIONES") AndAlso r.Contains("DESCUENTOS PRESTAMOS"))
            Assert.DoesNotContain(c.Mensajes, Function(m) m.Contains("Error"))
        End Using
    End Sub

    <Fact>
    Public Sub DeDosDeduccionesDelMismoConceptoYDiaSeBorraSoloLaElegida()
        Dim id = NuevoEmpleado("LUIS DOS DEDUCCIONES", 500D, Date.Today.AddYears(-1))
        ' Un descuento FONACOT programado (movimiento 5) y otro capturado a mano el mismo dia
        Deduccion("FONACOT", id, Date.Today, 80D, 5)
        Deduccion("FONACOT", id, Date.Today, 100D, 0)
        Using c = New Contestador().MsgBox("Eliminar movimiento", DialogResult.Yes)
            Dim f = Abrir(Of ErpNominas_Deducciones)("REPORTES")
            f.CmbId_SucursalConsulta.Text = "01"
            f.TxtFiltroEmpleado.Text = "LUIS DOS DEDUCCIONES"
            f.DpFechaIniConsulta.Value = Date.Today.AddDays(-1)
            f.dpFechaFinConsulta.Value = Date.Today.AddDays(1)
            f.CboConceptoNominaDet.Text = "TODOS"
            Clic(f, "CmdRefrescar")
            Assert.Equal(3, f.Grid.Rows.Count)
            ' The row is found by its movement number, so the test does not depend on how the grid
            ' sorts the two deductions.
            DobleClic(f.Grid, "ColBorrar", f.Grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColMovimiento").Value) = "0").Index)
            ' Only the delete confirmation appears; a hand-entered deduction does not lead to the
            ' date-change dialog.
            Assert.Single(c.Mensajes)
            Assert.Equal(2, f.Grid.Rows.Count)
        End Using
        ' Only the programmed 80 remains; the deletion did not take every row matching the concept
        ' and day.
        Assert.Equal({80D}, Valores("SELECT deduccion FROM Nom_Deducciones WHERE id_empleado = @p0", id).Select(Function(r) CDec(r(0))))
    End Sub

    <Fact>
    Public Sub LasPercepcionesSeFiltranPorPeriodoConceptoYSucursalSeBorranYExportan()
        Dim id = NuevoEmpleado("IVAN PERCEPCIONES", 500D, Date.Today.AddYears(-1))
        ' One bonus today and one 40 days ago. The second one falls outside the today ± 1 window.
        LoginTests.Ejecutar("INSERT INTO Nom_Conceptos (id_empresa, concepto, tipo) VALUES ('01', 'BONO', 'PERCEPCION'); " &
                            "INSERT INTO Nom_Percepciones (id_empresa, concepto, id_empleado, movimiento, fecha, percepcion, fum) VALUES ('01', 'BONO', @p0, 0, @p1, 300, GETDATE()), ('01', 'BONO', @p0, 0, @p2, 999, GETDATE())",
                            id, Date.Today, Date.Today.AddDays(-40))
        Using c = New Contestador().MsgBox("Deseas", DialogResult.Yes).MsgBox("Eliminar movimiento", DialogResult.Yes)
            Dim f = Abrir(Of ErpNominas_Percepciones)("REPORTES")
            f.CmbId_SucursalConsulta.Text = "01"
            f.TxtFiltroEmpleado.Text = "IVAN PERCEPCIONES"
            f.DpFechaIniConsulta.Value = Date.Today.AddDays(-1)
            f.dpFechaFinConsulta.Value = Date.Today.AddDays(1)
            f.CboConceptoNominaDet.Text = "BONO"
            Clic(f, "CmdRefrescar")
            ' One bonus row plus the extra row. The 999 bonus is filtered out by date.
            Assert.Equal(2, f.Grid.Rows.Count)
            Assert.Equal("300.00", f.Grid.Rows(0).Cells("ColImporte").Value)

            Dim antes = XlApp.LastSavedPath
            Clic(f, "BtnExportarAExcel")
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Assert.Contains(ExportarYReportesTests.Renglones(XlApp.LastSavedPath, f.Grid.Name), Function(r) r.Contains("IVAN PERCEPCIONES"))

            ' After the confirmation, double-clicking Borrar on row 0 deletes today's 300 bonus.
            ' The 999 bonus outside the window stays.
            DobleClic(f.Grid, "ColBorrar", 0)
            Assert.Equal({999D}, Valores("SELECT percepcion FROM Nom_Percepciones WHERE id_empleado = @p0", id).Select(Function(r) CDec(r(0))))
            Assert.DoesNotContain(c.Mensajes, Function(m) m.Contains("Error"))
        End Using
    End Sub

    <Fact>
    Public Sub DeDosPercepcionesDelMismoConceptoYDiaSeBorraSoloLaElegida()
        Dim id = NuevoEmpleado("ANA DOS PERCEPCIONES", 500D, Date.Today.AddYears(-1))
        ' Dos periodos vacacionales (movimientos 1 y 2) pagados el mismo dia
        LoginTests.Ejecutar("INSERT INTO Nom_Percepciones (id_empresa, concepto, id_empleado, movimiento, fecha, percepcion, fum) VALUES ('01', 'VACACIONES', @p0, 1, @p1, 1200, GETDATE()), ('01', 'VACACIONES', @p0, 2, @p1, 600, GETDATE())",
                            id, Date.Today)
        Using c = New Contestador().MsgBox("Eliminar movimiento", DialogResult.Yes)
            Dim f = Abrir(Of ErpNominas_Percepciones)("REPORTES")
            f.CmbId_SucursalConsulta.Text = "01"
            f.TxtFiltroEmpleado.Text = "ANA DOS PERCEPCIONES"
            f.DpFechaIniConsulta.Value = Date.Today.AddDays(-1)
            f.dpFechaFinConsulta.Value = Date.Today.AddDays(1)
            f.CboConceptoNominaDet.Text = "TODOS"
            Clic(f, "CmdRefrescar")
            Assert.Equal(3, f.Grid.Rows.Count)
            ' Movement 2 (the 600) is chosen by value, not by position.
            DobleClic(f.Grid, "ColBorrar", f.Grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColMovimiento").Value) = "2").Index)
            Assert.Single(c.Mensajes)
            ' After deleting the 600, both the remaining perception and the totals row read 1200.
            Assert.Equal({"1,200.00", "1,200.00"}, f.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColImporte").Value)))
        End Using
        Assert.Equal({1200D}, Valores("SELECT percepcion FROM Nom_Percepciones WHERE id_empleado = @p0", id).Select(Function(r) CDec(r(0))))
    End Sub

    <Fact>
    Public Sub UnPeriodoDeUnEmpleadoMasAntiguoSeConsultaDespuesDeTeclearUnoMasNuevo()
        ' An employee hired on 2 May 2012 who has a recorded vacation period. His dates must come
        ' back intact after another employee was typed.
        Dim antiguo = NuevoEmpleado("RAUL ANTIGUO", 500D, New Date(2012, 5, 2))
        Dim nuevo = NuevoEmpleado("SARA NUEVA", 500D, Date.Today.AddYears(-1))
        ' The movement number is the current maximum plus one. All dates are today, so the today ±
        ' 1 window finds the period.
        LoginTests.Ejecutar("INSERT INTO Nom_Pagos_Vacaciones (movimiento, id_empresa, id_empleado, fecha, fecha_inicial, fecha_final, años, dias, fum) " &
                            "SELECT COALESCE(MAX(movimiento), 0) + 1, '01', @p0, @p1, @p1, @p1, 12, 22, GETDATE() FROM Nom_Pagos_Vacaciones", antiguo, Date.Today)
        Using c = New Contestador().MsgBox("Cancelada", DialogResult.OK).MsgBox("periodo vacacional", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Pagos_Vacaciones)("OPERACIONES")
            Clic(f, "CmdAgregar")
            ' Typing the newer employee into a new period loads that employee's data into the
            ' form. Cancelling must not leave that data in the way of the next query.
            f.TxtCodEmpleado.Text = CStr(nuevo)
            Salir(f.TxtCodEmpleado)
            Clic(f, "CmdCancela")
            f.TxtFiltro.Text = "RAUL ANTIGUO"
            f.DpFechaIniConsulta.Value = Date.Today.AddDays(-1)
            f.DpFechaFinConsulta.Value = Date.Today.AddDays(1)
            Clic(f, "cmdRefrescar")
            f.Grid.CurrentCell = f.Grid.Rows(0).Cells("ColMovto")
            Clic(f, "CmdConsultar")
            ' Consultar must show the older employee's own name and hiring date, not the ones
            ' loaded for the newer employee.
            Assert.Equal({"RAUL ANTIGUO", "02/05/2012"}, {f.TxtNombreEmpleado.Text, f.DpFechaIngreso.Value.ToString("dd/MM/yyyy")})
            ' Only one message appears during the whole sequence.
            Assert.Single(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub ElDobleClicEnElRenglonDeTotalesDeLosDescuentosDeUnPrestamoNoPideCambiarFecha()
        Dim id = NuevoEmpleado("TOTAL PRESTAMO", 500D, Date.Today.AddYears(-3))
        ' A programmed loan of 400 with two discounts of 200, dated in one and two weeks.
        Dim prestamo = NuevoPrestamo(id, "PROGRAMADO", 400D, 2, 200D)
        For Each d In {Date.Today.AddDays(7), Date.Today.AddDays(14)}
            Deduccion("DESCUENTOS PRESTAMOS", id, d, 200D, prestamo)
        Next
        Dim visto As New List(Of String)
        Using c = New Contestador().MsgBox("Deseas", DialogResult.Yes)
            c.Al("ErpNominas_Pagos_Prestamos", Sub(d)
                                                   Dim pagos = DirectCast(d, ErpNominas_Pagos_Prestamos).Grid
                                                   Try
                                                       ' Three rows and a total of 400.00 in row 2: the two
                                                       ' discounts plus the totals row.
                                                       visto.Add(pagos.Rows.Count & "|" & CStr(pagos.Rows(2).Cells("ColImporte").Value))
                                                       ' antes: tras el Si, la fecha en blanco tiraba el programa
                                                       DobleClic(pagos, "ColImporte", 2)
                                                   Finally
                                                       ' The dialog is closed whatever happens in the Try
                                                       ' block.
                                                       Clic(d, "CmdCancela")
                                                   End Try
                                               End Sub)
            Dim f = Abrir(Of ErpNominas_Abc_Prestamos_Empleados)("OPERACIONES")
            Dim g = Consulta(f, "TOTAL PRESTAMO")
            g.CurrentCell = g.Rows(0).Cells("ColNombre")
            Clic(f, "CmdProgramarPago")
            ' el renglon de totales no es un descuento: no se pregunta por su fecha
            Assert.Empty(c.Mensajes)
        End Using
        Assert.Equal({"3|400.00"}, visto)
    End Sub

    <Fact>
    Public Sub SalirDeLosPeriodosDeUnPrestamoNuevoSinEmpleadoNoFalla()
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Prestamos_Empleados)("OPERACIONES")
            Clic(f, "CmdAgregar")
            ' aun sin empleado (sin sueldo diario)
            Assert.Equal("", f.TxtSDI.Text)
            f.TxtPeriodos.Value = 4D
            ' Leaving the periods with no salary must produce a salary of 0.00 and no message at
            ' all.
            Salir(f.TxtPeriodos)
            Assert.Equal("0.00", f.TxtSueldo.Text)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub LasVacacionesSeDanPorLosAñosCumplidosNoPorLosRedondeados()
        ' 950 dias son 2.60 años: lleva dos años cumplidos
        Dim id = NuevoEmpleado("VACA REDONDEO", 500D, Date.Today.AddDays(-950))
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Pagos_Vacaciones)("OPERACIONES")
            Clic(f, "CmdAgregar")
            f.TxtCodEmpleado.Text = CStr(id)
            Salir(f.TxtCodEmpleado)
            ' 950 days is a little over 2.6 years, so the service field shows 2.60. Years and days
            ' still use 2 completed years and 8 days, not the 3 years that rounding would give.
            Assert.Equal({"VACA REDONDEO", "2.60", "2", "8"}, {f.TxtNombreEmpleado.Text, f.TxtAñosLaborales.Text, f.CmbAños.Text, f.CmbDias.Text})
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' Closes every open form, clears the dialog default instances, and restores the culture saved
    ''' at construction, so each test starts from the login screen with clean dialogs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot, because closing a form removes it from OpenForms while the loop
        ' runs.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        ' ShowDialog deja ocultas las instancias por omision; se liberan aqui y no en el finalizador
        Formas.ErpNominas_Pagos_Prestamos = Nothing
        Formas.ErpNominas_Cambiar_Fecha_Prestamo = Nothing
        ' Put back after the forms are closed, undoing both the constructor's es-MX and the en-US
        ' left by the Excel export.
        Threading.Thread.CurrentThread.CurrentCulture = Cultura
    End Sub

    <Fact>
    Public Sub ElDobleClicEnElFolioDeUnPrestamoAutorizadoAbreSuProgramacionDeDescuentos()
        Dim id = NuevoEmpleado("UGO FOLIO", 700D, Date.Today.AddYears(-3))
        ' An AUTORIZADO loan that has no discounts scheduled yet.
        Dim prestamo = NuevoPrestamo(id, "AUTORIZADO", 1000D, 5, 200D)
        Dim visto As String = Nothing
        ' The only expected message is the offer to schedule the discounts, answered Yes.
        Using c = New Contestador().MsgBox("deseas programar los descuentos", DialogResult.Yes)
            c.Al("ErpNominas_Pagos_Prestamos", Sub(d)
                                                   ' The dialog must receive the loan number from the
                                                   ' double-clicked row. The handler records it and
                                                   ' closes the dialog.
                                                   visto = DirectCast(d, ErpNominas_Pagos_Prestamos).TxtPrestamo.Text
                                                   Clic(d, "CmdCancela")
                                               End Sub)
            ' Opens the loan screen, lists this employee's loan and double-clicks the loan number
            ' in row 0.
            DobleClic(Consulta(Abrir(Of ErpNominas_Abc_Prestamos_Empleados)("OPERACIONES"), "UGO FOLIO"), "ColMovimiento", 0)
            Assert.Single(c.Mensajes)
        End Using
        Assert.Equal(CStr(prestamo), visto)
    End Sub
End Class
