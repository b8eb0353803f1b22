Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports misaNix
Imports XlApp = Microsoft.Office.Interop.Excel.Application

''' <summary>
''' Nomina: nominas de Microsip, lista de rayas con sus dialogos, reportes y layouts
''' bancarios, lista detallada y su respaldo, aguinaldos y PTU, abiertos desde el menu.
''' </summary>
<Collection("Programa")>
Public Class NominaTests
    Implements IDisposable

    ''' <summary>
    ''' Captured when the instance is built, before the constructor switches to es-MX; Dispose puts
    ''' it back so later test classes keep the runner's culture.
    ''' </summary>
    Private ReadOnly Cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
    ''' <summary>
    ''' Shared by all instances, so the script that prepares the external payroll database runs at
    ''' most once per process.
    ''' </summary>
    Private Shared MicrosipListo As Boolean

    Public Sub New(servidor As ServidorPrograma)
        servidor.Conectar()
        ' El programa corre en equipos de Mexico: fechas dia/mes/año
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-MX")
        ' Guarded by IF NOT EXISTS because the constructor runs before every test on the same
        ' database: department N1 with a limit of 1000 (used by the limit test), puesto OPERADOR
        ' NOMINA in N1 and expense department GN.
        LoginTests.Ejecutar("IF NOT EXISTS (SELECT 1 FROM Nom_Departamentos WHERE Cve_Depto = 'N1') " &
                            "INSERT INTO Nom_Departamentos (Cve_Depto, Descripcion, Id_Empresa, Frecuencia_Pago, Estatus, Limite_Percepciones) " &
                            "VALUES ('N1', 'NOMINA', '01', 'SEMANAL', 'ACTIVO', 1000); " &
                            "IF NOT EXISTS (SELECT 1 FROM Nom_Puestos WHERE Descripcion = 'OPERADOR NOMINA') INSERT INTO Nom_Puestos (Descripcion, Cve_Depto) VALUES ('OPERADOR NOMINA', 'N1'); " &
                            "IF NOT EXISTS (SELECT 1 FROM Nom_DeptoGastos WHERE Cve_Depto = 'GN') INSERT INTO Nom_DeptoGastos (Cve_Depto, Descripcion) VALUES ('GN', 'GASTOS NOMINA')")
    End Sub

    ''' <summary>Un empleado activo del departamento N1 en la empresa 01; regresa su clave.</summary>
    Private Shared Function Empleado(nombre As String, sueldo As Decimal, Optional tarjeta As String = "1234567890", Optional banco As String = "BANCOMER") As Integer
        ' Id_Empleado is MAX + 1 computed inside the INSERT; the SELECT over Nom_Puestos supplies
        ' Id_Puesto, so nothing is inserted if the seeded puesto is missing. Bindings: @p0 nombre,
        ' @p1 sueldo into SueldoReal and SueldoNominal, @p2 banco, @p3 tarjeta.
        LoginTests.Ejecutar("INSERT INTO Nom_Empleados (Id_Empleado, Nombre, Id_Empresa, Id_Sucursal, Rfc, Id_Puesto, Cve_Depto, Cve_DeptoGasto, Tipo, Estatus, EstatusOpe, Tipo_Pago, Banco, Tarjeta, Cuenta, Clabe, SueldoReal, SueldoNominal, FechaIngreso) " &
                            "SELECT (SELECT ISNULL(MAX(Id_Empleado), 0) + 1 FROM Nom_Empleados), @p0, '01', '01', 'XAXX010101000', Id_Puesto, 'N1', 'GN', 'FIJO', 'ACTIVO', 'ACTIVO', 'BANCO', @p2, @p3, '12345678901', '012180001234567891', @p1, @p1, '2020-01-01' FROM Nom_Puestos WHERE Descripcion = 'OPERADOR NOMINA'",
                            nombre, sueldo, banco, tarjeta)
        ' MAX by name, so when several tests create the same name the newest row is the one
        ' returned.
        Dim id = CInt(LoginTests.Escalar("SELECT MAX(Id_Empleado) FROM Nom_Empleados WHERE Nombre = @p0", nombre))
        ' The employee-company relation row for company 01 with Estatus 1, added besides
        ' Nom_Empleados.Id_Empresa.
        LoginTests.Ejecutar("INSERT INTO Nom_Rel_Emp_Emp (Id_Empleado, Id_Empresa, Estatus) VALUES (@p0, '01', 1)", id)
        Return id
    End Function

    Private Shared Sub Movimiento(tabla As String, id As Integer, fecha As String, concepto As String, importe As Decimal)
        ' Any table other than Nom_Percepciones is taken as deductions; the table and column names
        ' go into the SQL text while the values stay parameters.
        Dim columna = If(tabla = "Nom_Percepciones", "Percepcion", "Deduccion")
        LoginTests.Ejecutar("INSERT INTO " & tabla & " (Id_Empleado, Concepto, Fecha, " & columna & ", Id_Empresa, Movimiento, Fecha_Alta, Fum, Id_Usuario) VALUES (@p0, @p1, @p2, @p3, '01', '0', GETDATE(), GETDATE(), 'admin')", id, concepto, fecha, importe)
    End Sub

    Private Shared Sub Asistencia(id As Integer, ParamArray fechas() As String)
        For Each f In fechas
            ' One 'Asist' row per date, with the date in both Fecha and Fecha_y_Hora; the lists
            ' count these rows as days worked, e.g. three dates with one after the period give 2
            ' days.
            LoginTests.Ejecutar("INSERT INTO Nom_Movimientos (Id_Empleado, Fecha, Fecha_y_Hora, Hora, Id_Empresa, Fum, Id_Usuario) VALUES (@p0, @p1, @p1, 'Asist', '01', GETDATE(), 'admin')", id, f)
        Next
    End Sub

    ''' <summary>Entra como admin y abre la pantalla desde su renglon del menu.</summary>
    Private Shared Function Abrir(Of T As Form)(grupo As String) As T
        ' Each call logs in again through the default frmLogin before opening the screen.
        Dim login = misaNix.My.MyProject.Forms.frmLogin
        login.Show()
        login.txtUsuario.Text = "admin"
        login.txtPassword.Text = "admin"
        Contestador.Control(Of Button)(login, "cmdAceptar").PerformClick()
        Dim mdi = misaNix.My.MyProject.Forms.MdiPrincipal
        ' Names are built from grupo: "Operaciones" gives btnOperaciones and
        ' panelOperacionesSubMenu; the submenu button carries the name of the form type T.
        Contestador.Control(Of Button)(mdi, "btn" & grupo).PerformClick()
        Dim panel = Contestador.Control(Of Panel)(mdi, "panel" & grupo & "SubMenu")
        CType(panel.Controls(GetType(T).Name), Button).PerformClick()
        ' The selected tab's Tag holds the form just opened, so it is cast to T.
        Return CType(Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
    End Function

    ''' <summary>Un clic en el contenido de una celda, como lo da el grid.</summary>
    Private Shared Sub ClicCelda(f As Form, grid As DataGridView, columna As String, renglon As Integer)
        ' CurrentCell is set first so a handler reading the current row or cell sees the clicked
        ' one.
        grid.CurrentCell = grid.Rows(renglon).Cells(columna)
        ' OnCellContentClick is protected, so it is invoked by reflection; it raises
        ' CellContentClick for that column index and row without a mouse.
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(columna).Index, renglon)})
    End Sub

    Private Shared Function Celdas(grid As DataGridView, renglon As Integer, ParamArray columnas() As String) As String()
        ' Values go through CStr so they compare with the text the grid shows, e.g. "400.00".
        Return columnas.Select(Function(c) CStr(grid.Rows(renglon).Cells(c).Value)).ToArray()
    End Function

    Private Shared Function ListaDeRayas(nombre As String) As ErpNominas_Lista_Rayas
        ' The same seven-day period every list test seeds its attendance and movements into; the
        ' name filter keeps the grid to the test's employee before refreshing.
        Dim f = Abrir(Of ErpNominas_Lista_Rayas)("Operaciones")
        f.DpFechaIniConsulta.Value = New Date(2026, 11, 2)
        f.DpFechaFinConsulta.Value = New Date(2026, 11, 8)
        f.TxtFiltroEmpleado.Text = nombre
        Contestador.Control(Of Button)(f, "CmdRefrescar").PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub LaListaDeRayasSumaDiasPercepcionesYDeduccionesDelPeriodo()
        Dim id = Empleado("RAYA LISTA", 200)
        Asistencia(id, "2026-11-02", "2026-11-03", "2026-11-10")
        Movimiento("Nom_Percepciones", id, "2026-11-04", "GRATIFICACION", 100)
        Movimiento("Nom_Percepciones", id, "2026-11-05", "BONO", 50)
        Movimiento("Nom_Deducciones", id, "2026-11-04", "PRESTAMO", 150)
        Movimiento("Nom_Deducciones", id, "2026-11-06", "DESCUENTO POR PENSION", 50)
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = ListaDeRayas("RAYA LISTA")
            Assert.Empty(c.Mensajes)
            ' One employee row plus the totals row.
            Assert.Equal(2, f.Grid.Rows.Count)
            ' Two of the three attendance dates fall in the period: 2 days x 200 = 400;
            ' percepciones 100 + 50 = 150; total 350 = 400 + 150 - 200, so both deductions lower
            ' the total while the deductions column shows 150.
            Assert.Equal({CStr(id), "RAYA LISTA", "2", "400.00", "150.00", "150.00", "350.00"},
                         Celdas(f.Grid, 0, "ColEmpleado", "ColNombre", "ColDiasTrab", "ColSueldo", "ColPercepciones", "ColDeducciones", "ColTotal"))
            Assert.Equal("TOTALES:", f.Grid.Rows(1).Cells("ColSubdepartamento").Value)
        End Using
    End Sub

    ''' <summary>Arranca el sustituto de Microsip (PostgreSQL con el DSN Firebird) una vez.</summary>
    Private Shared Sub Microsip()
        ' Returns at once after the first successful run.
        If MicrosipListo Then Return
        ' Runs the script under SqlServerFixture.Raiz() with bash; the path is quoted so spaces
        ' survive, and both streams are redirected so a failure can report them.
        Dim psi As New ProcessStartInfo("bash", """" & Path.Combine(SqlServerFixture.Raiz(), "stubs", "Microsip", "microsip.sh") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(psi)
            Dim salida = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            p.WaitForExit()
            ' A nonzero exit fails the test with the script's output as message; the flag then
            ' stays False and the next test tries again.
            Assert.True(p.ExitCode = 0, salida)
        End Using
        MicrosipListo = True
    End Sub

    ''' <summary>Sincronizar desde la pantalla de nominas: el dialogo toma año y mes y se acepta.</summary>
    Private Shared Sub Sincronizar(mes As String, c As Contestador)
        ' The external data must exist before the screen reads it.
        Microsip()
        Dim f = Abrir(Of ErpNominas_Abc_Nomina)("Operaciones")
        ' Set by the handler below so the test can dispose the dialog's connection once the click
        ' returns.
        Dim dialogo As frmSincronizaMicrosip = Nothing
        ' Registered before the click: when the dialog opens, the handler types the year, picks
        ' the month by text and clicks cmdConsultar.
        c.Al("frmSincronizaMicrosip", Sub(d)
                                          dialogo = CType(d, frmSincronizaMicrosip)
                                          Contestador.Control(Of TextBox)(d, "txtEjercicio").Text = "2026"
                                          Contestador.Control(Of ComboBox)(d, "cboMes").Text = mes
                                          Contestador.Control(Of Button)(d, "cmdConsultar").PerformClick()
                                      End Sub)
        ' CmdActualizar is the button that opens the synchronization dialog.
        Contestador.Control(Of Button)(f, "CmdActualizar").PerformClick()
        ' La conexion ODBC que abre el dialogo se cierra aqui: cerrada por el finalizador, el
        ' controlador de PostgreSQL puede tumbar a mono
        If dialogo IsNot Nothing AndAlso dialogo.Conexion IsNot Nothing Then dialogo.Conexion.Dispose()
    End Sub

    <Fact>
    Public Sub SincronizarUnMesDeMicrosipGuardaLasNominasAplicadas()
        ' Answers matched by text: the success notice gets OK, and any box with "Error" also gets
        ' OK, so it is recorded in Mensajes instead of blocking; most tests queue that second
        ' answer for the same reason.
        Using c = New Contestador().MsgBox("sincronizada", DialogResult.OK).MsgBox("Error", DialogResult.OK)
            Sincronizar("NOVIEMBRE", c)
            ' Each recorded message is "title | text"; the text after the bar is trimmed and one
            ' space appended, so trailing whitespace compares as a single space. Exactly one
            ' message is expected.
            Assert.Equal({"La información ha sido sincronizada satisfactoriamente "}, c.Mensajes.Select(Function(m) m.Split("|"c)(1).Trim() & " "))
        End Using
        ' Las nominas 1 y 2 (aplicadas) con sus 10 renglones; la 3 no esta aplicada
        Assert.Equal(10, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Nominas_Microsip WHERE Id_Empresa = '01' AND Nomina_Id IN (1, 2)")))
        Assert.Equal(0, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Nominas_Microsip WHERE Nomina_Id = 3")))
        ' Pago 11 with concepto 1 picks one row: paternal surname, names, concept name and amount
        ' joined by bars.
        Assert.Equal("PEREZ|JUAN|SUELDO|2100.00", CStr(LoginTests.Escalar("SELECT Apellido_Paterno + '|' + Nombres + '|' + Nombre + '|' + CONVERT(NVARCHAR(20), Importe) FROM Nom_Nominas_Microsip WHERE Pago_Nomina_Id = 11 AND Concepto_No_Id = 1")))
    End Sub

    <Fact>
    Public Sub UnMesSinNominasEnMicrosipLoAvisaYNoGuardaNada()
        ' Count before, to prove an empty month adds nothing.
        Dim antes = CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Nominas_Microsip"))
        Using c = New Contestador().MsgBox("No se encontro", DialogResult.OK).MsgBox("Error", DialogResult.OK)
            Sincronizar("ENERO", c)
            Assert.Single(c.Mensajes)
            Assert.Contains("No se encontro informacion para sincronizar", c.Mensajes(0))
        End Using
        Assert.Equal(antes, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Nominas_Microsip")))
    End Sub

    <Fact>
    Public Sub LasNominasDeMicrosipDeUnRangoYElDetalleDeUna()
        ' Three rows of nomina 90 in two payments; each array is Pago_Nomina_Id, Empleado_Id, a
        ' number reused to build NSS, names, concept and clave, then Naturaleza, Importe and
        ' Unidades.
        For Each r In {({"901", "101", "1", "N", "300", "7"}), ({"902", "102", "2", "N", "250", "7"}), ({"902", "102", "3", "D", "50", "0"})}
            LoginTests.Ejecutar("INSERT INTO Nom_Nominas_Microsip (Id_Empresa, Nomina_Id, Fecha_Pago, Pago_Nomina_Id, Tipo_Nom, Dias_Periodo, Empleado_Id, Numero, NSS, Apellido_Paterno, Apellido_Materno, Nombres, Concepto_No_Id, Nombre, Naturaleza, Clave, Unidades, Importe) " &
                                "VALUES ('01', 90, '2025-03-07', @p0, 'N', 7, @p1, @p2, 'NSS' + @p2, 'AP' + @p2, 'AM', 'NOM' + @p2, @p2, 'CONCEPTO' + @p2, @p3, 'C' + @p2, @p5, @p4)", r(0), r(1), r(2), r(3), r(4), r(5))
        Next
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Nomina)("Operaciones")
            f.DpFechaIniConsulta.Value = New Date(2025, 3, 1)
            f.DpFechaFinConsulta.Value = New Date(2025, 3, 31)
            Contestador.Control(Of Button)(f, "CmdRefrescar").PerformClick()
            ' One grid row per nomina in the range.
            Assert.Equal(1, f.Grid.Rows.Count)
            ' NEmpleados is 2 for the two Empleado_Id values 101 and 102.
            Assert.Equal({"90", "N", "7", "2"}, Celdas(f.Grid, 0, "Col_NOMINA_ID", "Col_Tipo_Nom", "Col_DIAS_PERIODO", "Col_NEmpleados"))
            ' 500 = 300 + 250 - 50: the row with Naturaleza D is subtracted.
            Assert.Equal(500D, CDec(f.Grid.Rows(0).Cells("Col_IMPORTE").Value))
            ' Clicking the nomina id opens its detail.
            ClicCelda(f, f.Grid, "Col_NOMINA_ID", 0)
            Assert.Empty(c.Mensajes)
            Assert.Equal("90", f.TxtNomina.Text)
            ' Tipo_Nom N shows as NORMAL.
            Assert.Equal("NORMAL", f.txtTipoNomina.Text)
            Assert.Equal(3, f.GridDet.Rows.Count)
            ' The name joins Apellido_Paterno, Apellido_Materno and Nombres with spaces; the
            ' amount goes through CInt so decimal formatting does not matter.
            Assert.Equal({"2", "AP2 AM NOM2", "CONCEPTO2", "250"}, {CStr(f.GridDet.Rows(1).Cells("Col_Numero").Value), CStr(f.GridDet.Rows(1).Cells("Col_Nombre").Value),
                                                              CStr(f.GridDet.Rows(1).Cells("Col_Concepto").Value), CStr(CInt(f.GridDet.Rows(1).Cells("Col_ImporteDet").Value))})
        End Using
    End Sub

    ''' <summary>Un evento protegido de un control (OnLostFocus, ...), como al salir de el.</summary>
    Private Shared Sub Disparar(ctrl As Control, evento As String)
        ' Looks the method up on Control, so evento must name a protected instance method taking
        ' one EventArgs, such as OnLostFocus; Invoke dispatches virtually, so a control's override
        ' runs.
        GetType(Control).GetMethod(evento, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctrl, {EventArgs.Empty})
    End Sub

    ''' <summary>Abre un dialogo desde la columna dada de la lista de rayas y le aplica "trabajo".</summary>
    Private Shared Sub DesdeLaLista(nombre As String, columna As String, dialogo As String, c As Contestador, trabajo As Action(Of Form), Optional ptu As Boolean = False)
        ' ptu picks the PTU list instead of the ray list; both have their grid named Grid.
        Dim f As Form = If(ptu, CType(ListaPtu(nombre), Form), ListaDeRayas(nombre))
        Dim grid = Contestador.Control(Of DataGridView)(f, "Grid")
        ' Exceptions from trabajo are caught so d.Close() still runs and the click can return; the
        ' failure is rethrown afterwards, wrapped with the dialog name.
        Dim fallo As Exception = Nothing
        c.Al(dialogo, Sub(d)
                          Try
                              trabajo(d)
                          Catch ex As Exception
                              fallo = ex
                          End Try
                          d.Close()
                      End Sub)
        ' Clicking this column in the first row opens the dialog handled above.
        ClicCelda(f, grid, columna, 0)
        If fallo IsNot Nothing Then Throw New Exception("En " & dialogo, fallo)
    End Sub

    <Fact>
    Public Sub UnaAsistenciaSeRegistraYSeBorraDesdeLaLista()
        Dim id = Empleado("RAYA ASISTENCIA", 150)
        ' Counts only the new day's 'Asist' rows; a lambda so it is read again before and after
        ' the deletion.
        Dim cuenta = Function() CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Movimientos WHERE Id_Empleado = @p0 AND Fecha = '2026-11-05' AND Hora = 'Asist'", id))
        ' A row on another day, which must survive the deletion.
        Asistencia(id, "2026-11-04")
        ' Yes to "Eliminar movimientos" confirms the deletion requested inside the dialog.
        Using c = New Contestador().MsgBox("Eliminar movimientos", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            DesdeLaLista("RAYA ASISTENCIA", "ColVerAsistencias", "ErpNominas_Agregar_General", c,
                Sub(d)
                    Dim g = CType(d, ErpNominas_Agregar_General)
                    ' LostFocus on the employee code box lets the dialog load the employee, as
                    ' leaving the box would.
                    Disparar(g.TxtCodEmpleadoAsistencias, "OnLostFocus")
                    g.DpFechaAsistencias.Value = New Date(2026, 11, 5)
                    g.CmbTipoMovtoAsistencias.Text = "Asist"
                    Disparar(g.CmbTipoMovtoAsistencias, "OnLostFocus")
                    Contestador.Control(Of Button)(g, "CmdAceptarAsistencias").PerformClick()
                    Assert.Equal(1, cuenta())
                    Dim grid = Contestador.Control(Of DataGridView)(g, "GridAsistencias")
                    ' Dates show as dd/MM/yyyy under es-MX.
                    Dim renglon = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColFecha").Value) = "05/11/2026").Index
                    ' A double-click on ColBorrar of that row raises the confirmation queued
                    ' above.
                    DobleClic(grid, "ColBorrar", renglon)
                End Sub)
            Assert.Equal(1, c.Mensajes.Count)
            Assert.Contains("Deseas eliminar movimientos del dia : (05/11/2026)", c.Mensajes(0))
        End Using
        Assert.Equal(0, cuenta())
        ' The other day's row remains, so the total is 1.
        Assert.Equal(1, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Movimientos WHERE Id_Empleado = @p0", id)))
    End Sub

    <Fact>
    Public Sub UnaAsistenciaRepetidaEnElMismoDiaSeRechaza()
        Dim id = Empleado("RAYA REPETIDA", 150)
        ' The same date is already recorded, so the new entry must be refused.
        Asistencia(id, "2026-11-05")
        Using c = New Contestador().MsgBox("existente", DialogResult.OK).MsgBox("Error", DialogResult.OK)
            DesdeLaLista("RAYA REPETIDA", "ColVerAsistencias", "ErpNominas_Agregar_General", c,
                Sub(d)
                    Dim g = CType(d, ErpNominas_Agregar_General)
                    Disparar(g.TxtCodEmpleadoAsistencias, "OnLostFocus")
                    g.DpFechaAsistencias.Value = New Date(2026, 11, 5)
                    g.CmbTipoMovtoAsistencias.Text = "Asist"
                    Contestador.Control(Of Button)(g, "CmdAceptarAsistencias").PerformClick()
                End Sub)
            Assert.Single(c.Mensajes)
            Assert.Contains("no es posible ingresarle otro movimiento con la misma fecha", c.Mensajes(0))
        End Using
        ' Still only the seeded row.
        Assert.Equal(1, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Movimientos WHERE Id_Empleado = @p0", id)))
    End Sub

    <Fact>
    Public Sub UnaPercepcionSeRegistraYSeBorraDesdeLaLista()
        Dim id = Empleado("RAYA PERCEPCION", 150)
        ' Matches the exact concept, amount and date entered below.
        Dim cuenta = Function() CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Percepciones WHERE Id_Empleado = @p0 AND Concepto = 'BONO' AND Percepcion = 300 AND Fecha = '2026-11-06'", id))
        Using c = New Contestador().MsgBox("Eliminar movimiento", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            DesdeLaLista("RAYA PERCEPCION", "ColVerPercepciones", "ErpNominas_Agregar_Percepciones", c,
                Sub(d)
                    Dim p = CType(d, ErpNominas_Agregar_Percepciones)
                    Disparar(p.TxtCodEmpleadoPercepciones, "OnLostFocus")
                    p.DpFechaIniPercepciones.Value = New Date(2026, 11, 6)
                    p.CmbConcepto.Text = "BONO"
                    Disparar(p.CmbConcepto, "OnLostFocus")
                    p.TxtImportePercepciones.Value = 300
                    Contestador.Control(Of Button)(p, "cmdAceptarPercepciones").PerformClick()
                    Assert.Equal(1, cuenta())
                    ' Refresh so the new row is in GridPercepciones before searching it.
                    Contestador.Control(Of Button)(p, "CmdRefrescar").PerformClick()
                    Dim grid = Contestador.Control(Of DataGridView)(p, "GridPercepciones")
                    ' Filtered by concept and employee, since the grid may hold other rows.
                    Dim renglon = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColConcepto").Value) = "BONO" AndAlso CStr(r.Cells("ColEmpleado").Value) = CStr(id)).Index
                    ' A double-click on the concept cell asks to delete that movement.
                    DobleClic(grid, "ColConcepto", renglon)
                End Sub)
            Assert.Single(c.Mensajes)
            Assert.Contains("Eliminar movimiento : ( BONO )", c.Mensajes(0))
        End Using
        Assert.Equal(0, cuenta())
    End Sub

    <Fact>
    Public Sub UnaPercepcionQueRebasaElLimiteDelDepartamentoSeRechaza()
        Dim id = Empleado("RAYA LIMITE", 150)
        ' 700 already paid in N1 that day, leaving 300 under the 1000 limit.
        Movimiento("Nom_Percepciones", id, "2026-11-07", "BONO", 700)
        ' Lo de otro departamento el mismo dia no cuenta para el limite de N1 (1000)
        Dim otro = Empleado("OTRO DEPTO LIMITE", 150)
        ' Moved to department '01', so its 2000 below falls outside N1.
        LoginTests.Ejecutar("UPDATE Nom_Empleados SET Cve_Depto = '01' WHERE Id_Empleado = @p0", otro)
        Movimiento("Nom_Percepciones", otro, "2026-11-07", "BONO", 2000)
        Using c = New Contestador().MsgBox("Excedes el limite", DialogResult.OK).MsgBox("Error", DialogResult.OK)
            DesdeLaLista("RAYA LIMITE", "ColVerPercepciones", "ErpNominas_Agregar_Percepciones", c,
                Sub(d)
                    Dim p = CType(d, ErpNominas_Agregar_Percepciones)
                    ' 400 first, refused as over the limit, then 300, accepted.
                    For Each importe In {400, 300}
                        Disparar(p.TxtCodEmpleadoPercepciones, "OnLostFocus")
                        p.DpFechaIniPercepciones.Value = New Date(2026, 11, 7)
                        p.CmbConcepto.Text = "BONO"
                        Disparar(p.CmbConcepto, "OnLostFocus")
                        p.TxtImportePercepciones.Value = importe
                        Contestador.Control(Of Button)(p, "cmdAceptarPercepciones").PerformClick()
                    Next
                End Sub)
            Assert.Single(c.Mensajes)
            ' 1000 - 700 = 300, reported in the single warning.
            Assert.Contains("Limite restante  :  300.00", c.Mensajes(0))
        End Using
        ' 700 + 400 rebasa el limite y no se guarda; 700 + 300 lo alcanza justo y se guarda
        Assert.Equal(1000D, CDec(LoginTests.Escalar("SELECT SUM(Percepcion) FROM Nom_Percepciones WHERE Id_Empleado = @p0", id)))
    End Sub

    <Fact>
    Public Sub DeDosPercepcionesDelMismoConceptoYDiaSeBorraSoloLaElegidaDesdeLaLista()
        Dim id = Empleado("RAYA DOS PERCEPCIONES", 150)
        ' Dos periodos vacacionales (movimientos 1 y 2) pagados el mismo dia
        LoginTests.Ejecutar("INSERT INTO Nom_Percepciones (Id_Empleado, Concepto, Fecha, Percepcion, Id_Empresa, Movimiento, Fecha_Alta, Fum, Id_Usuario) VALUES " &
                            "(@p0, 'VACACIONES', '2026-11-04', 450, '01', '1', GETDATE(), GETDATE(), 'admin'), (@p0, 'VACACIONES', '2026-11-04', 300, '01', '2', GETDATE(), GETDATE(), 'admin')", id)
        Using c = New Contestador().MsgBox("Eliminar movimiento", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            DesdeLaLista("RAYA DOS PERCEPCIONES", "ColVerPercepciones", "ErpNominas_Agregar_Percepciones", c,
                Sub(d)
                    Dim grid = Contestador.Control(Of DataGridView)(d, "GridPercepciones")
                    ' Picks by ColMovimiento "2", the 300 row, among two rows of the same concept
                    ' and day.
                    DobleClic(grid, "ColConcepto", grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColMovimiento").Value) = "2").Index)
                End Sub)
            Assert.Single(c.Mensajes)
        End Using
        ' Only the 450 row remains.
        Assert.Equal(450D, CDec(LoginTests.Escalar("SELECT SUM(Percepcion) FROM Nom_Percepciones WHERE Id_Empleado = @p0", id)))
    End Sub

    <Fact>
    Public Sub UnaDeduccionSeRegistraYSeBorraDesdeLaLista()
        Dim id = Empleado("RAYA DEDUCCION", 150)
        ' Matches the exact concept, amount and date entered below.
        Dim cuenta = Function() CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Deducciones WHERE Id_Empleado = @p0 AND Concepto = 'FONACOT' AND Deduccion = 120 AND Fecha = '2026-11-06'", id))
        Using c = New Contestador().MsgBox("Eliminar la deduccion", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            DesdeLaLista("RAYA DEDUCCION", "ColVerDeducciones", "ErpNominas_Agregar_Deducciones", c,
                Sub(d)
                    Dim p = CType(d, ErpNominas_Agregar_Deducciones)
                    Disparar(p.TxtCodEmpleadoDeducciones, "OnLostFocus")
                    p.DpFechaIniDeducciones.Value = New Date(2026, 11, 6)
                    p.CmbConcepto.Text = "FONACOT"
                    p.TxtImporteDeducciones.Value = 120
                    Contestador.Control(Of Button)(p, "CmdAceptarDeducciones").PerformClick()
                    Assert.Equal(1, cuenta())
                    ' Refresh so the new deduction is in GridDeducciones before searching it.
                    Contestador.Control(Of Button)(p, "CmdRefrescar").PerformClick()
                    Dim grid = Contestador.Control(Of DataGridView)(p, "GridDeducciones")
                    ' Filtered by concept and employee, since the grid may hold other rows.
                    Dim renglon = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColConcepto").Value) = "FONACOT" AndAlso CStr(r.Cells("ColEmpleado").Value) = CStr(id)).Index
                    ' A double-click on the concept cell asks to delete that deduction.
                    DobleClic(grid, "ColConcepto", renglon)
                End Sub)
            Assert.Single(c.Mensajes)
        End Using
        Assert.Equal(0, cuenta())
    End Sub

    <Fact>
    Public Sub DeDosDeduccionesDelMismoConceptoYDiaSeBorraSoloLaElegidaDesdeLaLista()
        Dim id = Empleado("RAYA DOS DEDUCCIONES", 150)
        ' Un descuento FONACOT programado (movimiento 5) y otro capturado a mano el mismo dia
        LoginTests.Ejecutar("INSERT INTO Nom_Deducciones (Id_Empleado, Concepto, Fecha, Deduccion, Id_Empresa, Movimiento, Fecha_Alta, Fum, Id_Usuario) VALUES " &
                            "(@p0, 'FONACOT', '2026-11-04', 80, '01', '5', GETDATE(), GETDATE(), 'admin'), (@p0, 'FONACOT', '2026-11-04', 100, '01', '0', GETDATE(), GETDATE(), 'admin')", id)
        Using c = New Contestador().MsgBox("Eliminar la deduccion", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            DesdeLaLista("RAYA DOS DEDUCCIONES", "ColVerDeducciones", "ErpNominas_Agregar_Deducciones", c,
                Sub(d)
                    Dim grid = Contestador.Control(Of DataGridView)(d, "GridDeducciones")
                    ' Picks Movimiento "0", the 100 row, leaving the 80 row of Movimiento 5.
                    DobleClic(grid, "ColConcepto", grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColMovimiento").Value) = "0" AndAlso CStr(r.Cells("ColEmpleado").Value) = CStr(id)).Index)
                End Sub)
            Assert.Single(c.Mensajes)
        End Using
        ' Only the 80 row remains.
        Assert.Equal(80D, CDec(LoginTests.Escalar("SELECT SUM(Deduccion) FROM Nom_Deducciones WHERE Id_Empleado = @p0", id)))
    End Sub

    <Fact>
    Public Sub LasPercepcionesDelEmpleadoSeVenAlAbrirDesdeLaLista()
        Dim id = Empleado("RAYA PERCEPCION VISTA", 150)
        Movimiento("Nom_Percepciones", id, "2026-11-04", "BONO", 75)
        Dim renglones As String()() = Nothing
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            DesdeLaLista("RAYA PERCEPCION VISTA", "ColVerPercepciones", "ErpNominas_Agregar_Percepciones", c,
                Sub(d)
                    Dim grid = Contestador.Control(Of DataGridView)(d, "GridPercepciones")
                    ' Captured inside the handler because the dialog is closed right after it.
                    renglones = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) Celdas(grid, r.Index, "ColEmpleado", "ColConcepto", "ColPercepcion")).ToArray()
                End Sub)
            Assert.Empty(c.Mensajes)
        End Using
        ' Al abrir, sin refrescar: la percepcion del periodo y el renglon de totales
        Assert.Equal({({CStr(id), "BONO", "75.00"}), ({"", "", "75.00"})}, renglones)
    End Sub

    <Fact>
    Public Sub UnaDeduccionRegistradaQuedaArribaDeLosTotalesYLosSuma()
        Dim id = Empleado("RAYA DEDUCCION TOTAL", 150)
        Movimiento("Nom_Deducciones", id, "2026-11-04", "FONACOT", 30)
        Dim renglones As String()() = Nothing
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            DesdeLaLista("RAYA DEDUCCION TOTAL", "ColVerDeducciones", "ErpNominas_Agregar_Deducciones", c,
                Sub(d)
                    Dim p = CType(d, ErpNominas_Agregar_Deducciones)
                    Disparar(p.TxtCodEmpleadoDeducciones, "OnLostFocus")
                    p.DpFechaIniDeducciones.Value = New Date(2026, 11, 6)
                    p.CmbConcepto.Text = "FONACOT"
                    p.TxtImporteDeducciones.Value = 120
                    Contestador.Control(Of Button)(p, "CmdAceptarDeducciones").PerformClick()
                    ' Read right after accepting, with no refresh; the expected total below is 30
                    ' + 120 = 150.
                    renglones = p.GridDeducciones.Rows.Cast(Of DataGridViewRow).Select(Function(r) Celdas(p.GridDeducciones, r.Index, "ColEmpleado", "ColDepartamento", "ColDeduccion")).ToArray()
                End Sub)
            Assert.Empty(c.Mensajes)
        End Using
        ' Sin refrescar: la nueva deduccion antes del renglon de totales, con el nombre del
        ' departamento, y el total ya la incluye
        Assert.Equal({({CStr(id), "NOMINA", "30.00"}), ({CStr(id), "NOMINA", "120.00"}), ({"", "", "150.00"})}, renglones)
    End Sub

    ''' <summary>El visor abierto por el ultimo reporte: nombre del .rpt y renglones de sus datos.</summary>
    Private Shared Function Visor() As CrystalDecisions.Windows.Forms.CrystalReportViewer
        ' DoEvents lets pending messages be handled before the caller reads the viewer's rows.
        Dim v = Application.OpenForms.OfType(Of Erp_Visor_Reportes).Last()
        Application.DoEvents()
        Return v.Visor
    End Function

    <Theory>
    <InlineData("BtnReporteRayas", "rptListaRayas.rpt")>
    <InlineData("BtnReporteResumenNomina", "rptListaRayasRES.rpt")>
    <InlineData("BtnReporteBancos", "rptListaBancos.rpt")>
    <InlineData("BtnReporteBancosDetalle", "rptListaBancosDetallado.rpt")>
    <InlineData("BtnReporteMicrosip", "rptListaRayasMicrosip.rpt")>
    <InlineData("BtnReciboNominaGratificaciones", "rptReciboNominaFijos.rpt")>
    <InlineData("BtnReciboNominaEventuales", "rptReciboNomina.rpt")>
    Public Sub LosReportesDeLaListaDeRayasSeVenConSusRenglones(boton As String, reporte As String)
        Dim id = Empleado("RAYA REPORTE", 300)
        Asistencia(id, "2026-11-02", "2026-11-03")
        Movimiento("Nom_Percepciones", id, "2026-11-04", "GRATIFICACION", 100)
        ' Yes to "Deseas" confirms the question each report button asks.
        Using c = New Contestador().MsgBox("Deseas", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            Dim f = ListaDeRayas("RAYA REPORTE")
            Contestador.Control(Of Button)(f, boton).PerformClick()
            ' That question is the only box.
            Assert.Single(c.Mensajes)
            Dim v = Visor()
            ' ReportSource holds the ReportDocument whose FileName ends with the expected .rpt.
            Assert.EndsWith(reporte, CType(v.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).FileName)
            ' Passes when any cell of any row equals the employee name.
            Assert.Contains(v.Grid.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(x) Convert.ToString(x.Value) = "RAYA REPORTE"))
        End Using
    End Sub

    Private Shared Function Temporal() As String
        ' A GUID in the name, so repeated runs do not share a file.
        Return Path.Combine(Path.GetTempPath(), "misaNix-layout-" & Guid.NewGuid().ToString("N") & ".txt")
    End Function

    <Fact>
    Public Sub ElLayoutBancomerEscribeUnRenglonDeAnchoFijoPorEmpleado()
        Dim nombre = "BANCOMER RAYAS"
        Dim archivo = Temporal()
        ' Queue: confirm generation, OK to the success notice, OK to errors.
        Using c = New Contestador().MsgBox("Deseas generar", DialogResult.Yes).MsgBox("generado correctamente", DialogResult.OK).MsgBox("Error", DialogResult.OK)
            ' 2 days x 250 = 500.00, written in the layout as 50000 cents in 15 digits:
            ' 000000000050000.
            Asistencia(Empleado(nombre, 250), "2026-11-02", "2026-11-03")
            Dim f = ListaDeRayas(nombre)
            ' The layout is generated for BANCO payment.
            f.CboTipoPago.Text = "BANCO"
            Contestador.Control(Of Button)(f, "BtnGenLayoutBancomer").PerformClick()
            Dim layout = misaNix.My.MyProject.Forms.ErpNominas_Layout_Bancomer
            Assert.True(layout.Visible)
            ' Path typed into the name box, without the file dialog.
            layout.TxtNombreLayout.Text = archivo
            Contestador.Control(Of Button)(layout, "BtnReporte").PerformClick()
            ' Confirmation, then success.
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Contains("generado correctamente", c.Mensajes(1))
        End Using
        ' The fields add up to 9 + 16 + 2 + 20 + 15 + 40 + 3 + 3 = 108 characters, the width the
        ' later theory checks.
        Dim lineas = File.ReadAllLines(archivo)
        ' Deleted before the assertion so a failed check leaves no file behind.
        File.Delete(archivo)
        ' folio 9 (FormatoNumFolio & contador, completado a 9 con ceros a la derecha), RFC 16, tipo de
        ' cuenta 2, cuenta 20, importe 15 (centavos), nombre 40, banco 3, plaza 3
        Assert.Equal({"000001000" & Space(16) & "99" & "1234567890".PadRight(20) & "000000000050000" & nombre.PadRight(40) & "001001"}, lineas)
    End Sub

    ''' <summary>El layout Scotiabank que arma la lista dada (RAYAS: 3 dias de 200; AGUINALDOS: 4500; PTU: 1200).</summary>
    Private Shared Function LayoutScotiabank(lista As String, nombre As String) As ErpNominas_Layout_Scotiabank
        ' Each list reaches the same layout form through its own button; the ray list seeds 3 days
        ' x 200 = 600, the others use the employee made by Aguinaldos or ListaPtu.
        Select Case lista
            Case "AGUINALDOS"
                Contestador.Control(Of Button)(Aguinaldos(nombre), "BtnGenLayoutScotia").PerformClick()
            Case "PTU"
                Dim p = ListaPtu(nombre)
                ' The PTU and ray lists need BANCO chosen; the aguinaldos button is clicked
                ' without it.
                p.CboTipoPago.Text = "BANCO"
                Contestador.Control(Of Button)(p, "BtnGenLayoutScotiabank").PerformClick()
            Case Else
                Asistencia(Empleado(nombre, 200), "2026-11-02", "2026-11-03", "2026-11-04")
                Dim r = ListaDeRayas(nombre)
                r.CboTipoPago.Text = "BANCO"
                Contestador.Control(Of Button)(r, "BtnGenLayoutScotiabank").PerformClick()
        End Select
        ' The default instance, the one those buttons opened.
        Return misaNix.My.MyProject.Forms.ErpNominas_Layout_Scotiabank
    End Function

    <Theory>
    <InlineData("RAYAS", "600.00", "000000000060000")>
    <InlineData("AGUINALDOS", "4,500.00", "000000000450000")>
    <InlineData("PTU", "1,200.00", "000000000120000")>
    Public Sub ElLayoutScotiabankEscribeEncabezadosDetalleYTotales(lista As String, total As String, importe As String)
        Dim archivo = Temporal()
        Dim nombre = "SCOTIA " & lista
        ' Queue: confirm generation, Yes to the payment-type question, OK to success, OK to
        ' errors.
        Using c = New Contestador().MsgBox("Deseas generar", DialogResult.Yes).MsgBox("seleccionar la opcion de tipo de pago", DialogResult.Yes).
                                    MsgBox("generado correctamente", DialogResult.OK).MsgBox("Error", DialogResult.OK)
            Dim layout = LayoutScotiabank(lista, nombre)
            ' es-MX formatting with thousands separator and two decimals, e.g. 4,500.00.
            Assert.Equal(total, layout.TxtImportePagos.Text)
            layout.txtNombreLayout.Text = archivo
            Contestador.Control(Of Button)(layout, "BtnReporte").PerformClick()
            ' Last, since the earlier boxes vary with the list.
            Assert.Contains("generado correctamente", c.Mensajes.Last())
        End Using
        Dim lineas = File.ReadAllLines(archivo)
        File.Delete(archivo)
        ' Five records in this order, by their four-letter type.
        Assert.Equal({"EEHA", "EEHB", "EEDA", "EETB", "EETA"}, lineas.Select(Function(l) l.Substring(0, 4)))
        Assert.StartsWith("EEHA1234501", lineas(0))
        ' After the fixed prefix come the amount in cents, 15 digits, and today's date as
        ' yyyyMMdd, so the expected line depends on the day the test runs.
        Assert.StartsWith("EEDA0400" & importe & Format(Date.Today, "yyyyMMdd") & "01", lineas(2))
        Assert.Contains(nombre, lineas(2))
        ' Account 12345678901 padded with zeros to 20 digits.
        Assert.Contains("00000000012345678901", lineas(2))
        ' A count of 1 in seven digits, then the amount.
        Assert.StartsWith("EETB0000001" & "00" & importe, lineas(3))
    End Sub

    <Fact>
    Public Sub ElLayoutScotiabankSinContratoDeCincoDigitosSeRechaza()
        Dim archivo = Temporal()
        Using c = New Contestador().MsgBox("Deseas generar", DialogResult.Yes).MsgBox("5 posiciones", DialogResult.OK).MsgBox("Error", DialogResult.OK)
            Dim layout = LayoutScotiabank("RAYAS", "RAYA SIN CONTRATO")
            ' -1 leaves no contract selected.
            layout.TxtNumeroContrato.SelectedIndex = -1
            layout.txtNombreLayout.Text = archivo
            Contestador.Control(Of Button)(layout, "BtnReporte").PerformClick()
            ' Confirmation, then the refusal.
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Contains("debe ser un valor numerico de 5 posiciones", c.Mensajes(1))
            ' The form stays open for correction, so it is closed here.
            Assert.True(layout.Visible)
            layout.Close()
        End Using
        ' Nothing was written.
        Assert.False(File.Exists(archivo))
    End Sub

    <Fact>
    Public Sub LaListaDeRayasDetalladaYSuRespaldo()
        Dim id = Empleado("RAYA DETALLADA", 100)
        Asistencia(id, "2026-11-02", "2026-11-03", "2026-11-04")
        ' La nomina anterior (nominas_movimientos_nomina) ve las percepciones y deducciones por su concepto: P... o D...
        Movimiento("Nom_Percepciones", id, "2026-11-03", "P-BONO", 80)
        Movimiento("Nom_Deducciones", id, "2026-11-03", "D-PRESTAMO", 30)
        ' Handler for the description dialog: fills its only TextBox and sets DialogResult OK,
        ' which closes a modal form.
        Using c = New Contestador().Al("Descripcion Respaldo", Sub(d)
                                                                 d.Controls.OfType(Of TextBox).Single().Text = "RESPALDO SEMANA 45"
                                                                 d.DialogResult = DialogResult.OK
                                                             End Sub).
                                    MsgBox("Deseas Generar el respaldo", DialogResult.Yes).MsgBox("se genero de forma correcta", DialogResult.OK).MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of ErpLista_Nominas_Rayas_Detallados)("Reportes")
            f.dpFechaIniConsulta.Value = New Date(2026, 11, 2)
            f.dpFechaFinConsulta.Value = New Date(2026, 11, 8)
            f.TxtFiltroEmpleado.Text = "RAYA DETALLADA"
            Contestador.Control(Of Button)(f, "cmdRefrescar").PerformClick()
            ' 3 days x 100 = 300 less the 30 deduction gives 270 in ColSueldo; percepciones 80;
            ' total 270 + 80 = 350.
            Assert.Equal({CStr(id), "RAYA DETALLADA", "3", "100.00", "270.00", "80.00", "350.00"},
                         Celdas(f.Grid, 0, "ColClave", "ColNombre", "ColDiasTrab", "ColSalDia", "ColSueldo", "ColPercepciones", "ColTotal"))
            Contestador.Control(Of Button)(f, "BtnRespaldar").PerformClick()
            ' Confirmation, then success.
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Contains("se genero de forma correcta", c.Mensajes(1))
        End Using
        Using cmd As New SqlCommand("SELECT Descripcion, FechaIni, FechaFin, DiasT, TotalaPagar, Nombre_Departamento FROM nominas_respaldos_rayas WHERE Id_Empleado = @p0", Conexiones.Glb_cnnServer())
            cmd.Parameters.AddWithValue("@p0", id)
            Using r = cmd.ExecuteReader()
                Assert.True(r.Read())
                ' Decimal columns go through CInt so 3 and 350 compare as text; dates come back as
                ' yyyy/MM/dd text.
                Assert.Equal({"RESPALDO SEMANA 45", "2026/11/02", "2026/11/08", "3", "350", "NOMINA"}, Enumerable.Range(0, 6).Select(Function(i) CStr(If(TypeOf r(i) Is Decimal, CInt(r(i)), r(i)))))
                ' Exactly one backup row for the employee.
                Assert.False(r.Read())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub UnRespaldoSinEmpleadosDejaSeguirConsultando()
        Dim id = Empleado("RESPALDO VACIO DETALLE", 90)
        Asistencia(id, "2026-11-02")
        ' OK without any description typed.
        Using c = New Contestador().Al("Descripcion Respaldo", Sub(d) d.DialogResult = DialogResult.OK).
                                    MsgBox("Deseas Generar el respaldo", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of ErpLista_Nominas_Rayas_Detallados)("Reportes")
            f.dpFechaIniConsulta.Value = New Date(2026, 11, 2)
            f.dpFechaFinConsulta.Value = New Date(2026, 11, 8)
            ' A filter matching nobody, so the grid is empty when backing up.
            f.TxtFiltroEmpleado.Text = "NADIE SE LLAMA ASI"
            Contestador.Control(Of Button)(f, "BtnRespaldar").PerformClick()
            ' Sin empleados no hay respaldo; la consulta siguiente corre como siempre
            f.TxtFiltroEmpleado.Text = "RESPALDO VACIO DETALLE"
            Contestador.Control(Of Button)(f, "cmdRefrescar").PerformClick()
            ' Only the confirmation box, no error.
            Assert.Single(c.Mensajes)
            ' One attendance gives 1 day.
            Assert.Equal({CStr(id), "1"}, Celdas(f.Grid, 0, "ColClave", "ColDiasTrab"))
        End Using
    End Sub

    <Theory>
    <InlineData("BtnReporte", "rptListaRayas.rpt")>
    <InlineData("BtnReporteBancos", "rptListaBancos.rpt")>
    <InlineData("BtnResumenNomina", "rptListaRayasRES.rpt")>
    <InlineData("BtnReporteBancosDet", "rptListaBancosDetallado.rpt")>
    Public Sub LosReportesDeLaListaDetalladaSeVenConSusRenglones(boton As String, reporte As String)
        Asistencia(Empleado("REPORTE DETALLE", 90), "2026-11-02")
        ' Como al entrar al programa: aun no se ha abierto ningun reporte
        glb_objeto_reporte = Nothing
        Using c = New Contestador().MsgBox("Deseas", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of ErpLista_Nominas_Rayas_Detallados)("Reportes")
            f.dpFechaIniConsulta.Value = New Date(2026, 11, 2)
            f.dpFechaFinConsulta.Value = New Date(2026, 11, 8)
            f.TxtFiltroEmpleado.Text = "REPORTE DETALLE"
            Contestador.Control(Of Button)(f, boton).PerformClick()
            Assert.Single(c.Mensajes)
            Dim v = Visor()
            Assert.EndsWith(reporte, CType(v.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).FileName)
            Assert.Contains(v.Grid.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(x) Convert.ToString(x.Value) = "REPORTE DETALLE"))
        End Using
    End Sub

    <Fact>
    Public Sub LaListaDetalladaConTodosLosActivosTotalizaElSueldoSinLasHorasExtra()
        Dim id = Empleado("HORAS EXTRA DETALLE", 80)
        Asistencia(id, "2026-11-02", "2026-11-03")
        LoginTests.Ejecutar("INSERT INTO nominas_horas_extra (Id_Empleado, Id_Empresa, Fecha, Horas) VALUES (@p0, '01', '2026-11-03', 4)", id)
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of ErpLista_Nominas_Rayas_Detallados)("Reportes")
            f.dpFechaIniConsulta.Value = New Date(2026, 11, 2)
            f.dpFechaFinConsulta.Value = New Date(2026, 11, 8)
            f.TxtFiltroEmpleado.Text = "HORAS EXTRA DETALLE"
            ' Also lists active employees without days in the period.
            Contestador.Control(Of CheckBox)(f, "ChkMostrarActivosSinDiasT").Checked = True
            Contestador.Control(Of Button)(f, "cmdRefrescar").PerformClick()
            Assert.Empty(c.Mensajes)
            ' Sueldo-Deducc 2 x 80 = 160; las 4 horas extra a 80 / 8 (40) van en Complemento; el
            ' renglon de totales suma lo mismo que los renglones
            Assert.Equal({"160.00", "40.00", "200.00"}, Celdas(f.Grid, 0, "ColSueldo", "ColPercepciones", "ColTotal"))
            Assert.Equal({"160.00", "40.00", "200.00"}, Celdas(f.Grid, 1, "ColSueldo", "ColPercepciones", "ColTotal"))
        End Using
    End Sub

    <Fact>
    Public Sub LaListaDetalladaPagaLasHorasExtraDeCadaEmpleadoConSuSueldo()
        Dim uno = Empleado("TARIFA HORA UNO", 80)
        Dim dos = Empleado("TARIFA HORA DOS", 160)
        ' One day and 4 overtime hours each.
        For Each id In {uno, dos}
            Asistencia(id, "2026-11-02")
            LoginTests.Ejecutar("INSERT INTO nominas_horas_extra (Id_Empleado, Id_Empresa, Fecha, Horas) VALUES (@p0, '01', '2026-11-03', 4)", id)
        Next
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of ErpLista_Nominas_Rayas_Detallados)("Reportes")
            f.dpFechaIniConsulta.Value = New Date(2026, 11, 2)
            f.dpFechaFinConsulta.Value = New Date(2026, 11, 8)
            f.TxtFiltroEmpleado.Text = "TARIFA HORA"
            Contestador.Control(Of Button)(f, "cmdRefrescar").PerformClick()
            Assert.Empty(c.Mensajes)
            ' Las 4 horas extra de cada uno a su propio sueldo / 8: 4 x 10 y 4 x 20
            Assert.Equal({"TARIFA HORA UNO", "40.00", "120.00"}, Celdas(f.Grid, 0, "ColNombre", "ColPercepciones", "ColTotal"))
            ' Totals: 80 + 40 = 120 and 160 + 80 = 240.
            Assert.Equal({"TARIFA HORA DOS", "80.00", "240.00"}, Celdas(f.Grid, 1, "ColNombre", "ColPercepciones", "ColTotal"))
        End Using
    End Sub

    Private Shared Function Aguinaldos(nombre As String) As ErpNominas_Lista_Rayas_Aguinaldos
        ' Sueldo 300, two attendance days and a 4500 AGUINALDO inside the month queried below.
        Dim id = Empleado(nombre, 300)
        Asistencia(id, "2026-12-01", "2026-12-02")
        Movimiento("Nom_Percepciones", id, "2026-12-10", "AGUINALDO", 4500)
        Dim f = Abrir(Of ErpNominas_Lista_Rayas_Aguinaldos)("Operaciones")
        f.DpFechaIniConsulta.Value = New Date(2026, 12, 1)
        f.DpFechaFinConsulta.Value = New Date(2026, 12, 31)
        f.TxtFiltroEmpleado.Text = nombre
        Contestador.Control(Of Button)(f, "CmdRefrescar").PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub LaListaDeAguinaldosMuestraElAguinaldoDelPeriodo()
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = Aguinaldos("AGUINALDO LISTA")
            Assert.Empty(c.Mensajes)
            ' One employee row plus the totals row.
            Assert.Equal(2, f.Grid.Rows.Count)
            ' ColEncargado shows the puesto and ColTarjeta the default card from Empleado.
            Assert.Equal({"AGUINALDO LISTA", "OPERADOR NOMINA", "1234567890", "4,500.00", "FIJO", "NOMINA"},
                         Celdas(f.Grid, 0, "ColNombre", "ColEncargado", "ColTarjeta", "ColAguinaldo", "ColTipo", "ColDepto"))
            ' The totals row equals the single employee's amount.
            Assert.Equal("4,500.00", f.Grid.Rows(1).Cells("ColAguinaldo").Value)
        End Using
    End Sub

    <Theory>
    <InlineData("BtnReciboNomina", "rptReciboNominaFijos.rpt")>
    <InlineData("BtnResumenNomina", "rptListaRayasRES.rpt")>
    Public Sub LosReportesDeAguinaldosSeVenConSusRenglones(boton As String, reporte As String)
        Using c = New Contestador().MsgBox("Deseas", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            Dim f = Aguinaldos("RAYA AGUINALDO REPORTE")
            Contestador.Control(Of Button)(f, boton).PerformClick()
            Assert.Single(c.Mensajes)
            Dim v = Visor()
            Assert.EndsWith(reporte, CType(v.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).FileName)
            Assert.Contains(v.Grid.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(x) Convert.ToString(x.Value) = "RAYA AGUINALDO REPORTE"))
        End Using
    End Sub

    <Fact>
    Public Sub ElLayoutScotiabankDeAguinaldosDejaFueraAQuienCobraEnEfectivo()
        ' Quien cobra en efectivo no tiene cuenta: con el tipo de pago BANCO que pide el layout no entra
        Dim id = Empleado("AGUINALDO BANCO EFECTIVO", 300, "")
        ' Cash payment and an empty account.
        LoginTests.Ejecutar("UPDATE Nom_Empleados SET Tipo_Pago = 'EFECTIVO', Cuenta = '' WHERE Id_Empleado = @p0", id)
        Movimiento("Nom_Percepciones", id, "2026-12-10", "AGUINALDO", 1000)
        Using c = New Contestador().MsgBox("Deseas generar", DialogResult.Yes).MsgBox("seleccionar la opcion de tipo de pago", DialogResult.Yes).
                                    MsgBox("invalido", DialogResult.OK).MsgBox("Error", DialogResult.OK)
            ' The cash employee's name starts with this same filter text.
            Dim f = Aguinaldos("AGUINALDO BANCO")
            Contestador.Control(Of Button)(f, "BtnGenLayoutScotia").PerformClick()
            ' Confirmation, then the "invalido" notice.
            Assert.Equal(2, c.Mensajes.Count)
            ' After the question the list's payment type is BANCO.
            Assert.Equal("BANCO", f.CboTipoPago.Text)
            Dim layout = misaNix.My.MyProject.Forms.ErpNominas_Layout_Scotiabank
            ' One employee plus totals: 4500 only, the cash employee's 1000 left out.
            Assert.Equal(2, layout.Grid.Rows.Count)
            Assert.Equal("AGUINALDO BANCO", CStr(layout.Grid.Rows(0).Cells(7).Value))
            Assert.Equal("4,500.00", layout.TxtImportePagos.Text)
        End Using
    End Sub

    Private Shared Function ListaPtu(nombre As String) As ErpNominas_Lista_PTU
        ' Sueldo 200, one attendance day and a 1200 PTU inside the month queried below.
        Dim id = Empleado(nombre, 200)
        Asistencia(id, "2026-05-04")
        Movimiento("Nom_Percepciones", id, "2026-05-15", "PTU", 1200)
        Dim f = Abrir(Of ErpNominas_Lista_PTU)("Operaciones")
        f.DpFechaIniConsulta.Value = New Date(2026, 5, 1)
        f.DpFechaFinConsulta.Value = New Date(2026, 5, 31)
        f.TxtFiltroEmpleado.Text = nombre
        Contestador.Control(Of Button)(f, "CmdRefrescar").PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub LaListaDePtuMuestraElRepartoDelPeriodo()
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = ListaPtu("PTU LISTA")
            Assert.Empty(c.Mensajes)
            ' One employee row plus the totals row.
            Assert.Equal(2, f.Grid.Rows.Count)
            ' With only the PTU paid, ColPercepciones and ColTotal are both 1200.
            Assert.Equal({"PTU LISTA", "NOMINA", "GASTOS NOMINA", "OPERADOR NOMINA", "1,200.00", "1,200.00", "BANCO"},
                         Celdas(f.Grid, 0, "ColNombre", "ColDepto", "ColSubdepartamento", "ColPuesto", "ColPercepciones", "ColTotal", "ColTipoPago"))
            Assert.Equal("1,200.00", f.Grid.Rows(1).Cells("ColTotal").Value)
        End Using
    End Sub

    <Theory>
    <InlineData("RAYAS")>
    <InlineData("DETALLADA")>
    <InlineData("AGUINALDOS")>
    <InlineData("PTU")>
    Public Sub CadaListaSeExportaAExcel(lista As String)
        Dim nombre = "EXPORTA " & lista
        Using c = New Contestador().MsgBox("Deseas exportar", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            Dim f As Form
            Select Case lista
                Case "AGUINALDOS"
                    f = Aguinaldos(nombre)
                Case "PTU"
                    f = ListaPtu(nombre)
                Case Else
                    Asistencia(Empleado(nombre, 100), "2026-11-02")
                    If lista = "RAYAS" Then
                        f = ListaDeRayas(nombre)
                    Else
                        ' The detailed list has its own screen, with lowercase control names.
                        Dim d = Abrir(Of ErpLista_Nominas_Rayas_Detallados)("Reportes")
                        d.dpFechaIniConsulta.Value = New Date(2026, 11, 2)
                        d.dpFechaFinConsulta.Value = New Date(2026, 11, 8)
                        d.TxtFiltroEmpleado.Text = nombre
                        Contestador.Control(Of Button)(d, "cmdRefrescar").PerformClick()
                        f = d
                    End If
            End Select
            ' Path before, to prove a new file was saved.
            Dim antes = XlApp.LastSavedPath
            Contestador.Control(Of ToolStripMenuItem)(f, "SubMenuExportarTablaAMicrosoftExcel").PerformClick()
            ' Only the "Deseas exportar" question.
            Assert.Single(c.Mensajes)
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            ' Renglones reads the saved workbook's first sheet; some row must contain the name.
            Assert.Contains(ExportarYReportesTests.Renglones(XlApp.LastSavedPath, Nothing), Function(r) r.Contains(nombre))
        End Using
    End Sub

    <Fact>
    Public Sub UnaPercepcionSeRegistraDesdeLaListaDePtu()
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            DesdeLaLista("PTU PERCEPCION", "ColVerPercepciones", "ErpNominas_Agregar_Percepciones", c,
                Sub(d)
                    Dim p = CType(d, ErpNominas_Agregar_Percepciones)
                    Disparar(p.TxtCodEmpleadoPercepciones, "OnLostFocus")
                    p.DpFechaIniPercepciones.Value = New Date(2026, 5, 29)
                    p.CmbConcepto.Text = "PTU"
                    Disparar(p.CmbConcepto, "OnLostFocus")
                    p.TxtImportePercepciones.Value = 350
                    Contestador.Control(Of Button)(p, "cmdAceptarPercepciones").PerformClick()
                End Sub, ptu:=True)
            Assert.Empty(c.Mensajes)
        End Using
        ' 1200 seeded by ListaPtu + 350 entered = 1550.
        Assert.Equal(1550D, CDec(LoginTests.Escalar("SELECT SUM(np.Percepcion) FROM Nom_Percepciones np INNER JOIN Nom_Empleados ne ON ne.Id_Empleado = np.Id_Empleado WHERE ne.Nombre = 'PTU PERCEPCION' AND np.Concepto = 'PTU'")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the list, since closing removes forms from Application.OpenForms.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        ' Los finalizadores (fuentes, imagenes, conexiones) corren aqui, con la interfaz quieta,
        ' y no a media pintura de la prueba siguiente
        Application.DoEvents()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' Restores the culture captured in the field.
        Thread.CurrentThread.CurrentCulture = Cultura
    End Sub

    <Fact>
    Public Sub ElDetalleDeDosNominasDeMicrosipSeAbreDesdeLaListaConFocoYRegresa()
        ' Nominas 93 and 94 with different pay dates, one row each.
        For Each r In {({"93", "2025-04-04", "931"}), ({"94", "2025-04-11", "941"})}
            LoginTests.Ejecutar("INSERT INTO Nom_Nominas_Microsip (Id_Empresa, Nomina_Id, Fecha_Pago, Pago_Nomina_Id, Tipo_Nom, Dias_Periodo, Empleado_Id, Numero, NSS, Apellido_Paterno, Apellido_Materno, Nombres, Concepto_No_Id, Nombre, Naturaleza, Clave, Unidades, Importe) " &
                                "VALUES ('01', @p0, @p1, @p2, 'N', 7, 101, 1, 'NSS1', 'AP', 'AM', 'NOM', 1, 'SUELDO', 'P', 'C1', 7, 300)", CInt(r(0)), r(1), CInt(r(2)))
        Next
        Using c = New Contestador().MsgBox("Error", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Nomina)("Operaciones")
            f.DpFechaIniConsulta.Value = New Date(2025, 4, 1)
            f.DpFechaFinConsulta.Value = New Date(2025, 4, 30)
            Contestador.Control(Of Button)(f, "CmdRefrescar").PerformClick()
            ' Opens and returns from each of the two rows in turn.
            For renglon = 0 To 1
                ' El clic del usuario deja el foco en la lista, y el de Regresar en su boton
                Raton.Clic(f.Grid, "Col_NOMINA_ID", renglon)
                ' While the detail shows, SSTAB holds only Tab2.
                Assert.Equal({f.Tab2}, f.SSTAB.TabPages.Cast(Of TabPage))
                Assert.Equal(CStr(f.Grid.Rows(renglon).Cells("Col_NOMINA_ID").Value), f.TxtNomina.Text)
                Dim regresar = Contestador.Control(Of Button)(f, "cmdRegresar")
                ' Focus returns True only when the button can take focus.
                Assert.True(regresar.Focus())
                regresar.PerformClick()
                ' Back to only Tab1, with the grid visible.
                Assert.Equal({f.Tab1}, f.SSTAB.TabPages.Cast(Of TabPage))
                Assert.True(f.Grid.Visible)
            Next
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' El layout se guarda donde el usuario lo elige en el dialogo de Mono (la ruta en su caja de
    ''' nombre y Save): sin BOM, un byte por letra (Ñ incluida) y cada registro del ancho del banco.
    ''' </summary>
    <Theory>
    <InlineData("BANCOMER", "000001000", 108)>
    <InlineData("SCOTIABANK", "EEHA", 370)>
    Public Sub ElLayoutSeGuardaEnLaRutaElegidaConElAnchoDelBanco(banco As String, inicio As String, ancho As Integer)
        ' A GUID folder so runs do not collide.
        Dim carpeta = Path.Combine(Path.GetTempPath(), "misaNix-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        Dim archivo = Path.Combine(carpeta, banco.ToLower() & ".txt")
        ' Bancomer escribe el nombre sin acentos (MUNOZ); Scotiabank, con ellos
        Dim nombre = "MUÑOZ " & banco
        ' When the save dialog appears, the handler types the path and presses Save.
        Using c = New Contestador().Al("DialogForm", Sub(d) Contestador.Archivo(d, archivo, "Save")).
                                    MsgBox("Deseas generar", DialogResult.Yes).MsgBox("seleccionar la opcion de tipo de pago", DialogResult.Yes).
                                    MsgBox("generado correctamente", DialogResult.OK).MsgBox("Error", DialogResult.OK)
            Dim layout As Form
            If banco = "BANCOMER" Then
                Asistencia(Empleado(nombre, 250), "2026-11-02")
                Dim f = ListaDeRayas(nombre)
                f.CboTipoPago.Text = "BANCO"
                Contestador.Control(Of Button)(f, "BtnGenLayoutBancomer").PerformClick()
                layout = misaNix.My.MyProject.Forms.ErpNominas_Layout_Bancomer
            Else
                layout = LayoutScotiabank("RAYAS", nombre)
            End If
            ' btnBuscaArchivo opens that dialog.
            Contestador.Control(Of Button)(layout, "btnBuscaArchivo").PerformClick()
            Contestador.Control(Of Button)(layout, "BtnReporte").PerformClick()
            Assert.Contains("generado correctamente", c.Mensajes.Last())
        End Using
        ' Decoded as Windows-1252, so each byte is one character and length equals byte count;
        ' split on CRLF or LF.
        Dim lineas = Text.Encoding.GetEncoding(1252).GetString(File.ReadAllBytes(archivo)).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        ' Deleted before the assertions so a failure leaves no folder.
        Directory.Delete(carpeta, True)
        Assert.StartsWith(inicio, lineas(0))
        Assert.Equal(ancho, lineas(0).Length)
        ' The detail line holding a space and the bank word from the name must have the same
        ' width.
        Assert.Equal(ancho, lineas.Single(Function(l) l.Contains(" " & banco)).Length)
    End Sub
End Class
