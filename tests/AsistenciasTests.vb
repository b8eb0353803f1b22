Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports misaNix

''' <summary>
''' Asistencias, relojes checadores (y su sincronizacion al entrar) y permisos: cada pantalla se
''' abre desde su renglon del menu de MdiPrincipal.
''' </summary>
<Collection("Programa")>
Public Class AsistenciasTests
    Implements IDisposable

    Private ReadOnly Servidor As ServidorPrograma
    ' Los dialogos que abre el programa con ShowDialog quedan ocultos: se liberan al terminar y no en el finalizador
    Private ReadOnly Dialogos As New List(Of Form)

    ''' <summary>
    ''' xUnit builds a new instance of this class for every test, so Conectar runs before each test;
    ''' the fixture comes from the "Programa" collection, whose tests do not run in parallel.
    ''' </summary>
    Public Sub New(servidor As ServidorPrograma)
        Me.Servidor = servidor
        servidor.Conectar()
    End Sub

    ''' <summary>
    ''' Entrar reads frmLogin and MdiPrincipal through these default instances, so the test drives
    ''' the same form objects the program opens through My.Forms.
    ''' </summary>
    Private Shared ReadOnly Property Formas As misaNix.My.MyProject.MyForms
        Get
            Return misaNix.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Each row becomes its columns passed through Convert.ToString and joined with "|", so a
    ''' DBNull column gives an empty piece; an id of 7 with hour 08:55 gives "7|08:55". Rows keep
    ''' the reader's order, which is why the queries compared against fixed lists use ORDER BY.
    ''' </summary>
    Private Shared Function Filas(sql As String, ParamArray valores() As Object) As List(Of String)
        Dim r As New List(Of String)
        Using cmd = LoginTests.Comando(sql, valores)
            Using lector = cmd.ExecuteReader()
                While lector.Read()
                    r.Add(String.Join("|", Enumerable.Range(0, lector.FieldCount).Select(Function(c) Convert.ToString(lector(c)))))
                End While
            End Using
        End Using
        Return r
    End Function

    ''' <summary>Un empleado activo de la empresa 01, sucursal 01, departamento 01 y puesto 1.</summary>
    Private Shared Function CrearEmpleado(nombre As String) As Integer
        ' The department and position are inserted only when missing, so every test can call
        ' CrearEmpleado without duplicate keys; the employee row then points at department '01'
        ' and position 1.
        LoginTests.Ejecutar("IF NOT EXISTS (SELECT 1 FROM Nom_Departamentos WHERE Cve_Depto = '01') INSERT INTO Nom_Departamentos (Cve_Depto, Descripcion) VALUES ('01', 'OPERACION'); " &
                            "IF NOT EXISTS (SELECT 1 FROM Nom_Puestos WHERE Id_Puesto = 1) INSERT INTO Nom_Puestos (Id_Puesto, Descripcion, Cve_Depto) VALUES (1, 'AUXILIAR', '01')")
        LoginTests.Ejecutar("INSERT INTO Nom_Empleados (Nombre, Estatus, Id_Sucursal, Cve_Depto, Tipo, Id_Puesto) VALUES (@p0, 'ACTIVO', '01', '01', 'SEMANAL', 1)", nombre)
        ' The new id is read back with MAX for that name, so when two employees share a name the
        ' newest one is returned; each test uses its own names.
        Dim id = CInt(LoginTests.Escalar("SELECT MAX(Id_Empleado) FROM Nom_Empleados WHERE Nombre = @p0", nombre))
        ' Links the employee to company '01' with Estatus 1; the queries of these tests all filter
        ' on Id_Empresa '01'.
        LoginTests.Ejecutar("INSERT INTO Nom_Rel_Emp_Emp (Id_Empleado, Id_Empresa, Estatus) VALUES (@p0, '01', 1)", id)
        Return id
    End Function

    Private Shared Function Entrar() As MdiPrincipal
        ' Logs in as admin/admin through the real accept button; the Visible assert stops the test
        ' at the login if it fails, rather than at a later missing control.
        Dim login = Formas.frmLogin
        login.Show()
        login.txtUsuario.Text = "admin"
        login.txtPassword.Text = "admin"
        Contestador.Control(Of Button)(login, "cmdAceptar").PerformClick()
        Assert.True(Formas.MdiPrincipal.Visible)
        Return Formas.MdiPrincipal
    End Function

    ''' <summary>Entra y abre la pantalla T con su boton del menu (grupo: General, Operaciones, Reportes).</summary>
    Private Shared Function Abrir(Of T As Form)(grupo As String) As T
        ' Clicks the group button btn<grupo>, then in panel<grupo>SubMenu the button whose Name
        ' equals the form's type name; e.g. Abrir(Of FrmPermisosAsistencias)("Operaciones")
        ' presses btnOperaciones and then panelOperacionesSubMenu's FrmPermisosAsistencias button.
        ' The opened form is taken from the Tag of the selected tab of TabControlX.
        Dim mdi = Entrar()
        Contestador.Control(Of Button)(mdi, "btn" & grupo).PerformClick()
        CType(Contestador.Control(Of Panel)(mdi, "panel" & grupo & "SubMenu").Controls(GetType(T).Name), Button).PerformClick()
        Return DirectCast(Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
    End Function

    Private Shared Sub Pulsar(f As Object, boton As String)
        Contestador.Control(Of Button)(f, boton).PerformClick()
    End Sub

    Private Shared Sub Invocar(f As Object, metodo As String, ParamArray args() As Object)
        ' Looks the method up by name among public and non-public instance methods, so event
        ' handlers with no reachable button can be run; a misspelled name makes GetMethod return
        ' Nothing and the Invoke fails with NullReferenceException.
        f.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, args)
    End Sub

    <Fact>
    Public Sub CargaUnDatDelChecadorRelacionaUnaClaveNuevaEImportaLasChecadas()
        ' Only the first employee is linked beforehand (checador 1, key 101); key 102 in the data
        ' file has no employee, which is what the LightCyan row and the later double-click depend
        ' on.
        Dim ana = CrearEmpleado("ANA DAT"), beto = CrearEmpleado("BETO DAT")
        LoginTests.Ejecutar("INSERT INTO nominas_checadores_empleados (checador, clave_checador, id_empleado, Id_Empresa) VALUES (1, '101', @p0, '01')", ana)
        ' el 8 de diciembre a las 08:58 ya esta registrado: la carga lo marca como duplicado
        LoginTests.Ejecutar("INSERT INTO Nom_Movimientos (Id_Empleado, Fecha, Hora, Id_Empresa) VALUES (@p0, '2026/12/08', '08:58', '01')", ana)
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Importacion_Manual_Asistencias)("Operaciones")
            Assert.StartsWith("1", f.CmbNumeroChecador.Text)
            Assert.Equal(Path.Combine("C:\Asistencias\001", Format(Date.Today, "dd-MM-yyyy"), "SIM-127.0.0.1-4370_attlog.dat"), f.TxtRutaArchivoDat.Text)
            ' The default path is replaced with the fixture file under tests/Datos so the loaded
            ' punches are known.
            f.TxtRutaArchivoDat.Text = Path.Combine(SqlServerFixture.Raiz(), "tests", "Datos", "checador_attlog.dat")
            c.MsgBox("se encontraron", DialogResult.OK)
            Pulsar(f, "BtnCargarAsistencias")
            ' Loading must show only the "se encontraron" message; any other message box would
            ' make this Single fail.
            Assert.Single(c.Mensajes)
            Dim g = f.GridUsuariosChecador
            ' Each row is clave|date and time as yyyy/MM/dd HH:mm|employee id; only three rows
            ' remain, so the punch that already exists in Nom_Movimientos is not among them, and
            ' key 102 shows an empty employee.
            Assert.Equal({"101|2026/12/07 08:55|" & ana, "101|2026/12/07 18:02|" & ana, "102|2026/12/07 09:20|"},
                         g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ColClaveChecador").Value & "|" & r.Cells("ColFechayHora").Value & "|" & r.Cells("ColEmpleado").Value))
            ' Row 2 is key 102, the one not linked to any employee, and it is the one colored
            ' LightCyan.
            Assert.Equal(Color.LightCyan, g.Rows(2).DefaultCellStyle.BackColor)

            ' la clave 102 del reloj se relaciona con Beto desde su renglon
            c.Al("ErpNominas_Agregar_Empleado_Checador", Sub(d)
                                                 ' Dialogs opened with ShowDialog stay hidden after
                                                 ' closing; keeping them here lets Dispose free them
                                                 ' when the test ends.
                                                 Dialogos.Add(d)
                                                             Contestador.Control(Of TextBox)(d, "TxtEmpleado").Text = CStr(beto)
                                                             Contestador.Control(Of Button)(d, "CmdAceptar").PerformClick()
                                                         End Sub)
            ' Double-clicking the employee cell of row 2 opens the add-link dialog answered above,
            ' which types the second employee's id and accepts; the grid cell and the
            ' nominas_checadores_empleados row are then checked.
            DobleClic(g, "ColEmpleado", 2)
            Assert.Equal(CStr(beto), g.Rows(2).Cells("ColEmpleado").Value)
            Assert.Equal("102|" & beto, Filas("SELECT clave_checador, id_empleado FROM nominas_checadores_empleados WHERE checador = 1 AND clave_checador = '102'").Single())

            ' The import asks for confirmation (answered Yes) and then reports success; with the
            ' loading message that makes the three messages counted next.
            c.MsgBox("Confirmar importacion", DialogResult.Yes).MsgBox("importadas correctamente", DialogResult.OK)
            Pulsar(f, "CmdImportar")
            Assert.Equal(3, c.Mensajes.Count)
            ' TxtRegSi counts the imported rows: three, one per grid row.
            Assert.Equal("3", f.TxtRegSi.Text)
        End Using
        ' Only movements tagged with a Batch_Id above 0 and checador '1' are read, so the movement
        ' inserted by hand on the other day is not counted; the key-102 punch is stored under the
        ' employee linked during the test.
        Assert.Equal({ana & "|08:55", ana & "|18:02", beto & "|09:20"},
                     Filas("SELECT Id_Empleado, Hora FROM Nom_Movimientos WHERE Fecha = '2026/12/07' AND Id_Empresa = '01' AND Batch_Id > 0 AND Checador = '1' ORDER BY Id_Empleado, Hora"))
    End Sub

    <Fact>
    Public Sub RegistraLaAsistenciaDeVariosEmpleadosALaVez()
        ' Both names start with MULTI, which is the text the name filter uses below; "only
        ' employees without attendance" is checked so the list empties once they are registered.
        Dim ids = {CrearEmpleado("MULTI UNO"), CrearEmpleado("MULTI DOS")}
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Registro_Asistencias_Multiple)("Operaciones")
            f.DpFecha.Value = New Date(2026, 12, 9)
            f.TxtNombreConsulta.Text = "MULTI"
            f.ChkSoloEmpleadosSinAsistencias.Checked = True
            Pulsar(f, "CmdRefrescar")
            ' The grid must hold exactly the two new employees, in the order they were created.
            Assert.Equal(ids.Select(Function(i) CStr(i)), f.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColEmpleado").Value)))
            ' BtnActivacionMultiple marks every listed row; CmdAceptar then asks for confirmation
            ' (Yes) and reports success (OK), the two messages counted.
            Pulsar(f, "BtnActivacionMultiple")
            c.MsgBox("registrar las asistencias", DialogResult.Yes).MsgBox("registraron correctamente", DialogResult.OK)
            Pulsar(f, "CmdAceptar")
            Assert.Equal(2, c.Mensajes.Count)
            ' ya registrados, la lista de los que no tienen asistencia queda vacia
            Assert.Equal(0, f.Grid.Rows.Count)
        End Using
        ' Attendance registered this way stores the text "Asist" in Hora instead of a time, so
        ' each row reads "<id>|Asist".
        Assert.Equal(ids.Select(Function(i) i & "|Asist"),
                     Filas("SELECT Id_Empleado, Hora FROM Nom_Movimientos WHERE Fecha = '2026/12/09' AND Id_Empresa = '01' ORDER BY Id_Empleado"))
    End Sub

    Private Shared Sub Checada(empleado As Integer, cuando As String)
        ' The employee id is also used as EnrollNumber; Fecha comes from CAST AS DATE and Hora
        ' from the last five characters, so a value ending in " 08:55" stores Hora "08:55".
        LoginTests.Ejecutar("INSERT INTO Nom_Check_In_Out (Id_Empresa, Id_Checador, Id_Empleado, EnrollNumber, FechayHora, Fecha, Hora) " &
                            "VALUES ('01', 1, @p0, @p0, @p1, CAST(@p1 AS DATE), RIGHT(@p1, 5))", empleado, cuando)
    End Sub

    <Fact>
    Public Sub ElReporteColoreaRetardosYFaltasCorrigeYBorraChecadasYSeExporta()
        ' The first employee gets four punches on one day (entry, lunch out, lunch back, exit);
        ' the second gets none and must show as absent.
        Dim ana = CrearEmpleado("REPO ANA"), luis = CrearEmpleado("REPO LUIS")
        For Each h In {"08:55", "14:05", "15:20", "18:02"}
            Checada(ana, "2026-12-07 " & h)
        Next
        Using c As New Contestador()
            Dim f = Abrir(Of frmNominas_Reporte_Asistencias)("Reportes")
            f.DpFechaIniConsulta.Value = New Date(2026, 12, 7)
            f.DpFechaFinConsulta.Value = New Date(2026, 12, 7)
            f.TxtFiltroEmpleado.Text = "REPO"
            Pulsar(f, "CmdRefrescar")
            Dim g = f.Grid
            ' Each row joins the four punch columns and then the four retardo flags; "0010" marks
            ' only the 15:20 lunch return as late, and "2222" is what an employee with no punches
            ' gets in every flag.
            Assert.Equal({"REPO ANA|08:55:00|14:05:00|15:20:00|18:02:00|0010", "REPO LUIS|||||2222"},
                         g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", {"Empleado", "Entrada", "Comida S", "Comida E", "Salida"}.Select(Function(n) CStr(r.Cells(n).Value))) & "|" &
                                                                     String.Concat({"RetardoE", "RetardoCS", "RetardoCE", "RetardoS"}.Select(Function(n) CStr(r.Cells(n).Value)))))
            ' Lets pending painting and formatting work run before the cell colors are read.
            g.Refresh()
            Application.DoEvents()
            ' Yellow marks the late lunch return; LightCoral on the first cell marks the employee
            ' with no punches.
            Assert.Equal(Color.Yellow, g.Rows(0).Cells("Comida E").Style.BackColor)
            Assert.Equal(Color.LightCoral, g.Rows(1).Cells(0).Style.BackColor)

            ' el regreso de comida se corrige a las 15:00 y despues la salida se borra
            Dim boton = "Button3"
            ' The handler reads boton when the dialog opens, so the first double-click presses
            ' Button3 and saves DateTimePicker3 at 15:00 as the lunch return, and after boton
            ' changes to Button9 the second double-click deletes the exit punch.
            c.Al("FrmModalUpdateChecadas", Sub(d)
                                                Dialogos.Add(d)
                                                Contestador.Control(Of DateTimePicker)(d, "DateTimePicker3").Value = New Date(2026, 12, 7, 15, 0, 0)
                                                Contestador.Control(Of Button)(d, boton).PerformClick()
                                            End Sub).MsgBox("Checada actualizada", DialogResult.OK).MsgBox("Checada eliminada", DialogResult.OK)
            ' Column 0 of row 0 is the first employee; the handler is invoked directly with those
            ' event arguments.
            Invocar(f, "Grid_CellDoubleClick", g, New DataGridViewCellEventArgs(0, 0))
            Assert.Equal("15:00:00", g.Rows(0).Cells("Comida E").Value)
            boton = "Button9"
            Invocar(f, "Grid_CellDoubleClick", g, New DataGridViewCellEventArgs(0, 0))
            ' One message for the update and one for the deletion.
            Assert.Equal(2, c.Mensajes.Count)
            ' CONVERT style 108 cut to five characters gives HH:mm; the exit punch is gone and the
            ' lunch return now reads 15:00.
            Assert.Equal({"08:55", "14:05", "15:00"}, Filas("SELECT CONVERT(NVARCHAR(5), FechayHora, 108) FROM Nom_Check_In_Out WHERE Id_Empleado = @p0 ORDER BY FechayHora", ana))

            ' LastSavedPath is compared before and after so a workbook saved by an earlier test
            ' cannot pass for this export, which is confirmed with Yes.
            Dim antes = Microsoft.Office.Interop.Excel.Application.LastSavedPath
            c.MsgBox("exportar la informacion", DialogResult.Yes)
            Pulsar(f, "BtnExportarAExcel")
            Assert.NotEqual(antes, Microsoft.Office.Interop.Excel.Application.LastSavedPath)
            ' Row 0 of the saved sheet is the header; the following rows follow the grid's
            ' employees in order.
            Dim hoja = ExportarYReportesTests.Renglones(Microsoft.Office.Interop.Excel.Application.LastSavedPath, Nothing)
            Assert.Equal("Empleado", hoja(0)(0))
            Assert.Equal({"REPO ANA", "REPO LUIS"}, hoja.Skip(1).Select(Function(r) r(0)))
        End Using
    End Sub

    <Fact>
    Public Sub ElResumenMensualAbreElDetalleDelEmpleadoYSuComentarioDelDia()
        ' The second employee has no punches; the first arrives at 09:10 one day, counted as late,
        ' and at 08:50 the next.
        Dim ana = CrearEmpleado("MES ANA")
        CrearEmpleado("MES LUIS")
        Checada(ana, "2026-12-07 09:10")
        Checada(ana, "2026-12-08 08:50")
        Dim detalle As New List(Of String)
        Using c As New Contestador()
            Dim f = Abrir(Of frmReporteMensualAsistencias)("Reportes")
            f.DpFechaIniConsulta.Value = New Date(2026, 12, 7)
            f.DpFechaFinConsulta.Value = New Date(2026, 12, 8)
            ' The trailing space in "MES " keeps the filter to names beginning with that word.
            Contestador.Control(Of TextBox)(f, "TxtFiltroEmpleado").Text = "MES "
            Pulsar(f, "CmdRefrescar")
            ' Over the two days the first employee has 2 attendances and 1 retardo, the second 0
            ' attendances and 2 faltas.
            Assert.Equal({"MES ANA|2|1|0", "MES LUIS|0|0|2"},
                         f.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", {"Empleado", "Asistencias", "Retardos", "Faltas"}.Select(Function(n) CStr(r.Cells(n).Value)))))

            Dim antes = Microsoft.Office.Interop.Excel.Application.LastSavedPath
            c.MsgBox("exportar la informacion", DialogResult.Yes)
            Pulsar(f, "BtnExportarAExcel")
            Assert.NotEqual(antes, Microsoft.Office.Interop.Excel.Application.LastSavedPath)
            Assert.Equal({"MES ANA", "MES LUIS"}, ExportarYReportesTests.Renglones(Microsoft.Office.Interop.Excel.Application.LastSavedPath, Nothing).Skip(1).Select(Function(r) r(0)))

            ' doble clic en Ana: su detalle dia por dia, y en el primer dia su comentario
            c.Al("FrmAsistenciasComentartios", Sub(d)
                                                 ' This comments dialog opens from the double-click
                                                 ' inside the detail dialog handled below; it saves
                                                 ' the text with the permission box checked and shows
                                                 ' "Comentario guardado".
                                                 Dialogos.Add(d)
                                                    Contestador.Control(Of TextBox)(d, "Txt_Comentarios").Text = "LLEGO TARDE POR TRAFICO"
                                                    Contestador.Control(Of CheckBox)(d, "chk_Permiso").Checked = True
                                                    Contestador.Control(Of Button)(d, "CmdAceptar").PerformClick()
                                                End Sub).MsgBox("Comentario guardado", DialogResult.OK)
            c.Al("FrmModalAsistenciasxUsuario", Sub(d)
                                                 ' The detail handler records each day as
                                                 ' Fecha|Entrada|RetardoE, double-clicks the first
                                                 ' day to open the comments dialog, exports, and
                                                 ' records the first and fifth exported columns;
                                                 ' closing d is what lets its ShowDialog return.
                                                 Dialogos.Add(d)
                                                     Dim g = Contestador.Control(Of DataGridView)(d, "Grid")
                                                     detalle.AddRange(g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Fecha").Value) & "|" & CStr(r.Cells("Entrada").Value) & "|" & CStr(r.Cells("RetardoE").Value)))
                                                     DobleClic(g, g.Columns(0).Name, 0)
                                                     Contestador.Control(Of Button)(d, "BtnExportarAExcel").PerformClick()
                                                     detalle.Add(String.Join(",", ExportarYReportesTests.Renglones(Microsoft.Office.Interop.Excel.Application.LastSavedPath, Nothing).Skip(1).Select(Function(r) r(0) & " " & r(4))))
                                                     d.Close()
                                                 End Sub)
            ' Double-clicking row 0 of the monthly grid opens the detail of the first employee.
            Invocar(f, "Grid_CellDoubleClick", f.Grid, New DataGridViewCellEventArgs(0, 0))
        End Using
        ' Two day rows with dates as dd/MM/yyyy and the late flag 1 on the 09:10 day, then the
        ' export line: the employee name with each day's date.
        Assert.Equal({"07/12/2026|09:10:00|1", "08/12/2026|08:50:00|0", "MES ANA 07/12/2026,MES ANA 08/12/2026"}, detalle)
        ' The comment is stored by employee name and day, with Permiso 1 from the checked box.
        Assert.Equal({"LLEGO TARDE POR TRAFICO|1"}, Filas("SELECT Comentario, Permiso FROM rh.ComentariosAsistencia WHERE Empleado = 'MES ANA' AND Fecha = '2026-12-07'"))
    End Sub

    <Fact>
    Public Sub PermisosSeDanDeAltaModificanConsultanCancelanYMarcanSabados()
        ' Both employees are added to one permission; later the second is removed from it, so the
        ' final checks show only the first.
        Dim ana = CrearEmpleado("PERM ANA"), luis = CrearEmpleado("PERM LUIS")
        Dim empleados As New List(Of String), sabados As New List(Of String)
        Using c As New Contestador()
            Dim f = Abrir(Of FrmPermisosAsistencias)("Operaciones")
            f.dtp_InicioFiltro.Value = New Date(2026, 12, 1)
            f.dtp_FinFiltro.Value = New Date(2026, 12, 31)
            ' los sabados de descanso del mes (boton SABADOS de los filtros)
            c.Al("FrmModalSabados", Sub(d)
                                                 ' The Saturdays dialog lists the Saturdays of the
                                                 ' month in DpMes in column 0; checking row 1 makes
                                                 ' only the second one a rest day, the only row
                                                 ' expected in rh.Sabados_Descanso.
                                                 Dialogos.Add(d)
                                         Contestador.Control(Of DateTimePicker)(d, "DpMes").Value = New Date(2026, 12, 1)
                                         Dim g = Contestador.Control(Of DataGridView)(d, "Grid")
                                         sabados.Add(String.Join(",", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value))))
                                         g.Rows(1).Cells(1).Value = True
                                         Contestador.Control(Of Button)(d, "CmdAceptar").PerformClick()
                                     End Sub).MsgBox("sabados de descanso se guardaron", DialogResult.OK)
            ' Button2_Click is the SABADOS button of the filters; it is invoked directly with no
            ' sender.
            Invocar(f, "Button2_Click", Nothing, EventArgs.Empty)
            Pulsar(f, "cmdNuevo")
            ' lo que deja el buscador de empleados (Erp_Sel_Empleado) al elegir a cada uno
            For Each e In {(ana, "PERM ANA"), (luis, "PERM LUIS")}
                ' These globals are what the employee search leaves after a pick; the test sets
                ' them and the two text boxes directly, and Button1 adds the employee to the
                ' permission's list.
                glb_empleado = CStr(e.Item1)
                glb_nomEmpleadoSelmodal = e.Item2
                f.txtIdempleado.Text = glb_empleado
                f.txtNombreEmpleado.Text = glb_nomEmpleadoSelmodal
                Pulsar(f, "Button1")
            Next
            ' Checking chkRangoDias makes the permission cover a two-day range; type 3 and the
            ' observation are checked in rh.Permisos next.
            f.dtpFechaInicio.Value = New Date(2026, 12, 10)
            f.chkRangoDias.Checked = True
            f.dtpFechaFin.Value = New Date(2026, 12, 11)
            f.cmbTipoPermiso.SelectedValue = 3
            f.txtObservaciones.Text = "CITA MEDICA"
            c.MsgBox("ingresado correctamente", DialogResult.OK)
            Pulsar(f, "CmdAceptar")
            ' The new permission is the highest IdPermiso, which holds because tests in this
            ' collection do not run at the same time.
            Dim id = CInt(LoginTests.Escalar("SELECT MAX(IdPermiso) FROM rh.Permisos"))
            Assert.Equal({"2026-12-10|2026-12-11|True|True|3|CITA MEDICA|True"},
                         Filas("SELECT CONVERT(NVARCHAR(10), DiaInicio, 120), CONVERT(NVARCHAR(10), DiaFin, 120), RangoFechas, TodoElDia, TipoPermiso, Observaciones, Estatus FROM rh.Permisos WHERE IdPermiso = @p0", id))
            Assert.Equal({CStr(ana), CStr(luis)}, Filas("SELECT IdEmpleado FROM rh.PermisosEmpleados WHERE IdPermiso = @p0 ORDER BY IdEmpleado", id))

            ' cmdModificar, cmdConsultar and cmdEliminar act on the selected row, so the row whose
            ' first cell is the new id is selected before each of them.
            Dim fila = f.DGV_Permisos.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = id)
            fila.Selected = True
            ' modificar: se quita a Luis y cambia la observacion
            Pulsar(f, "cmdModificar")
            ' Edit mode reloads both employees of the permission into f.Grid, in the order they
            ' were added.
            Assert.Equal({CStr(ana), CStr(luis)}, f.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
            Assert.Equal("CITA MEDICA", f.txtObservaciones.Text)
            ' A click in column 3 of row 1, the second employee; the saved result below shows it
            ' takes that employee off the permission.
            Invocar(f, "Grid_CellClick", f.Grid, New DataGridViewCellEventArgs(3, 1))
            f.txtObservaciones.Text = "CITA MEDICA IMSS"
            c.MsgBox("modificado correctamente", DialogResult.OK)
            Pulsar(f, "CmdAceptar")
            Assert.Equal({"CITA MEDICA IMSS|" & ana}, Filas("SELECT P.Observaciones, X.IdEmpleado FROM rh.Permisos P INNER JOIN rh.PermisosEmpleados X ON X.IdPermiso = P.IdPermiso WHERE P.IdPermiso = @p0", id))

            ' consultar y ver sus empleados
            f.DGV_Permisos.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = id).Selected = True
            ' Consult mode fills the fields but disables them; CmdAceptar then leaves that mode.
            Pulsar(f, "cmdConsultar")
            Assert.Equal("CITA MEDICA IMSS", f.txtObservaciones.Text)
            Assert.False(f.txtObservaciones.Enabled)
            Pulsar(f, "CmdAceptar")
            ' FrmEmpleadosConPermisos lists the permission's employees with their names in column
            ' 1; closing it lets the double-click return.
            c.Al("FrmEmpleadosConPermisos", Sub(d)
                                                 Dialogos.Add(d)
                                                 empleados.AddRange(Contestador.Control(Of DataGridView)(d, "DGV_Permisos").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
                                                 d.Close()
                                             End Sub)
            ' The double-click handler needs the grid row index of the permission, not its id.
            Dim i = f.DGV_Permisos.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = id).Index
            Invocar(f, "DGV_Permisos_CellDoubleClick", f.DGV_Permisos, New DataGridViewCellEventArgs(0, i))
            Assert.Equal({"PERM ANA"}, empleados)

            ' cancelar
            f.DGV_Permisos.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = id).Selected = True
            ' Cancelling asks Yes/No and then confirms; the row stays in rh.Permisos with Estatus
            ' False.
            c.MsgBox("cancelar este permiso", DialogResult.Yes).MsgBox("cancelado exitosamente", DialogResult.OK)
            Pulsar(f, "cmdEliminar")
            Assert.Equal("False", CStr(LoginTests.Escalar("SELECT Estatus FROM rh.Permisos WHERE IdPermiso = @p0", id)))

        End Using
        ' Every Saturday of the month appears in the dialog as dd/MM/yyyy, but only the one
        ' checked in row 1 is saved, for company '01'.
        Assert.Equal({"05/12/2026,12/12/2026,19/12/2026,26/12/2026"}, sabados)
        Assert.Equal({"01|2026-12-12"}, Filas("SELECT Id_Empresa, CONVERT(NVARCHAR(10), Fecha, 120) FROM rh.Sabados_Descanso"))
    End Sub

    <Fact>
    Public Sub ElPermisoSeDaAlEmpleadoCuyaClaveSeTeclea()
        ' The first employee comes from the search globals; the second only from the id typed into
        ' txtIdempleado while the globals still name the first, and both must end up on the
        ' permission.
        Dim ana = CrearEmpleado("TECLEA ANA"), luis = CrearEmpleado("TECLEA LUIS")
        Using c As New Contestador()
            Dim f = Abrir(Of FrmPermisosAsistencias)("Operaciones")
            Pulsar(f, "cmdNuevo")
            ' Ana se elige con el buscador de empleados (Erp_Sel_Empleado); la clave de Luis se teclea
            glb_empleado = CStr(ana)
            glb_nomEmpleadoSelmodal = "TECLEA ANA"
            f.txtIdempleado.Text = glb_empleado
            f.txtNombreEmpleado.Text = glb_nomEmpleadoSelmodal
            Pulsar(f, "Button1")
            f.txtIdempleado.Text = CStr(luis)
            Pulsar(f, "Button1")
            ' Only a start date is given; the single success message shows the permission was
            ' saved without a range.
            f.dtpFechaInicio.Value = New Date(2026, 12, 15)
            c.MsgBox("ingresado correctamente", DialogResult.OK)
            Pulsar(f, "CmdAceptar")
            Assert.Single(c.Mensajes)
        End Using
        Dim id = CInt(LoginTests.Escalar("SELECT MAX(IdPermiso) FROM rh.Permisos"))
        Assert.Equal({CStr(ana), CStr(luis)}, Filas("SELECT IdEmpleado FROM rh.PermisosEmpleados WHERE IdPermiso = @p0 ORDER BY IdEmpleado", id))
    End Sub

    <Fact>
    Public Sub ModificarUnPermisoSinTocarSusFechasYHorasLasConserva()
        Dim ana = CrearEmpleado("FECHAS ANA")
        LoginTests.Ejecutar("INSERT INTO rh.Permisos (DiaInicio, DiaFin, HoraInicio, HoraFin, RangoFechas, TodoElDia, TipoPermiso, Observaciones) VALUES ('2026-12-21', '2026-12-23', '09:30', '11:45', 1, 0, 3, 'CURSO')")
        Dim id = CInt(LoginTests.Escalar("SELECT MAX(IdPermiso) FROM rh.Permisos"))
        LoginTests.Ejecutar("INSERT INTO rh.PermisosEmpleados (IdPermiso, IdEmpleado) VALUES (@p0, @p1)", id, ana)
        Using c As New Contestador()
            Dim f = Abrir(Of FrmPermisosAsistencias)("Operaciones")
            f.dtp_InicioFiltro.Value = New Date(2026, 12, 1)
            f.dtp_FinFiltro.Value = New Date(2026, 12, 31)
            ' Refreshing loads the directly inserted permission into DGV_Permisos so it can be
            ' selected.
            Pulsar(f, "cmdRefrescar")
            f.DGV_Permisos.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = id).Selected = True
            Pulsar(f, "cmdModificar")
            f.txtObservaciones.Text = "CURSO IMSS"
            c.MsgBox("modificado correctamente", DialogResult.OK)
            Pulsar(f, "CmdAceptar")
            Assert.Single(c.Mensajes)
        End Using
        ' The time columns come back as HH:mm:ss; everything but Observaciones must be as
        ' inserted.
        Assert.Equal({"2026-12-21|2026-12-23|09:30:00|11:45:00|True|False|CURSO IMSS"},
                     Filas("SELECT CONVERT(NVARCHAR(10), DiaInicio, 120), CONVERT(NVARCHAR(10), DiaFin, 120), HoraInicio, HoraFin, RangoFechas, TodoElDia, Observaciones FROM rh.Permisos WHERE IdPermiso = @p0", id))
    End Sub

    <Fact>
    Public Sub LosHorariosDeLaSucursalSeEditanDesdeElReporte()
        Using c As New Contestador()
            Dim f = Abrir(Of frmNominas_Reporte_Asistencias)("Reportes")
            Dim antes As New List(Of String)
            ' The grid lets rows be added, so its new row is skipped when listing DiaSemana; day
            ' "7" is the Saturday whose exit is set to 13:00.
            c.Al("FrmModalZonasHorarias", Sub(d)
                                               Dialogos.Add(d)
                                               Dim g = Contestador.Control(Of DataGridView)(d, "Grid")
                                               antes.AddRange(g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("DiaSemana").Value)))
                                               Dim sabado = g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("DiaSemana").Value) = "7")
                                               sabado.Cells("HoraSalida").Value = New TimeSpan(13, 0, 0)
                                               Contestador.Control(Of Button)(d, "CmdAceptar").PerformClick()
                                           End Sub).MsgBox("Horarios actualizados", DialogResult.OK)
            ' Button1_Click opens FrmModalZonasHorarias from the attendance report.
            Invocar(f, "Button1_Click", Nothing, EventArgs.Empty)
            Assert.Equal({"2", "3", "4", "5", "6", "7"}, antes)
            Assert.Single(c.Mensajes)
        End Using
        ' Branch '01' keeps 18:00 as exit for days 2 to 6 and 13:00 for day 7.
        Assert.Equal({"2|18:00", "3|18:00", "4|18:00", "5|18:00", "6|18:00", "7|13:00"},
                     Filas("SELECT DiaSemana, CONVERT(NVARCHAR(5), HoraSalida, 108) FROM rh.ZonasHorarias WHERE Id_Sucursal = '01' ORDER BY DiaSemana"))
    End Sub

    <Fact>
    Public Sub AlEntrarSeLeenLasChecadasDelRelojSeMandanAlErpWebYSeBorranDelReloj()
        Dim pepe = CrearEmpleado("RELOJ PEPE")
        ' A folder with a new GUID keeps this test's device and received files apart from other
        ' runs.
        Dim carpeta = Path.Combine(Path.GetTempPath(), "misaNix-reloj-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        ' Removes the state files kept for clock 1 under the per-user folder so earlier runs
        ' cannot change which punches this login reads or sends.
        Dim estado = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "EagleERP", "checadas")
        For Each n In {"lectura_1.txt", "entregado_1.txt", "serie_1.txt"}
            File.Delete(Path.Combine(estado, n))
        Next
        ' The punches are yesterday at 08:30 and 18:00.
        Dim hoy = Date.Today.AddDays(-1)
        Dim marcas = {hoy.AddHours(8.5), hoy.AddHours(18)}
        Dim dispositivo = Path.Combine(carpeta, "zkem_127.0.0.1_4370.txt")
        File.WriteAllLines(dispositivo, {"SERIAL" & vbTab & "RELOJ-MATRIZ-01", "USER" & vbTab & pepe & vbTab & "RELOJ PEPE" & vbTab & vbTab & "0" & vbTab & "1"}.
                           Concat(marcas.Select(Function(m) "LOG" & vbTab & pepe & vbTab & m.ToString("yyyy-MM-dd HH:mm:ss"))))
        Dim recibido = Path.Combine(carpeta, "erp_web.txt")
        ' el puerto de ChecadasWeb_Url en tests/App.config
        Dim puerto = New Uri(Configuration.ConfigurationManager.AppSettings("ChecadasWeb_Url")).Port
        ' UseShellExecute must be False to redirect output; the receiver writes what it gets into
        ' the recibido file, and the assert waits for the configured port before logging in.
        Dim web = Process.Start(New ProcessStartInfo("dotnet", """" & Path.Combine(SqlServerFixture.Raiz(), "stubs", "ChecadasWeb", "bin", "Release", "net10.0", "ChecadasWeb.dll") & """ --port " & puerto & " --data """ & recibido & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            Assert.True(SqlServerFixture.PuertoAbierto(web, puerto, 30))
            ' CZKEM reads ZKEM_DATA_DIR on every Connect_Net, so setting it just before login
            ' points the clock at this folder.
            Environment.SetEnvironmentVariable("ZKEM_DATA_DIR", carpeta)
            Using c As New Contestador()
                ' Logging in runs the clock synchronisation that the following asserts check.
                Entrar()
            End Using
            ' Each punch is stored for clock 1 with the employee as EnrollNumber and Hora as
            ' HH:mm.
            Assert.Equal(marcas.Select(Function(m) pepe & "|" & m.ToString("yyyy-MM-dd HH:mm") & "|" & m.ToString("HH:mm")),
                         Filas("SELECT Id_Empleado, CONVERT(NVARCHAR(16), FechayHora, 120), Hora FROM Nom_Check_In_Out WHERE Id_Checador = 1 AND EnrollNumber = @p0 ORDER BY FechayHora", pepe))
            ' After reading, the LOG lines are gone from the device file while SERIAL and USER are
            ' kept.
            Assert.DoesNotContain(File.ReadAllLines(dispositivo), Function(l) l.StartsWith("LOG"))
            ' el envio corre en su propio hilo
            Dim esperado = marcas.Select(Function(m) "ATTLOG" & vbTab & "RELOJ-MATRIZ-01" & vbTab & pepe & vbTab & m.ToString("yyyy-MM-dd HH:mm:00") & vbTab & "0" & vbTab & "0").ToList()
            ' Polls every 200 ms for up to 20 seconds; on timeout Assert.Subset reports the lines
            ' still missing.
            Dim limite = Date.Now.AddSeconds(20)
            While Date.Now < limite AndAlso Not (File.Exists(recibido) AndAlso esperado.All(Function(e) File.ReadAllLines(recibido).Contains(e)))
                Threading.Thread.Sleep(200)
            End While
            Assert.Subset(New HashSet(Of String)(File.ReadAllLines(recibido)), New HashSet(Of String)(esperado))
        Finally
            ' The variable is cleared so later tests fall back to the temp folder, the receiver is
            ' stopped, and the folder is deleted even when an assert fails.
            Environment.SetEnvironmentVariable("ZKEM_DATA_DIR", Nothing)
            web.Kill()
            web.Dispose()
            Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub AlEntrarSeLeenLasChecadasDeCadaRelojDelUsuario()
        Dim rosa = CrearEmpleado("RELOJES ROSA")
        Dim carpeta = Path.Combine(Path.GetTempPath(), "misaNix-relojes-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        Dim estado = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "EagleERP", "checadas")
        ' Clears the read state of clocks 1 and 2 so both logs are read again on this login.
        For Each n In {"lectura_1.txt", "lectura_2.txt"}
            File.Delete(Path.Combine(estado, n))
        Next
        ' el reloj 1 (puerto 4370) y el reloj 2 (puerto 4371) tienen cada uno una marcada de Rosa
        Dim ayer = Date.Today.AddDays(-1)
        ' Port 4370 is clock 1 and port 4371 clock 2; each device holds the same user and one
        ' punch an hour apart.
        For Each r In {(4370, ayer.AddHours(8)), (4371, ayer.AddHours(9))}
            File.WriteAllLines(Path.Combine(carpeta, "zkem_127.0.0.1_" & r.Item1 & ".txt"),
                               {"USER" & vbTab & rosa & vbTab & "RELOJES ROSA" & vbTab & vbTab & "0" & vbTab & "1",
                                "LOG" & vbTab & rosa & vbTab & r.Item2.ToString("yyyy-MM-dd HH:mm:ss")})
        Next
        ' Assigns clock 2 to admin for company '01'; the Finally block deletes this row so other
        ' tests see the default clocks.
        LoginTests.Ejecutar("INSERT INTO Nom_Rel_Checador_Usuario (Id_Empresa, Id_Checador, Id_Usuario) VALUES ('01', 2, 'admin')")
        Try
            Environment.SetEnvironmentVariable("ZKEM_DATA_DIR", carpeta)
            Using c As New Contestador()
                Entrar()
            End Using
            ' One punch per clock, each stored under its own Id_Checador.
            Assert.Equal({"1|" & ayer.AddHours(8).ToString("yyyy-MM-dd HH:mm"), "2|" & ayer.AddHours(9).ToString("yyyy-MM-dd HH:mm")},
                         Filas("SELECT Id_Checador, CONVERT(NVARCHAR(16), FechayHora, 120) FROM Nom_Check_In_Out WHERE EnrollNumber = @p0 ORDER BY Id_Checador", rosa))
        Finally
            Environment.SetEnvironmentVariable("ZKEM_DATA_DIR", Nothing)
            LoginTests.Ejecutar("DELETE FROM Nom_Rel_Checador_Usuario WHERE Id_Checador = 2 AND Id_Usuario = 'admin'")
            Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub SinElPermisoActualizaHChecadorElDobleClicNoAbreLaCorreccion()
        Dim ana = CrearEmpleado("SINPERM ANA")
        Checada(ana, "2026-12-07 08:55")
        ' Turning off ACTUALIZA_H_CHECADOR for admin must keep the double-click from opening the
        ' correction dialog; the Finally block turns it back on for the other tests.
        LoginTests.Ejecutar("UPDATE Gob_Usuarios_Permisos SET Estatus = 0 WHERE Usuario = 'admin' AND Permiso = 'ACTUALIZA_H_CHECADOR'")
        Try
            Dim abiertas As New List(Of Form)
            Using c As New Contestador()
                c.Al("FrmModalUpdateChecadas", Sub(d)
                                                    abiertas.Add(d)
                                                    d.Close()
                                                End Sub)
                Dim f = Abrir(Of frmNominas_Reporte_Asistencias)("Reportes")
                f.DpFechaIniConsulta.Value = New Date(2026, 12, 7)
                f.DpFechaFinConsulta.Value = New Date(2026, 12, 7)
                f.TxtFiltroEmpleado.Text = "SINPERM"
                Pulsar(f, "CmdRefrescar")
                Assert.Equal(1, f.Grid.Rows.Count)
                Invocar(f, "Grid_CellDoubleClick", f.Grid, New DataGridViewCellEventArgs(0, 0))
                ' Processes pending messages so a dialog opened asynchronously would also have
                ' been recorded before the Empty assert.
                Application.DoEvents()
                Assert.Empty(abiertas)
            End Using
        Finally
            LoginTests.Ejecutar("UPDATE Gob_Usuarios_Permisos SET Estatus = 1 WHERE Usuario = 'admin' AND Permiso = 'ACTUALIZA_H_CHECADOR'")
        End Try
    End Sub

    <Fact>
    Public Sub UnArchivoDatQueNoExisteNoCargaNada()
        Using c As New Contestador()
            c.MsgBox("no existe", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Importacion_Manual_Asistencias)("Operaciones")
            ' A GUID in the name keeps the path from existing; loading must show only the "no
            ' existe" message, leave the grid empty and keep CmdImportar disabled.
            f.TxtRutaArchivoDat.Text = Path.Combine(Path.GetTempPath(), "no-existe-" & Guid.NewGuid().ToString("N") & "_attlog.dat")
            Pulsar(f, "BtnCargarAsistencias")
            Assert.Single(c.Mensajes)
            Assert.Equal(0, f.GridUsuariosChecador.Rows.Count)
            Assert.False(Contestador.Control(Of Button)(f, "CmdImportar").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DesdeLaCargaDelDatSeModificaYSeEliminaAUnUsuarioDelReloj()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "misaNix-reloj-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        Dim dispositivo = Path.Combine(carpeta, "zkem_127.0.0.1_4370.txt")
        ' The device holds users 201 and 202 and one fingerprint of 202; after the test only 201's
        ' line, rewritten, may remain.
        File.WriteAllLines(dispositivo, {"USER" & vbTab & "201" & vbTab & "ANA VIEJO" & vbTab & vbTab & "0" & vbTab & "1",
                                         "USER" & vbTab & "202" & vbTab & "LUIS BAJA" & vbTab & vbTab & "0" & vbTab & "1",
                                         "FP" & vbTab & "202" & vbTab & "0" & vbTab & "HUELLA202"})
        Dim dat = Path.Combine(carpeta, "reloj_attlog.dat")
        ' Each .dat line is the enroll number padded with spaces, the date and time, then four
        ' more tab-separated fields.
        File.WriteAllText(dat, "      201" & vbTab & "2026-11-02 08:00:00" & vbTab & "1" & vbTab & "0" & vbTab & "1" & vbTab & "0" & vbCrLf &
                               "      202" & vbTab & "2026-11-02 08:05:00" & vbTab & "1" & vbTab & "0" & vbTab & "1" & vbTab & "0" & vbCrLf)
        Environment.SetEnvironmentVariable("ZKEM_DATA_DIR", carpeta)
        Try
            ' el dialogo es la instancia por omision: cada vez lo contesta un Contestador nuevo
            Dim contestar = Function(respuesta As DialogResult) New Contestador().MsgBox("se encontraron", DialogResult.OK).MsgBox("Usuario en el checador", respuesta).
                                Al("ErpNominas_Modificar_Data_Empleado_Checador", Sub(d)
                                                                                     Dialogos.Add(d)
                                                                                     ' TxtAccion tells which action the dialog performs;
                                                                                     ' only for MODIFICAR are name, employee type (index
                                                                                     ' 1) and password filled in before accepting.
                                                                                     If Contestador.Control(Of TextBox)(d, "TxtAccion").Text = "MODIFICAR" Then
                                                                                         Contestador.Control(Of TextBox)(d, "TxtNombreEmpleado").Text = "Ana Nuevo"
                                                                                         Contestador.Control(Of ComboBox)(d, "CmbTipoEmpleadoChecador").SelectedIndex = 1
                                                                                         Contestador.Control(Of TextBox)(d, "TxtPassword").Text = "1234"
                                                                                     End If
                                                                                     Contestador.Control(Of Button)(d, "CmdAceptar").PerformClick()
                                                                                 End Sub).
                                MsgBox("modificados correctamente", DialogResult.OK).MsgBox("Seguro que deseas eliminar", DialogResult.Yes).MsgBox("eliminado correctamente", DialogResult.OK)
            ' Declared outside the Using blocks so the second round double-clicks the same loaded
            ' grid.
            Dim f As ErpNominas_Importacion_Manual_Asistencias
            ' Answering No to the "Usuario en el checador" question leads to the modify dialog;
            ' the three messages are the load, the question and the success.
            Using c = contestar(DialogResult.No)
                f = Abrir(Of ErpNominas_Importacion_Manual_Asistencias)("Operaciones")
                f.TxtRutaArchivoDat.Text = dat
                Pulsar(f, "BtnCargarAsistencias")
                Assert.Equal({"201", "202"}, f.GridUsuariosChecador.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColClaveChecador").Value)))
                DobleClic(f.GridUsuariosChecador, "ColClaveChecador", 0)
                Assert.Equal(3, c.Mensajes.Count)
            End Using
            ' Answering Yes for row 1 leads to deletion: the question, "Seguro que deseas
            ' eliminar" and the success message make three.
            Using c = contestar(DialogResult.Yes)
                DobleClic(f.GridUsuariosChecador, "ColClaveChecador", 1)
                Assert.Equal(3, c.Mensajes.Count)
            End Using
            ' The new name is stored in upper case, the password is 1234 and the type chosen at
            ' index 1 becomes privilege 3; user 202 and its fingerprint line are both gone.
            Assert.Equal({"USER" & vbTab & "201" & vbTab & "ANA NUEVO" & vbTab & "1234" & vbTab & "3" & vbTab & "1"}, File.ReadAllLines(dispositivo))
        Finally
            Environment.SetEnvironmentVariable("ZKEM_DATA_DIR", Nothing)
            Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub SeCopiaUnEmpleadoDeUnRelojAOtro()
        Dim eva = CrearEmpleado("COPIA EVA")
        LoginTests.Ejecutar("INSERT INTO nominas_checadores_empleados (checador, clave_checador, id_empleado, Id_Empresa) VALUES (1, '301', @p0, '01')", eva)
        Dim carpeta = Path.Combine(Path.GetTempPath(), "misaNix-reloj-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        ' Source clock 1 holds user 301 with password 12 and a template on finger 6; the empty
        ' destination file is a clock with no users that still answers.
        File.WriteAllLines(Path.Combine(carpeta, "zkem_127.0.0.1_4370.txt"), {"USER" & vbTab & "301" & vbTab & "COPIA EVA" & vbTab & "12" & vbTab & "0" & vbTab & "1",
                                                                             "FP" & vbTab & "301" & vbTab & "6" & vbTab & "HUELLA301"})
        Dim destino = Path.Combine(carpeta, "zkem_127.0.0.1_4371.txt")
        File.WriteAllText(destino, "")
        Environment.SetEnvironmentVariable("ZKEM_DATA_DIR", carpeta)
        Try
            Using c As New Contestador()
                Dim f = Abrir(Of ErpNominas_Checadores_Copiar_Empleados_Detalle)("Operaciones")
                Assert.Equal("01", NetVariables.Glb_Id_Empresa)
                Assert.StartsWith("1", f.CmbNumeroChecadorOrigen.Text)
                ' Origin stays on the clock starting with "1"; destination index 1 is the clock
                ' whose device file uses port 4371.
                f.CmbNumeroChecadorDestino.SelectedIndex = 1
                f.NumClaveEnChecadorOrigen.Value = 301
                f.NumHuellaOrigen.Value = 6
                c.MsgBox("fue copiado", DialogResult.OK)
                Pulsar(f, "CmdAceptar")
                Assert.Single(c.Mensajes)
            End Using
            ' The user line comes before the template because SSR_SetUserTmpStr only writes a
            ' template for a user that already exists on the device.
            Assert.Equal({"USER" & vbTab & "301" & vbTab & "COPIA EVA" & vbTab & "12" & vbTab & "0" & vbTab & "1", "FP" & vbTab & "301" & vbTab & "6" & vbTab & "HUELLA301"},
                         File.ReadAllLines(destino))
            ' The employee link is copied to checador 2 under the same key.
            Assert.Equal(CStr(eva), Filas("SELECT id_empleado FROM nominas_checadores_empleados WHERE checador = 2 AND clave_checador = '301' AND Id_Empresa = '01'").Single())
        Finally
            Environment.SetEnvironmentVariable("ZKEM_DATA_DIR", Nothing)
            Directory.Delete(carpeta, True)
        End Try
    End Sub

    ''' <summary>Corre la prueba en es-MX, como el programa al arrancar (My.MyApplication.OnCreateMainForm).</summary>
    Private Shared Sub EnEsMx(prueba As Action)
        ' The culture is restored in Finally so a failing assert cannot leave es-MX for later
        ' tests on this thread.
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
        Try
            prueba()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub UnaChecadaConFechaIlegibleNoSeCargaConLaHoraDeLaAnterior()
        ' A GUID in the name keeps the file apart from other runs; it is deleted in Finally.
        Dim dat = Path.Combine(Path.GetTempPath(), "misaNix-fecha-" & Guid.NewGuid().ToString("N") & "_attlog.dat")
        ' la segunda linea trae la fecha como mes/dia/año, que en es-MX no es fecha
        File.WriteAllText(dat, "      401" & vbTab & "2026-12-07 08:55:10" & vbTab & "1" & vbTab & "0" & vbTab & "1" & vbTab & "0" & vbCrLf &
                               "      402" & vbTab & "12/25/2026 09:20:00" & vbTab & "1" & vbTab & "0" & vbTab & "1" & vbTab & "0" & vbCrLf)
        Try
            EnEsMx(Sub()
                       Using c As New Contestador()
                           ' One error message for the unreadable date and the found message; the
                           ' grid keeps only the 401 row, so the bad line does not reuse the
                           ' previous line's time.
                           c.MsgBox("Ocurrio un error", DialogResult.OK).MsgBox("se encontraron", DialogResult.OK)
                           Dim f = Abrir(Of ErpNominas_Importacion_Manual_Asistencias)("Operaciones")
                           f.TxtRutaArchivoDat.Text = dat
                           Pulsar(f, "BtnCargarAsistencias")
                           Assert.Equal(2, c.Mensajes.Count)
                           Assert.Equal({"401|2026/12/07 08:55"},
                                        f.GridUsuariosChecador.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ColClaveChecador").Value & "|" & r.Cells("ColFechayHora").Value))
                       End Using
                   End Sub)
        Finally
            File.Delete(dat)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Frees the hidden dialogs, then closes every open form; ToList copies
        ' Application.OpenForms first because closing a form removes it from that collection
        ' during the loop.
        For Each d In Dialogos
            d.Dispose()
        Next
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub
End Class
