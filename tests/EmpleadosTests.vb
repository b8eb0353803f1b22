Imports System.Data.SqlClient
Imports misaNix

''' <summary>
''' Departamentos, puestos, empleados, incidencias, recodificacion y dialogos de seleccion
''' (jobs.md T2, T3, T4, T8, T17, D5, D9, D10, Erp_Sel_Empresa, J73, J85), abiertos desde el menu
''' con el usuario sembrado.
''' </summary>
<Collection("Programa")>
Public Class EmpleadosTests
    Implements IDisposable

    Public Sub New(servidor As ServidorPrograma)
        servidor.Conectar()
    End Sub

    ''' <summary>Entra como admin y abre la pantalla desde su boton del menu.</summary>
    Friend Shared Function Abrir(Of T As Form)(grupo As String, c As Contestador) As T
        LoginTests.Entrar("admin", "admin", c)
        Dim mdi = misaNix.My.MyProject.Forms.MdiPrincipal
        Contestador.Control(Of Button)(mdi, "btn" & grupo).PerformClick()
        CType(Contestador.Control(Of Panel)(mdi, "panel" & grupo & "SubMenu").Controls(GetType(T).Name), Button).PerformClick()
        Return CType(Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
    End Function

    Friend Shared Function Dato(sql As String, ParamArray valores() As Object) As Object
        Using cmd As New SqlCommand(sql, Conexiones.Glb_cnnServer())
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Boton(f As Object, nombre As String) As Button
        Return Contestador.Control(Of Button)(f, nombre)
    End Function

    Private Shared Function Celdas(g As DataGridView, columna As String) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(columna).Value & "")).ToList()
    End Function

    ''' <summary>Pone la celda actual del grid en el renglon cuya columna tiene el valor.</summary>
    Private Shared Sub Elegir(g As DataGridView, columna As String, valor As String)
        Dim r = g.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(columna).Value & "") = valor)
        g.CurrentCell = r.Cells(columna)
    End Sub

    ' ------------------------------------------------------------------ departamentos (T2)

    <Fact>
    Public Sub DepartamentosSeListanConSusEmpleadosFijosYEventuales()
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Departamentos)("General", c)
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Elegir(g, "ColClave", "01")
            Dim r = g.CurrentRow
            Assert.Equal("VENTAS", r.Cells("ColNombre").Value)
            Assert.Equal(Dato("SELECT COUNT(*) FROM Nom_Empleados E JOIN Nom_Rel_Emp_Emp R ON R.Id_Empleado = E.Id_Empleado AND R.Id_Empresa = '01' AND R.Estatus = 1 WHERE E.Cve_Depto = '01' AND E.Tipo = 'FIJO' AND E.Estatus = 'ACTIVO'").ToString(), r.Cells("ColEmpFijos").Value)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    Private Shared Sub NuevoDepartamento(clave As String, nombre As String)
        LoginTests.Ejecutar("INSERT INTO Nom_Departamentos (cve_depto, descripcion, frecuencia_pago) VALUES (@p0, @p1, 'SEMANAL')", clave, nombre)
    End Sub

    <Fact>
    Public Sub UnDepartamentoNuevoSeGuardaYUnaClaveONombreRepetidoSeRechaza()
        Using c = New Contestador().MsgBox("Ya existe", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Departamentos)("General", c)
            For Each par In {("01", "OTRO NOMBRE"), ("91", "VENTAS"), ("91", "ALMACEN")}
                Boton(f, "CmdAgregar").PerformClick()
                f.NumDepartamento.Text = par.Item1
                f.TxtNombre.Text = par.Item2
                Boton(f, "CmdAceptar").PerformClick()
            Next
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Contains("clave del departamento", c.Mensajes(0))
            Assert.Contains("nombre del departamento", c.Mensajes(1))
            Assert.Equal("ALMACEN|QUINCENAL|ACTIVO", Dato("SELECT descripcion + '|' + frecuencia_pago + '|' + estatus FROM Nom_Departamentos WHERE cve_depto = '91'"))
            Assert.Contains("91", Celdas(Contestador.Control(Of DataGridView)(f, "Grid"), "ColClave"))
        End Using
    End Sub

    <Fact>
    Public Sub UnDepartamentoSeModificaYQuedaEnLaBitacora()
        NuevoDepartamento("92", "COMPRAS")
        Using c = New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Departamentos)("General", c)
            Elegir(Contestador.Control(Of DataGridView)(f, "Grid"), "ColClave", "92")
            Boton(f, "CmdModificar").PerformClick()
            Assert.False(f.NumDepartamento.Enabled)
            f.TxtNombre.Text = "COMPRAS NACIONALES"
            Contestador.Control(Of TextBox)(f, "TxtLimiteEmpleados").Text = "7"
            Boton(f, "CmdAceptar").PerformClick()
            Assert.Equal("COMPRAS NACIONALES|7", Dato("SELECT descripcion + '|' + CAST(limite_empleados AS NVARCHAR(5)) FROM Nom_Departamentos WHERE cve_depto = '92'"))
            Assert.Equal(1, Dato("SELECT COUNT(*) FROM registro_eventos WHERE evento = 'SE MODIFICO UN DEPARTAMENTO DE NOMINA CON NOMBRE COMPRAS NACIONALES'"))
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
            Assert.Equal(1, Dato("SELECT COUNT(*) FROM registro_eventos WHERE evento LIKE 'SE CONSULTO UN DEPARTAMENTO DE NOMINA CON NOMBRE : ADMINISTRACION'"))
            Assert.Equal("", f.TxtNombre.Text)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub UnDepartamentoConEmpleadosNoSeEliminaYUnoSinEmpleadosSi()
        NuevoDepartamento("93", "TEMPORAL")
        Using c = New Contestador().MsgBox("No se puede eliminar", DialogResult.OK).MsgBox("Deseas eliminar", DialogResult.Yes)
            Dim f = Abrir(Of ErpNominas_Abc_Departamentos)("General", c)
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Elegir(g, "ColClave", "01")
            Boton(f, "CmdEliminar").PerformClick()
            Elegir(g, "ColClave", "93")
            Boton(f, "CmdEliminar").PerformClick()
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Contains("empleados registrados", c.Mensajes(0))
            Assert.Equal("ACTIVO", Dato("SELECT estatus FROM Nom_Departamentos WHERE cve_depto = '01'"))
            Assert.Equal("ELIMINADO", Dato("SELECT estatus FROM Nom_Departamentos WHERE cve_depto = '93'"))
            Assert.DoesNotContain("93", Celdas(g, "ColClave"))
        End Using
    End Sub

    ' ------------------------------------------------------------------ puestos (T8)

    <Fact>
    Public Sub PuestosSeListanConSusEmpleadosActivos()
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Abc_Puestos)("General", c)
            Dim g = Contestador.Control(Of DataGridView)(f, "Grid")
            Elegir(g, "ColId_Puesto", "1")
            Assert.Equal("VENDEDOR", g.CurrentRow.Cells("ColPuesto").Value)
            Assert.Equal(Dato("SELECT COUNT(*) FROM Nom_Empleados E JOIN Nom_Rel_Emp_Emp R ON R.Id_Empleado = E.Id_Empleado AND R.Id_Empresa = '01' AND R.Estatus = 1 WHERE E.Id_Puesto = 1 AND E.Estatus = 'ACTIVO'").ToString(), g.CurrentRow.Cells("ColEmpleados").Value)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub UnPuestoNuevoSeGuardaYUnNombreRepetidoSeBorra()
        Using c = New Contestador().MsgBox("ya existe", DialogResult.OK).MsgBox("se registro", DialogResult.OK)
            Dim f = Abrir(Of ErpNominas_Abc_Puestos)("General", c)
            Boton(f, "CmdAgregar").PerformClick()
            Dim sueldo = Contestador.Control(Of NumericUpDown)(f, "NumSalarioDiario")
            For Each nombre In {"VENDEDOR", "CHOFER"}
                f.TxtPuesto.Focus()
                f.TxtPuesto.Text = nombre
                sueldo.Focus()
                Application.DoEvents()
            Next
            sueldo.Value = 280
            Boton(f, "CmdAceptar").PerformClick()
            Assert.Equal({"ya existe", "se registro"}, c.Mensajes.Select(Function(m) If(m.Contains("ya existe"), "ya existe", If(m.Contains("se registro"), "se registro", m))))
            Assert.Equal("280|ACTIVO", Dato("SELECT CAST(CAST(sueldo_diario AS INT) AS NVARCHAR(10)) + '|' + estatus FROM Nom_Puestos WHERE descripcion = 'CHOFER'"))
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub
End Class
