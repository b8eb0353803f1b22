Imports System.Data.SqlClient
Imports misaNix

''' <summary>
''' Departamentos, puestos, empleados, incidencias, recodificacion y dialogos de seleccion,
''' abiertos desde el menu con el usuario sembrado.
''' </summary>
<Collection("Programa")>
Public Class EmpleadosTests
    Implements IDisposable, IClassFixture(Of AzuriteFixture)

    ''' <summary>
    ''' The xUnit class fixture for the storage emulator. Only the photo upload uses it, through its
    ''' Endpoint and its shared Cuenta and Llave values.
    ''' </summary>
    Private ReadOnly Azurite As AzuriteFixture

    ''' <summary>
    ''' xUnit builds a new instance for each Fact. So Conectar runs before every one, and each Fact
    ''' starts from the server connection the "Programa" collection provides. The first parameter is
    ''' not covered by IClassFixture, so it has to come from that collection's fixture.
    ''' </summary>
    Public Sub New(servidor As ServidorPrograma, azurite As AzuriteFixture)
        Me.Azurite = azurite
        servidor.Conectar()
    End Sub

    ''' <summary>Entra como admin y abre la pantalla desde su boton del menu.</summary>
    Friend Shared Function Abrir(Of T As Form)(grupo As String, c As Contestador) As T
        ' como el programa al arrancar (My.MyApplication.OnCreateMainForm)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
        ' Logs in before any screen opens. Entrar receives the same Contestador, so dialogs raised
        ' during login are answered by the rules the caller already registered. The es-MX culture
        ' is set first, so forms created from here on parse and format under it.
        LoginTests.Entrar("admin", "admin", c)
        ' The main MDI window reached through the My.Forms default instance, the one the login
        ' leaves open.
        Dim mdi = misaNix.My.MyProject.Forms.MdiPrincipal
        ' The menu buttons are designer WithEvents members, so Contestador.Control reads them as
        ' non-public properties. For grupo "General" this clicks btnGeneral, which brings up
        ' panelGeneralSubMenu.
        Contestador.Control(Of Button)(mdi, "btn" & grupo).PerformClick()
        ' Controls(key) looks a child up by its Name. Each submenu button must be named exactly
        ' like the form type it opens, for example ErpNominas_Abc_Departamentos. An empty lookup
        ' gives Nothing and the click then throws.
        CType(Contestador.Control(Of Panel)(mdi, "panel" & grupo & "SubMenu").Controls(GetType(T).Name), Button).PerformClick()
        ' The opened screen is hosted in a tab of TabControlX whose Tag holds the form instance.
        ' This relies on the submenu click selecting the new tab before PerformClick returns.
        Return CType(Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
    End Function

    ''' <summary>
    ''' Shorthand for the many designer buttons read through Contestador.Control.
    ''' </summary>
    Private Shared Function Boton(f As Object, nombre As String) As Button
        Return Contestador.Control(Of Button)(f, nombre)
    End Function

    ''' <summary>
    ''' One string per grid row, in display order. Appending "" turns a Nothing value into an empty
    ''' string and numbers into text, so an integer 1 is compared as "1".
    ''' </summary>
    Private Shared Function Celdas(g As DataGridView, columna As String) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(columna).Value & "")).ToList()
    End Function

    ''' <summary>Pone la celda actual del grid en el renglon cuya columna tiene el valor.</summary>
    Private Shared Sub Elegir(g As DataGridView, columna As String, valor As String)
        ' First throws when no row has the value, so a missing seed row fails here rather than at
        ' a later assertion.
        Dim r = g.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(columna).Value & "") = valor)
        ' Making a cell of that row current also makes it CurrentRow, which the later button
        ' clicks and cell reads use.
        g.CurrentCell = r.Cells(columna)
    End Sub

    ' ------------------------------------------------------------------ departamentos

    <Fact>
    Public Sub DepartamentosSeListanConSusEmpleadosFijosYEventuales()
        ' No answers are registered. Any modal window that opens stays unanswered, gets cancelled
        ' after 5 s, and makes Dispose at End Using throw.
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Departamentos)("General", c)
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Elegir(g, "ColClave", "01")
            Dim r = g.CurrentRow
            Assert.Equal("VENTAS", r.Cells("ColNombre").Value)
            ' The expected count is recomputed from the database with the same conditions the
            ' column shows: FIJO, ACTIVO, department 01, and an active relation to company 01. The
            ' grid holds it as text, hence ToString.
            Assert.Equal(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Empleados E JOIN Nom_Rel_Emp_Emp R ON R.Id_Empleado = E.Id_Empleado AND R.Id_Empresa = '01' AND R.Estatus = 1 WHERE E.Cve_Depto = '01' AND E.Tipo = 'FIJO' AND E.Estatus = 'ACTIVO'").ToString(), r.Cells("ColEmpFijos").Value)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    Private Shared Sub NuevoDepartamento(clave As String, nombre As String)
        LoginTests.Ejecutar("INSERT INTO Nom_Departamentos (cve_depto, descripcion, frecuencia_pago) VALUES (@p0, @p1, 'SEMANAL')", clave, nombre)
    End Sub

    <Fact>
    Public Sub UnDepartamentoNuevoSeGuardaYUnaClaveONombreRepetidoSeRechaza()
        ' One answer covers both refusals. Matching is a case-insensitive substring search over
        ' "title | text" of each message box, and each box is answered once.
        Using c = New Contestador().MsgBox("Ya existe", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Departamentos)("General", c)
            ' Three rounds. Key 01 is already used, giving the key refusal. Name VENTAS is already
            ' used, giving the name refusal. 91/ALMACEN is new and is stored, so exactly two
            ' messages are expected.
            For Each par In {("01", "OTRO NOMBRE"), ("91", "VENTAS"), ("91", "ALMACEN")}
                ' Agregar is pressed every round to start a fresh capture, since a refused Aceptar
                ' leaves the form in an unknown mode.
                Boton(f, "CmdAgregar").PerformClick()
                f.NumDepartamento.Text = par.Item1
                f.TxtNombre.Text = par.Item2
                Boton(f, "CmdAceptar").PerformClick()
            Next
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Contains("clave del departamento", c.Mensajes(0))
            Assert.Contains("nombre del departamento", c.Mensajes(1))
            ' The frequency is never set here, so QUINCENAL and ACTIVO are the values the form
            ' sends by default for a new department.
            Assert.Equal("ALMACEN|QUINCENAL|ACTIVO", LoginTests.Escalar("SELECT descripcion + '|' + frecuencia_pago + '|' + estatus FROM Nom_Departamentos WHERE cve_depto = '91'"))
            ' The new key must already be in the grid, showing the list reloads after saving.
            Assert.Contains("91", Celdas(Contestador.Control(Of DataGridView)(f, "Grid"), "ColClave"))
        End Using
    End Sub

    <Fact>
    Public Sub UnDepartamentoSeModificaYQuedaEnLaBitacora()
        ' Inserted before the screen opens so the grid loads it on its first fill.
        NuevoDepartamento("92", "COMPRAS")
        Using c = New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Departamentos)("General", c)
            Elegir(Contestador.Control(Of DataGridView)(f, "Grid"), "ColClave", "92")
            Boton(f, "CmdModificar").PerformClick()
            ' In modify mode the key field is locked, so only the name and limit can change.
            Assert.False(f.NumDepartamento.Enabled)
            f.TxtNombre.Text = "COMPRAS NACIONALES"
            Contestador.Control(Of TextBox)(f, "TxtLimiteEmpleados").Text = "7"
            Boton(f, "CmdAceptar").PerformClick()
            ' limit_empleados is cast to text so it can be concatenated into one comparable
            ' string, "COMPRAS NACIONALES|7".
            Assert.Equal("COMPRAS NACIONALES|7", LoginTests.Escalar("SELECT descripcion + '|' + CAST(limite_empleados AS NVARCHAR(5)) FROM Nom_Departamentos WHERE cve_depto = '92'"))
            ' The log entry text must match exactly, including the new name in upper case.
            Assert.Equal(1, LoginTests.Escalar("SELECT COUNT(*) FROM registro_eventos WHERE evento = 'SE MODIFICO UN DEPARTAMENTO DE NOMINA CON NOMBRE COMPRAS NACIONALES'"))
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub UnDepartamentoSeConsultaSinCambiarlo()
        Using c = New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Departamentos)("General", c)
            Elegir(Contestador.Control(Of DataGridView)(f, "Grid"), "ColClave", "02")
            Boton(f, "CmdConsultar").PerformClick()
            Assert.Equal("ADMINISTRACION", f.TxtNombre.Text)
            Assert.Equal("QUINCENAL", Contestador.Control(Of ComboBox)(f, "CmbFrecuenciaPago").Text)
            Assert.False(f.TxtNombre.Enabled)
            Boton(f, "CmdAceptar").PerformClick()
            ' LIKE without wildcards compares the whole text. Note the " : " before the name,
            ' which differs from the modify message.
            Assert.Equal(1, LoginTests.Escalar("SELECT COUNT(*) FROM registro_eventos WHERE evento LIKE 'SE CONSULTO UN DEPARTAMENTO DE NOMINA CON NOMBRE : ADMINISTRACION'"))
            ' Aceptar in consult mode leaves nothing to save and clears the capture fields.
            Assert.Equal("", f.TxtNombre.Text)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub UnDepartamentoConEmpleadosNoSeEliminaYUnoSinEmpleadosSi()
        NuevoDepartamento("93", "TEMPORAL")
        ' Two rules: OK for the refusal on a department with employees, and Yes for the delete
        ' confirmation of the empty one.
        Using c = New Contestador().MsgBox("No se puede eliminar", DialogResult.OK).MsgBox("Deseas eliminar", DialogResult.Yes)
            Dim f = Abrir(Of ErpNominas_Abc_Departamentos)("General", c)
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Elegir(g, "ColClave", "01")
            Boton(f, "CmdEliminar").PerformClick()
            Elegir(g, "ColClave", "93")
            Boton(f, "CmdEliminar").PerformClick()
            ' Mensajes keeps the order the boxes were seen. The refusal for 01 comes first and the
            ' confirmation for 93 second.
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Contains("empleados registrados", c.Mensajes(0))
            Assert.Equal("ACTIVO", LoginTests.Escalar("SELECT estatus FROM Nom_Departamentos WHERE cve_depto = '01'"))
            ' Deletion only changes estatus to ELIMINADO. The row stays in the table but leaves
            ' the grid.
            Assert.Equal("ELIMINADO", LoginTests.Escalar("SELECT estatus FROM Nom_Departamentos WHERE cve_depto = '93'"))
            Assert.DoesNotContain("93", Celdas(g, "ColClave"))
        End Using
    End Sub

    ' ------------------------------------------------------------------ puestos

    <Fact>
    Public Sub PuestosSeListanConSusEmpleadosActivos()
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Puestos)("General", c)
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            ' Id_Puesto is matched as text through Celdas' string conversion.
            Elegir(g, "ColId_Puesto", "1")
            Assert.Equal("VENDEDOR", g.CurrentRow.Cells("ColPuesto").Value)
            Assert.Equal(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Empleados E JOIN Nom_Rel_Emp_Emp R ON R.Id_Empleado = E.Id_Empleado AND R.Id_Empresa = '01' AND R.Estatus = 1 WHERE E.Id_Puesto = 1 AND E.Estatus = 'ACTIVO'").ToString(), g.CurrentRow.Cells("ColEmpleados").Value)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub UnPuestoNuevoSeGuardaYUnNombreRepetidoSeBorra()
        ' "ya existe" answers the duplicate-name warning and "se registro" the success box. The
        ' order of registration does not matter, only the text.
        Using c = New Contestador().MsgBox("ya existe", DialogResult.OK).MsgBox("se registro", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Puestos)("General", c)
            Boton(f, "CmdAgregar").PerformClick()
            Dim sueldo = Contestador.Control(Of NumericUpDown)(f, "NumSalarioDiario")
            ' Each name is typed and then focus moves to the salary. Leaving the name field runs
            ' its check, and DoEvents lets those focus events and the timer-driven answers run.
            ' VENDEDOR already exists and is refused and cleared; CHOFER passes.
            For Each nombre In {"VENDEDOR", "CHOFER"}
                f.TxtPuesto.Focus()
                f.TxtPuesto.Text = nombre
                sueldo.Focus()
                Application.DoEvents()
            Next
            sueldo.Value = 280
            Boton(f, "CmdAceptar").PerformClick()
            ' Each message is reduced to its key phrase, keeping order, so the sequence must be
            ' exactly the warning and then the success box, with nothing else.
            Assert.Equal({"ya existe", "se registro"}, c.Mensajes.Select(Function(m) If(m.Contains("ya existe"), "ya existe", If(m.Contains("se registro"), "se registro", m))))
            ' Double CAST drops the decimals of sueldo_diario, so 280.00 becomes "280".
            Assert.Equal("280|ACTIVO", LoginTests.Escalar("SELECT CAST(CAST(sueldo_diario AS INT) AS NVARCHAR(10)) + '|' + estatus FROM Nom_Puestos WHERE descripcion = 'CHOFER'"))
        End Using
    End Sub

    <Fact>
    Public Sub UnPuestoNuevoQuedaConSuClaveEnLaListaYSeModificaDesdeAhi()
        Using c = New Contestador().MsgBox("se registro", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Puestos)("General", c)
            Boton(f, "CmdAgregar").PerformClick()
            f.TxtPuesto.Text = "MENSAJERO"
            Contestador.Control(Of NumericUpDown)(f, "NumSalarioDiario").Value = 250
            Boton(f, "CmdAceptar").PerformClick()
            ' The new key is assigned on insert, so it is read back by description. It is then
            ' used both in the message check and to find the row.
            Dim id = LoginTests.Escalar("SELECT id_puesto FROM Nom_Puestos WHERE descripcion = 'MENSAJERO'").ToString()
            ' The success message carries the new key, for example "El puesto : 12 se registro"
            ' when id is "12".
            Assert.Contains("El puesto : " & id & " se registro", c.Mensajes(0))
            Elegir(Contestador.Control(Of DataGridView)(f, "Grid"), "ColId_Puesto", id)
            Boton(f, "CmdModificar").PerformClick()
            Contestador.Control(Of NumericUpDown)(f, "NumSalarioDiario").Value = 300
            Boton(f, "CmdAceptar").PerformClick()
            ' The id was read as text, so CInt converts it back for the integer parameter.
            Assert.Equal("300", LoginTests.Escalar("SELECT CAST(CAST(sueldo_diario AS INT) AS NVARCHAR(10)) FROM Nom_Puestos WHERE id_puesto = @p0", CInt(id)))
            ' Only the creation message: saving a modification raises no box here.
            Assert.Single(c.Mensajes)
        End Using
    End Sub

    ' ------------------------------------------------------------------ empleados

    ''' <summary>Un empleado de prueba del departamento 01, asignado o no a la empresa 01.</summary>
    Private Shared Function NuevoEmpleado(nombre As String, Optional asignado As Boolean = True, Optional checa As Integer = 1) As String
        ' MAX + 1 gives a key above every existing one, so repeated calls in one run do not
        ' collide. It needs at least one seeded employee, since MAX of an empty table is NULL.
        Dim id = CInt(LoginTests.Escalar("SELECT MAX(Id_Empleado) + 1 FROM Nom_Empleados"))
        ' @p1 fills both Nombre and Nom, and NSS is built from the id so it differs between
        ' created employees. Department 01, expense department G1 and position 1 are fixed, and
        ' other Facts rely on these.
        LoginTests.Ejecutar("INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto, Id_Puesto, Tipo, FechaIngreso, Id_Sucursal, NSS, Curp, Rfc, c_Pais) " &
                            "VALUES (@p0, '01', @p1, @p1, 'PRUEBA', 'PRUEBA', 'M', '01', 'G1', 1, 'FIJO', '20220301', '01', 'NSS' + CAST(@p0 AS NVARCHAR(5)), 'CURP00000000000000', 'RFC', 'MEX')", id, nombre)
        ' Only an assigned employee gets a relation row to company 01, active and with the given
        ' ChecaAsistencia. Without it the employee is outside the company's default list.
        If asignado Then LoginTests.Ejecutar("INSERT INTO Nom_Rel_Emp_Emp (Id_Empresa, Id_Empleado, Estatus, ChecaAsistencia) VALUES ('01', @p0, 1, @p1)", id, checa)
        Return id.ToString()
    End Function

    ''' <summary>La pantalla de empleados con la lista de todos (asignados o no, cualquier estatus).</summary>
    Private Shared Function Empleados(c As Contestador) As ErpNominas_Abc_Empleados
        ' Per its summary, chkTodos plus status index 0 widen the list to every employee. The
        ' explicit refresh applies both.
        Dim f = Abrir(Of ErpNominas_Abc_Empleados)("General", c)
        Contestador.Control(Of CheckBox)(f, "chkTodos").Checked = True
        Contestador.Control(Of ComboBox)(f, "CboEstatusConsulta").SelectedIndex = 0
        Boton(f, "CmdRefrescar").PerformClick()
        Return f
    End Function

    ''' <summary>Un clic en el contenido de una celda del grid (CellContentClick).</summary>
    Private Shared Sub ClicCelda(g As DataGridView, columna As String, fila As Integer)
        ' The clicked cell is made current first, because the form's handlers may read CurrentCell
        ' rather than the event arguments.
        g.CurrentCell = g.Rows(fila).Cells(columna)
        ' OnCellContentClick is protected, so it is invoked by reflection. This raises
        ' CellContentClick as a click on the cell's content would, for checkbox and link columns
        ' alike, without moving the mouse.
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(g, {New DataGridViewCellEventArgs(g.CurrentCell.ColumnIndex, fila)})
    End Sub

    ''' <summary>
    ''' Finds the employee's row by key and clicks the given column on that same row. Elegir sets
    ''' CurrentCell, which gives the row index.
    ''' </summary>
    Private Shared Sub ClicEmpleado(f As ErpNominas_Abc_Empleados, columna As String, id As String)
        Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
        Elegir(g, "ColEmpleado", id)
        ClicCelda(g, columna, g.CurrentCell.RowIndex)
    End Sub

    <Fact>
    Public Sub EmpleadosSeListanPorEmpresaYConFiltros()
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Empleados)("General", c)
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            ' The default refresh lists only employees assigned to the company: seeded employee 1
            ' appears and 4 does not.
            Boton(f, "CmdRefrescar").PerformClick()
            Assert.Contains("1", Celdas(g, "ColEmpleado"))
            Assert.DoesNotContain("4", Celdas(g, "ColEmpleado"))
            ' A name filter narrows the list to one employee, whose department, position and
            ' expense department names are then checked on that row.
            Contestador.Control(Of TextBox)(f, "TxtNombreConsulta").Text = "LOPEZ PEREZ"
            Boton(f, "CmdRefrescar").PerformClick()
            Assert.Equal({"1"}, Celdas(g, "ColEmpleado"))
            Assert.Equal({"ANA LOPEZ PEREZ|VENTAS|VENDEDOR|GASTOS DE VENTA"}, g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ColNombre").Value & "|" & r.Cells("ColNombreDepartamento").Value & "|" & r.Cells("ColPuesto").Value & "|" & r.Cells("ColDepartamento").Value))
            Contestador.Control(Of TextBox)(f, "TxtNombreConsulta").Text = "RAMOS"
            ' With all employees and status index 0, unassigned or inactive employee 4 appears.
            ' Its row is painted LightPink, and the title shows the row count.
            Contestador.Control(Of CheckBox)(f, "chkTodos").Checked = True
            Contestador.Control(Of ComboBox)(f, "CboEstatusConsulta").SelectedIndex = 0
            Boton(f, "CmdRefrescar").PerformClick()
            Assert.Equal({"4"}, Celdas(g, "ColEmpleado"))
            Assert.Equal(Color.LightPink, g.Rows(0).DefaultCellStyle.BackColor)
            Assert.Equal("(1) EMPLEADOS", f.Text)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    ''' <summary>Llena la captura de un empleado nuevo.</summary>
    Private Shared Sub Capturar(f As ErpNominas_Abc_Empleados, nombre As String, nss As String)
        ' Agregar clears the capture. Every required field is then filled with fixed values, and
        ' only the first name and NSS vary between calls.
        Boton(f, "CmdAgregar").PerformClick()
        Contestador.Control(Of TextBox)(f, "txtNombre").Text = nombre
        Contestador.Control(Of TextBox)(f, "txtAPP").Text = "SALAS"
        Contestador.Control(Of TextBox)(f, "txtAPM").Text = "VEGA"
        ' SelectedValue must match the type of the bound values: department keys are strings like
        ' "02", while CboPuesto takes the integer 3.
        Contestador.Control(Of ComboBox)(f, "CboDepartamento").SelectedValue = "02"
        Contestador.Control(Of ComboBox)(f, "CmbDeptoGasto").SelectedValue = "G2"
        Contestador.Control(Of ComboBox)(f, "CboPuesto").SelectedValue = 3
        Contestador.Control(Of ComboBox)(f, "CmbSucursal").Text = "02"
        Contestador.Control(Of TextBox)(f, "TxtRFC").Text = "SAVP900101AA1"
        Contestador.Control(Of TextBox)(f, "TxtCurp").Text = "SAVP900101HDFLGD09"
        Contestador.Control(Of TextBox)(f, "TxtIMSS").Text = nss
        Contestador.Control(Of NumericUpDown)(f, "NumSalDiarioReal").Value = 410
    End Sub

    <Fact>
    Public Sub UnEmpleadoNuevoSeRegistraAsignadoALaEmpresaYUnNssRepetidoSeRechaza()
        ' Three rules: Yes to the save confirmation, OK to the "Alta de Empleado" result, and OK
        ' to the NSS refusal.
        Using c = New Contestador().MsgBox("Deseas registrar", DialogResult.Yes).MsgBox("Alta de Empleado", DialogResult.OK).MsgBox("NSS", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Empleados)("General", c)
            Capturar(f, "PEDRO", "77700011122")
            Boton(f, "CmdAceptar").PerformClick()
            Dim id = CInt(LoginTests.Escalar("SELECT Id_Empleado FROM Nom_Empleados WHERE NSS = '77700011122'"))
            ' Tipo is never chosen, so EVENTUAL is the form's default for a new employee.
            ' id_usuario is "admin" from the login.
            Assert.Equal("PEDRO SALAS VEGA|02|G2|3|02|EVENTUAL|410|ACTIVO|admin", LoginTests.Escalar("SELECT Nombre + '|' + Cve_Depto + '|' + Cve_DeptoGasto + '|' + CAST(Id_Puesto AS NVARCHAR(5)) + '|' + Id_Sucursal + '|' + Tipo + '|' + CAST(CAST(SueldoReal AS INT) AS NVARCHAR(10)) + '|' + Estatus + '|' + id_usuario FROM Nom_Empleados WHERE Id_Empleado = @p0", id))
            Assert.Equal(1, LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Rel_Emp_Emp WHERE Id_Empleado = @p0 AND Id_Empresa = '01' AND Estatus = 1", id))
            Assert.Contains(id.ToString(), Celdas(Contestador.Control(Of DataGridView)(f, "Grid"), "ColEmpleado"))
            Capturar(f, "OTRO", "77700011122")
            Boton(f, "CmdAceptar").PerformClick()
            ' Three messages in all. The first save gives the confirmation and the result, and the
            ' second gives only the NSS refusal, so the duplicate check happens before
            ' confirmation.
            Assert.Equal(3, c.Mensajes.Count)
            Assert.Contains("NSS de Empleado Ingresado ya se Encuentra Registrado", c.Mensajes(2))
            Assert.Equal(1, LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Empleados WHERE NSS = '77700011122'"))
        End Using
    End Sub

    <Fact>
    Public Sub UnEmpleadoSeModificaDesdeLaLista()
        ' SueldoNominal is set outside the screen to check that a modification leaves it
        ' untouched.
        Dim e501 = NuevoEmpleado("ROSA")
        LoginTests.Ejecutar("UPDATE Nom_Empleados SET SueldoNominal = 350 WHERE Id_Empleado = @p0", CInt(e501))
        Using c = New Contestador().MsgBox("Modificar El Empleado", DialogResult.Yes).MsgBox("Modificar Empleado", DialogResult.OK)
            Dim f = Empleados(c)
            Elegir(Contestador.Control(Of DataGridView)(f, "Grid"), "ColEmpleado", e501)
            Boton(f, "CmdModificar").PerformClick()
            Assert.Equal("ROSA", Contestador.Control(Of TextBox)(f, "txtNombre").Text)
            Assert.Equal("VENDEDOR", Contestador.Control(Of ComboBox)(f, "CboPuesto").Text)
            Contestador.Control(Of TextBox)(f, "TxtTelCelular").Text = "5512345678"
            Contestador.Control(Of TextBox)(f, "txtAPM").Text = "LUNA"
            Boton(f, "CmdAceptar").PerformClick()
            Assert.Equal(2, c.Mensajes.Count)
            ' Nombre is rebuilt from its parts, so changing the second surname gives "ROSA PRUEBA
            ' LUNA". Department, position and SueldoNominal 350 keep their earlier values.
            Assert.Equal("ROSA PRUEBA LUNA|5512345678|01|1|350", LoginTests.Escalar("SELECT Nombre + '|' + tel_celular + '|' + Cve_Depto + '|' + CAST(Id_Puesto AS NVARCHAR(5)) + '|' + CAST(CAST(SueldoNominal AS INT) AS NVARCHAR(10)) FROM Nom_Empleados WHERE Id_Empleado = " & e501))
        End Using
    End Sub

    <Fact>
    Public Sub UnEmpleadoSeConsultaConLosControlesBloqueados()
        Using c As New Contestador()
            Dim f = Empleados(c)
            Elegir(Contestador.Control(Of DataGridView)(f, "Grid"), "ColEmpleado", "2")
            Boton(f, "CmdConsultar").PerformClick()
            ' Consult mode puts the key in the title.
            Assert.Equal("CONSULTAR EMPLEADO : 2", f.Text)
            Assert.Equal({"LUIS", "GARCIA", "23456789012", "GERENTE DE VENTAS", "EVENTUAL"},
                         {Contestador.Control(Of TextBox)(f, "txtNombre").Text, Contestador.Control(Of TextBox)(f, "txtAPP").Text,
                          Contestador.Control(Of TextBox)(f, "TxtIMSS").Text, Contestador.Control(Of ComboBox)(f, "CboPuesto").Text, Contestador.Control(Of ComboBox)(f, "CboTipo").Text})
            Assert.False(Contestador.Control(Of TextBox)(f, "txtNombre").Enabled)
            ' Cancelling a consultation returns to the list tab, TabConsulta.
            Boton(f, "CmdCancela").PerformClick()
            Assert.Same(Contestador.Control(Of TabPage)(f, "TabConsulta"), Contestador.Control(Of TabControl)(f, "SSTab").SelectedTab)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub UnEmpleadoNuevoNoTraeLosApellidosDelConsultadoAntes()
        ' Of the two cancellations only one raises "Accion Cancelada", as the Single check below
        ' requires.
        Using c = New Contestador().MsgBox("Accion Cancelada", DialogResult.OK)
            Dim f = Empleados(c)
            Elegir(Contestador.Control(Of DataGridView)(f, "Grid"), "ColEmpleado", "2")
            Boton(f, "CmdConsultar").PerformClick()
            Boton(f, "CmdCancela").PerformClick()
            Boton(f, "CmdAgregar").PerformClick()
            ' The surnames of employee 2, shown just before, must not carry over into a new
            ' capture.
            Assert.Equal({"", ""}, {Contestador.Control(Of TextBox)(f, "txtAPP").Text, Contestador.Control(Of TextBox)(f, "txtAPM").Text})
            Boton(f, "CmdCancela").PerformClick()
            Assert.False(Contestador.Control(Of TextBox)(f, "txtAPP").Enabled)
            Assert.Single(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub LaBajaAdministrativaYLaOperativaQuedanEnElEmpleadoYSusEventos()
        Dim e502 = NuevoEmpleado("BETO")
        Dim e503 = NuevoEmpleado("CARLA")
        ' Eliminar gives the administrative leave and Button1 the operative one. Each asks for
        ' confirmation and reports with a "Baja de Empleado" box, so four messages are expected.
        Using c = New Contestador().MsgBox("administrativamente", DialogResult.Yes).MsgBox("operativamente", DialogResult.Yes).MsgBox("Baja de Empleado", DialogResult.OK)
            Dim f = Empleados(c)
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Elegir(g, "ColEmpleado", e502)
            Boton(f, "CmdEliminar").PerformClick()
            Elegir(g, "ColEmpleado", e503)
            Contestador.Control(Of Button)(f, "Button1").PerformClick()
            Assert.Equal(4, c.Mensajes.Count)
            ' Administrative leave changes only Estatus and logs one 'Baja Empleado
            ' Administrativa' event. EstatusOpe stays ACTIVO.
            Assert.Equal("INACTIVO|ACTIVO|1", LoginTests.Escalar("SELECT Estatus + '|' + EstatusOpe + '|' + CAST((SELECT COUNT(*) FROM Nom_EventosEmpleados V WHERE V.Id_Empleado = " & e502 & " AND V.Evento = 'Baja Empleado Administrativa') AS NVARCHAR(5)) FROM Nom_Empleados WHERE Id_Empleado = " & e502))
            Assert.Equal("ACTIVO|INACTIVO|1", LoginTests.Escalar("SELECT Estatus + '|' + EstatusOpe + '|' + CAST((SELECT COUNT(*) FROM Nom_EventosEmpleados V WHERE V.Id_Empleado = " & e503 & " AND V.Evento = 'Baja Empleado Operativa') AS NVARCHAR(5)) FROM Nom_Empleados WHERE Id_Empleado = " & e503))
            Elegir(g, "ColEmpleado", e503)
            ' After an operative leave the row turns DarkOrange and FumOperativo holds a value.
            Assert.Equal(Color.DarkOrange, g.CurrentRow.DefaultCellStyle.BackColor)
            Assert.NotEqual("", g.CurrentRow.Cells("FumOperativo").Value)
        End Using
    End Sub

    <Fact>
    Public Sub UnEmpleadoSeAsignaALaEmpresaDesdeLaLista()
        ' Without a relation row the employee is listed only because of the all-employees filter.
        ' Its row is LightGray and ColAsignado is False.
        Dim e504 = NuevoEmpleado("DORA", asignado:=False)
        Using c = New Contestador().MsgBox("Asignar el Empleado", DialogResult.OK)
            Dim f = Empleados(c)
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Elegir(g, "ColEmpleado", e504)
            Assert.Equal({Color.LightGray, False}, {g.CurrentRow.DefaultCellStyle.BackColor, g.CurrentRow.Cells("ColAsignado").Value})
            ' Clicking the checkbox content assigns the employee to company 01. The row then turns
            ' White and the box shows True.
            ClicEmpleado(f, "ColAsignado", e504)
            Assert.Single(c.Mensajes)
            Assert.Equal(1, LoginTests.Escalar("SELECT Estatus FROM Nom_Rel_Emp_Emp WHERE Id_Empleado = " & e504 & " AND Id_Empresa = '01'"))
            Elegir(g, "ColEmpleado", e504)
            Assert.Equal({Color.White, True}, {g.CurrentRow.DefaultCellStyle.BackColor, g.CurrentRow.Cells("ColAsignado").Value})
        End Using
    End Sub

    <Fact>
    Public Sub LaAsistenciaDeUnEmpleadoSeVuelveObligatoria()
        ' Starts with ChecaAsistencia 0, so the click on ColAsistencia has something to switch on.
        Dim e505 = NuevoEmpleado("ELSA", checa:=0)
        Using c = New Contestador().MsgBox("asistencia será obligatoria", DialogResult.OK)
            ClicEmpleado(Empleados(c), "ColAsistencia", e505)
            Assert.Single(c.Mensajes)
            ' ChecaAsistencia is read back as a boolean, so the expected value is True rather than
            ' 1.
            Assert.Equal(True, LoginTests.Escalar("SELECT ChecaAsistencia FROM Nom_Rel_Emp_Emp WHERE Id_Empleado = " & e505))
        End Using
    End Sub

    <Fact>
    Public Sub UnaCuentaDeGastoSeRelacionaAlEmpleado()
        Dim e506 = NuevoEmpleado("FIDEL")
        Dim cuentas As List(Of String) = Nothing
        ' Matched on the dialog's type name, since non-message forms are searched as "TypeName |
        ' Text". The handler runs through BeginInvoke once the dialog shows. It copies the account
        ' list, clicks the checkbox of the second row (index 1), and closes the dialog.
        Using c = New Contestador().Al("ErpNominas_Carga_Cuentas", Sub(d)
                                                                     Dim gv = Contestador.Control(Of DataGridView)(d, "gvCuentasEmpleado")
                                                                     cuentas = Celdas(gv, "ClmIdEmpleado")
                                                                     ClicCelda(gv, "ClmAsignada", 1)
                                                                     d.Close()
                                                                 End Sub)
            Dim f = Empleados(c)
            ClicEmpleado(f, "totalConceptos", e506)
            ' The accounts appear in column ClmIdEmpleado. The row clicked above is 6100-002.
            Assert.Equal({"6100-001", "6100-002"}, cuentas)
            ' The stored department is G1, the expense department NuevoEmpleado gave the employee,
            ' and the relation is active.
            Assert.Equal("COMISIONES|G1|True", LoginTests.Escalar("SELECT Concepto + '|' + Cve_Depto + '|' + CASE WHEN Activo = 1 THEN 'True' ELSE 'False' END FROM Nom_CuentasEmpleado WHERE Id_Empleado = " & e506 & " AND Cuenta = '6100-002'"))
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Elegir(g, "ColEmpleado", e506)
            ' After the dialog closes, the employee's row shows one related account.
            Assert.Equal("1", g.CurrentRow.Cells("totalConceptos").Value)
        End Using
    End Sub

    <Fact>
    Public Sub ElCostoDelEmpleadoSeProrrateaEnLasSucursalesElegidas()
        Dim e507 = NuevoEmpleado("GABY")
        ' The prorating dialog must list MATRIZ and NORTE. Setting the Seleccion value of row 1
        ' directly marks NORTE, then Aceptar saves it and raises the confirmation answered above.
        Using c = New Contestador().MsgBox("guardada correctamente", DialogResult.OK).
                                 Al("frmSucursalesProrrateo", Sub(d)
                                                                  Dim gs = Contestador.Control(Of DataGridView)(d, "Grid")
                                                                  Assert.Equal({"MATRIZ", "NORTE"}, Celdas(gs, "Sucursal"))
                                                                  gs.Rows(1).Cells("Seleccion").Value = True
                                                                  Contestador.Control(Of Button)(d, "CmdAceptar").PerformClick()
                                                              End Sub)
            Dim f = Empleados(c)
            ClicEmpleado(f, "Total_Sucursales", e507)
            Assert.Single(c.Mensajes)
            ' Only branch 02 of company 01 is stored, matching the single row marked.
            Assert.Equal("01-02", LoginTests.Escalar("SELECT Id_Empresa + '-' + Id_Sucursal FROM Nom_SucursalesProrrateoEmp WHERE Id_Empleado = " & e507))
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Elegir(g, "ColEmpleado", e507)
            Assert.Equal("1", g.CurrentRow.Cells("Total_Sucursales").Value)
        End Using
    End Sub

    <Fact>
    Public Sub ElCodigoPostalLlenaEstadoCiudadYColonias()
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Empleados)("General", c)
            Boton(f, "CmdAgregar").PerformClick()
            Dim cp = Contestador.Control(Of TextBox)(f, "TxtCodigoPostal")
            cp.Focus()
            cp.Text = "44100"
            Contestador.Control(Of TextBox)(f, "TxtCorreoElectronico").Focus()
            Application.DoEvents()
            Assert.Equal("JALISCO", Contestador.Control(Of ComboBox)(f, "CmbEstado").Text)
            Assert.Equal("GUADALAJARA", Contestador.Control(Of ComboBox)(f, "CmbCiudad").Text)
            Assert.Equal("GUADALAJARA CENTRO", Contestador.Control(Of ComboBox)(f, "cmbColonia").Text)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub LosReportesDeEmpleadosSeVenEnElVisor()
        Using c = New Contestador().MsgBox("Deseas generar", DialogResult.Yes)
            Dim f = Abrir(Of ErpNominas_Abc_Empleados)("General", c)
            Contestador.Control(Of TextBox)(f, "TxtNombreConsulta").Text = "GARCIA"
            For Each par In {("BtnReporte", "rptEmpleados.rpt"), ("BtnReporteAsistencias", "rptListaAsistencia.rpt"), ("BtnReporteAguinaldos", "rptEmpleadosAguinaldos.rpt")}
                Boton(f, par.Item1).PerformClick()
                Dim v = Application.OpenForms.OfType(Of Erp_Visor_Reportes).Last()
                Application.DoEvents()
                Assert.EndsWith(par.Item2, glb_objeto_reporte.FileName)
                Assert.Equal({"LUIS GARCIA RUIZ"}, Celdas(v.Visor.Grid, "Nombre"))
                v.Close()
            Next
            Assert.Equal(3, c.Mensajes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LaFotoDelEmpleadoSeSubeYSeVeAmpliada()
        ' Delete and insert in one batch so a rerun leaves exactly one connection row for this
        ' account name, pointing at the emulator's account and key.
        LoginTests.Ejecutar("DELETE FROM azure.Conexiones WHERE NameAccount = @p0; INSERT INTO azure.Conexiones (NameAccount, StorageAccount, AccessKey) VALUES (@p0, @p1, @p2)",
                            "archivosjoker", AzuriteFixture.Cuenta, AzuriteFixture.Llave)
        ' A unique temporary name keeps runs apart. A 4×3 bitmap is enough to compare uploaded
        ' bytes.
        Dim foto = IO.Path.Combine(IO.Path.GetTempPath(), "misaNix_foto_" & Guid.NewGuid().ToString("N") & ".png")
        Using bmp As New Bitmap(4, 3)
            bmp.Save(foto, Imaging.ImageFormat.Png)
        End Using
        Dim vista As Image = Nothing
        ' El dialogo de abrir archivo de Mono: nombre del archivo y boton Open
        Using c = New Contestador().Al("DialogForm", Sub(d) Contestador.Archivo(d, foto, "Open")).
                                 Al("frmVisorImagen", Sub(v)
                                                          ' Kept to check that the viewer shows the same Image
                                                          ' instance as the form's picture box.
                                                          vista = Contestador.Control(Of PictureBox)(v, "picAmpliado").Image
                                                          v.Close()
                                                      End Sub)
            ' Sets the AzureBlobEndpoint setting to the emulator endpoint followed by
            ' "/{account}". The Finally block removes it again.
            AzureBlobEndpoint(Azurite.Endpoint() & "/{account}")
            Try
                Dim f = Empleados(c)
                Elegir(Contestador.Control(Of DataGridView)(f, "Grid"), "ColEmpleado", "2")
                Boton(f, "CmdModificar").PerformClick()
                Boton(f, "btn_img").PerformClick()
                ' Reads the expected blob straight from the emulator with the same shared key:
                ' container "profile", path for employee 2.
                Dim blob = New Azure.Storage.Blobs.BlobContainerClient(New Uri(Azurite.Endpoint() & "/" & AzuriteFixture.Cuenta & "/profile"), New Azure.Storage.StorageSharedKeyCredential(AzuriteFixture.Cuenta, AzuriteFixture.Llave)).
                    GetBlobClient("profile/IMAGE/IMAGE_2_.png")
                ' CargaBlobImagen es Async Sub: sube mientras corre el ciclo de mensajes
                Dim hasta = Date.Now.AddSeconds(20)
                ' Waits at most 20 s. DoEvents lets continuations queued on this thread run, and
                ' the 100 ms sleep keeps the loop from spinning. If time runs out, the download
                ' below fails.
                Do While Not blob.Exists().Value AndAlso Date.Now < hasta
                    Application.DoEvents()
                    Threading.Thread.Sleep(100)
                Loop
                ' The stored blob must be byte-for-byte the file chosen in the dialog.
                Assert.Equal(IO.File.ReadAllBytes(foto), blob.DownloadContent().Value.Content.ToArray())
                Dim pic = Contestador.Control(Of PictureBox)(f, "pic_Logo")
                ' Control.OnClick is protected, so reflection raises Click on the logo. The
                ' assertion below relies on the viewer having been answered before this returns.
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pic, {EventArgs.Empty})
                Assert.Same(pic.Image, vista)
                Assert.Empty(c.Mensajes)
            Finally
                ' Runs even when an assertion fails, so the setting and the temporary file never
                ' outlive this Fact.
                AzureBlobEndpoint(Nothing)
                IO.File.Delete(foto)
            End Try
        End Using
    End Sub

    ''' <summary>Pone (o quita con Nothing) AzureBlobEndpoint en el archivo de configuracion de las
    ''' pruebas y hace que ConfigurationManager lo vuelva a leer (RefreshSection no lo hace en Mono).</summary>
    Private Shared Sub AzureBlobEndpoint(valor As String)
        ' Opens the test executable's own configuration file for writing.
        Dim cfg = Configuration.ConfigurationManager.OpenExeConfiguration(Configuration.ConfigurationUserLevel.None)
        ' Removing first means an Add never meets an existing key, and Nothing simply leaves the
        ' setting out.
        cfg.AppSettings.Settings.Remove("AzureBlobEndpoint")
        If valor IsNot Nothing Then cfg.AppSettings.Settings.Add("AzureBlobEndpoint", valor)
        cfg.Save()
        ' ConfigurationSystem and its "cfg" field are internal members of the runtime's
        ' ConfigurationManager. Clearing the cached object makes the next read load the saved
        ' file. If either member were absent, reflection would return Nothing and these lines
        ' would throw.
        Dim sistema = GetType(Configuration.ConfigurationManager).GetProperty("ConfigurationSystem", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        sistema.GetType().GetField("cfg", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(sistema, Nothing)
    End Sub

    ' ------------------------------------------------------------------ recodificacion

    <Fact>
    Public Sub UnEmpleadoSeRecodificaEnTodasSusTablasYUnaClaveOcupadaSeRechaza()
        ' The new employee gets a payroll movement and a vacation payment, so recoding must move
        ' rows in those tables too.
        Dim e = NuevoEmpleado("HUGO")
        LoginTests.Ejecutar("INSERT INTO nominas_movimientos (id_empleado, id_empresa, fecha) VALUES (@p0, '01', GETDATE())", CInt(e))
        LoginTests.Ejecutar("INSERT INTO Nom_Pagos_Vacaciones (movimiento, id_empresa, id_empleado) VALUES (1, '01', @p0)", CInt(e))
        Using c = New Contestador().MsgBox("ya pertenece", DialogResult.OK).MsgBox("se recodifico", DialogResult.OK)
            Dim f = Abrir(Of ErpRecodificarEmpleados)("General", c)
            Boton(f, "cmdRefrescar").PerformClick()
            Elegir(Contestador.Control(Of DataGridView)(f, "Grid"), "ColClave", e)
            Boton(f, "CmdRecodificar").PerformClick()
            ' Key "2" belongs to employee 2, so the first try is refused with "ya pertenece". 8801
            ' is free and succeeds, giving two messages.
            For Each clave In {"2", "8801"}
                Contestador.Control(Of TextBox)(f, "TxtNuevaClave").Text = clave
                Boton(f, "CmdAceptar").PerformClick()
            Next
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Equal("HUGO", LoginTests.Escalar("SELECT Nombre FROM Nom_Empleados WHERE Id_Empleado = 8801"))
            ' The old key disappears, so recoding moves the employee rather than copying it.
            Assert.Equal(0, LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Empleados WHERE Id_Empleado = @p0", CInt(e)))
            Assert.Equal(1, LoginTests.Escalar("SELECT COUNT(*) FROM nominas_movimientos WHERE id_empleado = 8801"))
            Assert.Equal(1, LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Pagos_Vacaciones WHERE id_empleado = 8801"))
            Assert.Equal(1, LoginTests.Escalar("SELECT COUNT(*) FROM Nom_Rel_Emp_Emp WHERE Id_Empleado = 8801 AND Estatus = 1"))
            ' The refused attempt must leave employee 2 as it was.
            Assert.Equal("LUIS GARCIA RUIZ", LoginTests.Escalar("SELECT Nombre FROM Nom_Empleados WHERE Id_Empleado = 2"))
        End Using
    End Sub

    <Fact>
    Public Sub LaListaDeRecodificacionSeLlenaConUnEmpleadoDeClaveCeroEnLaEmpresa()
        ' Key 0 is inserted with only the columns the list needs. Because it is shared data, the
        ' Finally below removes it.
        LoginTests.Ejecutar("INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Nombre, Cve_Depto, Id_Puesto, Tipo) VALUES (0, '01', 'CLAVE CERO', '01', 1, 'FIJO')")
        Try
            Using c As New Contestador()
                Dim f = Abrir(Of ErpRecodificarEmpleados)("General", c)
                Boton(f, "cmdRefrescar").PerformClick()
                Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
                ' Exactly one grid row carries key "0".
                Assert.Equal({"0"}, Celdas(g, "ColClave").Where(Function(x) x = "0"))
                ' The last row of the refreshed list is painted Yellow.
                Assert.Equal(Color.Yellow, g.Rows(g.Rows.Count - 1).DefaultCellStyle.BackColor)
                Assert.Empty(c.Mensajes)
            End Using
        Finally
            LoginTests.Ejecutar("DELETE FROM Nom_Empleados WHERE Id_Empleado = 0")
        End Try
    End Sub

    ' ------------------------------------------------------------------ incidencias

    <Fact>
    Public Sub UnaIncidenciaSeModificaYSeElimina()
        ' Seeds an incident for employee 2. MAX(incidencia) then picks the row just inserted.
        LoginTests.Ejecutar("INSERT INTO NomEmpleados_incidencias (tipo_incidencia, empleado, fecha, fecha_alta, comentarios) VALUES ('OTRA INCIDENCIA', '2', GETDATE(), GETDATE(), 'PRIMERA')")
        Dim id = LoginTests.Escalar("SELECT MAX(incidencia) FROM NomEmpleados_incidencias").ToString()
        Using c = New Contestador().MsgBox("se modifico", DialogResult.OK).MsgBox("Deseas eliminar", DialogResult.Yes)
            Dim f = Abrir(Of ErpNominas_Abc_Empleados_Incidencias)("Operaciones", c)
            Boton(f, "CmdRefrescar").PerformClick()
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Elegir(g, "ColIncidencia", id)
            Boton(f, "CmdModificar").PerformClick()
            f.TxtComentarios.Text = "CORREGIDA"
            Boton(f, "CmdAceptar").PerformClick()
            Assert.Equal("CORREGIDA", LoginTests.Escalar("SELECT comentarios FROM NomEmpleados_incidencias WHERE incidencia = @p0", CInt(id)))
            Elegir(g, "ColIncidencia", id)
            ' Eliminar asks "Deseas eliminar", answered Yes, and Aceptar completes the removal.
            Boton(f, "CmdEliminar").PerformClick()
            Boton(f, "CmdAceptar").PerformClick()
            ' One message from the modification and one confirmation from the deletion.
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Equal(0, LoginTests.Escalar("SELECT COUNT(*) FROM NomEmpleados_incidencias WHERE incidencia = @p0", CInt(id)))
            Assert.DoesNotContain(id, Celdas(g, "ColIncidencia"))
        End Using
    End Sub

    <Fact>
    Public Sub UnaIncidenciaNuevaSeRegistraConElEmpleadoElegidoEnElSelector()
        ' The employee selector is driven from inside: filter GARCIA, refresh, click the first
        ' row's name, accept.
        Using c = New Contestador().MsgBox("se registro correctamente", DialogResult.OK).
                                 Al("Erp_Sel_Empleado", Sub(d)
                                                            Contestador.Control(Of TextBox)(d, "TxtFiltro").Text = "GARCIA"
                                                            Boton(d, "CmdRefrescar").PerformClick()
                                                            ClicCelda(Contestador.Control(Of DataGridView)(d, "Grid"), "ColNombreEmpleado", 0)
                                                            Boton(d, "CmdAceptar").PerformClick()
                                                        End Sub)
            Dim f = Abrir(Of ErpNominas_Abc_Empleados_Incidencias)("Operaciones", c)
            Boton(f, "CmdAgregar").PerformClick()
            Boton(f, "CmdBuscaEmpleado").PerformClick()
            ' The selector hands back the key and full name of the chosen employee.
            Assert.Equal({"2", "LUIS GARCIA RUIZ"}, {f.TxtClaveEmpleado.Text, f.TxtNombreEmpleado.Text})
            f.cmbTipoIncidencia.Text = "CAMBIO DE SALARIO"
            f.TxtComentarios.Text = "NUEVA"
            Boton(f, "CmdAceptar").PerformClick()
            Assert.Single(c.Mensajes)
            Assert.Equal("CAMBIO DE SALARIO|2", LoginTests.Escalar("SELECT tipo_incidencia + '|' + empleado FROM NomEmpleados_incidencias WHERE comentarios = 'NUEVA'"))
        End Using
    End Sub

    ' ------------------------------------------------------------------ seleccion de empresa (sin quien la abra en src)

    <Fact>
    Public Sub UnaEmpresaSeEligeEnElSelector()
        Using c As New Contestador()
            ' Shown non-modally, so no Contestador rule is needed and the clicks run directly.
            Dim d As New Erp_Sel_Empresa()
            d.Show()
            Boton(d, "cmdRefrescar").PerformClick()
            Dim g = Contestador.Control(Of DataGridView)(d, "Grid")
            ' Row index of company 01. If it were absent, IndexOf would give -1 and Rows(-1) would
            ' throw.
            ClicCelda(g, "ColEmpresa", Celdas(g, "Colid_Empresa").IndexOf("01"))
            Boton(d, "cmdAceptar").PerformClick()
            ' Accepting the selector stores the chosen company's key and status in the globals.
            Assert.Equal("01|ACTIVO", NetVariables.Glb_Id_Empresa & "|" & NetVariables.Glb_Estatus_Empresa)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    ' ------------------------------------------------------------------ vistas de columnas

    <Fact>
    Public Sub UnaColumnaOcultaEnLaVistaSeGuardaYSeAplica()
        Using c = New Contestador().MsgBox("se actualizaron correctamente", DialogResult.OK).
                                 Al("Erp_Grid_Vistas", Sub(d)
                                                           Dim gv = Contestador.Control(Of DataGridView)(d, "Grid")
                                                           ' The views dialog names columns in upper case, so
                                                           ' "COLANTI" is the grid's ColAnti. Clearing its
                                                           ' ColVista flag and saving hides it.
                                                           gv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ColNombreColumna").Value) = "COLANTI").Cells("ColVista").Value = False
                                                           Boton(d, "BtnGuardar").PerformClick()
                                                       End Sub)
            Dim f = Abrir(Of ErpNominas_Abc_Departamentos)("General", c)
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Assert.True(g.Columns("ColAnti").Visible)
            Boton(f, "BtnChecarVistaColumnas").PerformClick()
            Assert.Single(c.Mensajes)
            ' The hidden column is applied as soon as the dialog closes, while other columns stay
            ' visible.
            Assert.False(g.Columns("ColAnti").Visible)
            Assert.True(g.Columns("ColNombre").Visible)
            ' The choice is stored per form and column as "NO".
            Assert.Equal("NO", LoginTests.Escalar("SELECT valor FROM usuarios_grids_vistas WHERE formulario = 'ErpNominas_Abc_Departamentos' AND columna = 'ColAnti'"))
        End Using
    End Sub

    ' ------------------------------------------------------------------ lista de incidencias

    <Fact>
    Public Sub LaListaDeIncidenciasNombraAlEmpleadoDeCadaUna()
        ' Two incidents with the marker comment LISTA, for employees 2 and 3, so the rows can be
        ' picked out among seeded ones.
        LoginTests.Ejecutar("INSERT INTO NomEmpleados_incidencias (tipo_incidencia, empleado, fecha, fecha_alta, comentarios) VALUES ('OTRA INCIDENCIA', '2', GETDATE(), GETDATE(), 'LISTA'); " &
                            "INSERT INTO NomEmpleados_incidencias (tipo_incidencia, empleado, fecha, fecha_alta, comentarios) VALUES ('OTRA INCIDENCIA', '3', GETDATE(), GETDATE(), 'LISTA')")
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Empleados_Incidencias)("Operaciones", c)
            Boton(f, "CmdRefrescar").PerformClick()
            Dim filas = Contestador.Control(Of DataGridView)(f, "Grid").Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("ColComentarios").Value) = "LISTA")
            ' Each row must show the employee key next to the full name, in list order.
            Assert.Equal({"2 LUIS GARCIA RUIZ", "3 MARIA TORRES DIAZ"}, filas.Select(Function(r) r.Cells("ColCveEmpleado").Value & " " & r.Cells("ColNombreEmpleado").Value))
        End Using
    End Sub

    <Fact>
    Public Sub ElProrrateoGuardaLasDosSucursalesMarcadasConSuNombre()
        Dim e = NuevoEmpleado("IRMA")
        Using c = New Contestador().MsgBox("guardada correctamente", DialogResult.OK).
                                 Al("frmSucursalesProrrateo", Sub(d)
                                                                  Dim gs = Contestador.Control(Of DataGridView)(d, "Grid")
                                                                  For Each r As DataGridViewRow In gs.Rows
                                                                      ' Each Seleccion checkbox is toggled through a
                                                                      ' content click, so the form's handlers see it,
                                                                      ' unlike the direct Value set used in the other
                                                                      ' prorating Fact.
                                                                      ClicCelda(gs, "Seleccion", r.Index)
                                                                  Next
                                                                  ' el clic en Aceptar le quita el foco al grid
                                                                  Dim aceptar = Contestador.Control(Of Button)(d, "CmdAceptar")
                                                                  ' PerformClick alone does not move focus.
                                                                  aceptar.Focus()
                                                                  aceptar.PerformClick()
                                                              End Sub)
            ClicEmpleado(Empleados(c), "Total_Sucursales", e)
            Assert.Single(c.Mensajes)
            ' Both marked branches, 01 and 02, are stored for the employee.
            Assert.Equal(2, LoginTests.Escalar("SELECT COUNT(*) FROM Nom_SucursalesProrrateoEmp WHERE Id_Empleado = @p0 AND Id_Sucursal IN ('01', '02')", CInt(e)))
        End Using
    End Sub

    <Fact>
    Public Sub DespuesDeExportarLaListaAgregarUnEmpleadoMuestraLaFechaDeHoyDiaMesAnio()
        Using c = New Contestador().MsgBox("Deseas exportar", DialogResult.Yes)
            Dim f = Empleados(c)
            ' Exports the list from the grid's menu. The "Deseas exportar" confirmation is
            ' answered Yes.
            Contestador.Control(Of ToolStripMenuItem)(f, "SubMenuExportarTablaAMicrosoftExcel").PerformClick()
            Boton(f, "CmdAgregar").PerformClick()
            Dim ingreso = Contestador.Control(Of DateTimePicker)(f, "DpFechaIngreso")
            Assert.Equal(Date.Today, ingreso.Value)
            ' Besides the value, the picker's text must follow day/month/year, as dd/MM/yyyy
            ' formats it for today.
            Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), ingreso.Text)
            Assert.Single(c.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' Field initializers run in the constructor, before any Fact changes the thread culture to
    ''' es-MX, so this keeps the original.
    ''' </summary>
    Private ReadOnly Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    ''' <summary>
    ''' Runs after every Fact. It restores the culture and closes every window left open so the next
    ''' Fact starts without stray forms.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = Cultura
        ' Copied with ToList first, because closing a form removes it from OpenForms while the
        ' loop runs.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub ElEmpleadoDeUnaIncidenciaYUnaEmpresaSeEligenConDobleClicEnSuSelector()
        ' Set by the selector rule. It stays False only when the double click closed the selector.
        Dim abierto = False
        Using c = New Contestador().Al("Erp_Sel_Empleado", Sub(d)
                                                               Contestador.Control(Of TextBox)(d, "TxtFiltro").Text = "GARCIA"
                                                               Boton(d, "CmdRefrescar").PerformClick()
                                                               Dim cerrado = False
                                                               ' Records whether the selector started closing
                                                               ' during the double click, whoever closed it.
                                                               AddHandler d.FormClosing, Sub() cerrado = True
                                                               ' A double click in Mono's message queue for the
                                                               ' first filtered row, handled during the DoEvents
                                                               ' inside DobleClic.
                                                               DobleClic(Contestador.Control(Of DataGridView)(d, "Grid"), "ColNombreEmpleado", 0)
                                                               ' el doble clic cierra el selector; si no, se cierra aqui y la prueba falla
                                                               abierto = Not cerrado
                                                               ' Closing here lets the modal call return, so the
                                                               ' assertion after it reports the failure instead of
                                                               ' the Contestador timing out.
                                                               If abierto Then d.Close()
                                                           End Sub)
            Dim f = Abrir(Of ErpNominas_Abc_Empleados_Incidencias)("Operaciones", c)
            Boton(f, "CmdAgregar").PerformClick()
            Boton(f, "CmdBuscaEmpleado").PerformClick()
            Assert.False(abierto)
            Assert.Equal({"2", "LUIS GARCIA RUIZ"}, {f.TxtClaveEmpleado.Text, f.TxtNombreEmpleado.Text})

            ' The company selector opened non-modally again, this time chosen by double click
            ' instead of click plus Aceptar.
            Dim s As New Erp_Sel_Empresa()
            s.Show()
            Boton(s, "cmdRefrescar").PerformClick()
            Dim g = Contestador.Control(Of DataGridView)(s, "Grid")
            DobleClic(g, "ColEmpresa", Celdas(g, "Colid_Empresa").IndexOf("01"))
            ' The double click must close the selector, and a closed non-modal form is disposed.
            Assert.True(s.IsDisposed)
            Assert.Equal("01|ACTIVO", NetVariables.Glb_Id_Empresa & "|" & NetVariables.Glb_Estatus_Empresa)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub
End Class
