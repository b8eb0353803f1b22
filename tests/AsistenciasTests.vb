Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports misaNix

''' <summary>
''' Asistencias, relojes checadores y permisos (jobs.md T10, T16, D4, §1 sincronizacion al entrar,
''' §3.2): cada pantalla se abre desde su renglon del menu de MdiPrincipal.
''' </summary>
<Collection("Programa")>
Public Class AsistenciasTests
    Implements IDisposable

    Private ReadOnly Servidor As ServidorPrograma

    Public Sub New(servidor As ServidorPrograma)
        Me.Servidor = servidor
        servidor.Conectar()
    End Sub

    Private Shared ReadOnly Property Formas As misaNix.My.MyProject.MyForms
        Get
            Return misaNix.My.MyProject.Forms
        End Get
    End Property

    Private Shared Function Escalar(sql As String, ParamArray valores() As Object) As Object
        Using cmd As New SqlCommand(sql, Conexiones.Glb_cnnServer())
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Filas(sql As String, ParamArray valores() As Object) As List(Of String)
        Dim r As New List(Of String)
        Using cmd As New SqlCommand(sql, Conexiones.Glb_cnnServer())
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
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
        LoginTests.Ejecutar("IF NOT EXISTS (SELECT 1 FROM Nom_Departamentos WHERE Cve_Depto = '01') INSERT INTO Nom_Departamentos (Cve_Depto, Descripcion) VALUES ('01', 'OPERACION'); " &
                            "IF NOT EXISTS (SELECT 1 FROM Nom_Puestos WHERE Id_Puesto = 1) INSERT INTO Nom_Puestos (Id_Puesto, Descripcion, Cve_Depto) VALUES (1, 'AUXILIAR', '01')")
        LoginTests.Ejecutar("INSERT INTO Nom_Empleados (Nombre, Estatus, Id_Sucursal, Cve_Depto, Tipo, Id_Puesto) VALUES (@p0, 'ACTIVO', '01', '01', 'SEMANAL', 1)", nombre)
        Dim id = CInt(Escalar("SELECT MAX(Id_Empleado) FROM Nom_Empleados WHERE Nombre = @p0", nombre))
        LoginTests.Ejecutar("INSERT INTO Nom_Rel_Emp_Emp (Id_Empleado, Id_Empresa, Estatus) VALUES (@p0, '01', 1)", id)
        Return id
    End Function

    Private Shared Function Entrar() As MdiPrincipal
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
        Dim mdi = Entrar()
        Contestador.Control(Of Button)(mdi, "btn" & grupo).PerformClick()
        CType(Contestador.Control(Of Panel)(mdi, "panel" & grupo & "SubMenu").Controls(GetType(T).Name), Button).PerformClick()
        Return DirectCast(Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
    End Function

    Private Shared Sub Pulsar(f As Object, boton As String)
        Contestador.Control(Of Button)(f, boton).PerformClick()
    End Sub

    Private Shared Sub Invocar(f As Object, metodo As String, ParamArray args() As Object)
        f.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, args)
    End Sub

    <Fact>
    Public Sub CargaUnDatDelChecadorRelacionaUnaClaveNuevaEImportaLasChecadas()
        Dim ana = CrearEmpleado("ANA DAT"), beto = CrearEmpleado("BETO DAT")
        LoginTests.Ejecutar("INSERT INTO nominas_checadores_empleados (checador, clave_checador, id_empleado, Id_Empresa) VALUES (1, '101', @p0, '01')", ana)
        ' el 8 de diciembre a las 08:58 ya esta registrado: la carga lo marca como duplicado
        LoginTests.Ejecutar("INSERT INTO Nom_Movimientos (Id_Empleado, Fecha, Hora, Id_Empresa) VALUES (@p0, '2026/12/08', '08:58', '01')", ana)
        Using c As New Contestador()
            Dim f = Abrir(Of ErpNominas_Importacion_Manual_Asistencias)("Operaciones")
            Assert.StartsWith("1", f.CmbNumeroChecador.Text)
            Assert.Equal(Path.Combine("C:\Asistencias\001", Format(Date.Today, "dd-MM-yyyy"), "SIM-127.0.0.1-4370_attlog.dat"), f.TxtRutaArchivoDat.Text)
            f.TxtRutaArchivoDat.Text = Path.Combine(SqlServerFixture.Raiz(), "tests", "Datos", "checador_attlog.dat")
            c.MsgBox("se encontraron", DialogResult.OK)
            Pulsar(f, "BtnCargarAsistencias")
            Assert.Single(c.Mensajes)
            Dim g = f.GridUsuariosChecador
            Assert.Equal({"101|2026/12/07 08:55|" & ana, "101|2026/12/07 18:02|" & ana, "102|2026/12/07 09:20|"},
                         g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ColClaveChecador").Value & "|" & r.Cells("ColFechayHora").Value & "|" & r.Cells("ColEmpleado").Value))
            Assert.Equal(Color.LightCyan, g.Rows(2).DefaultCellStyle.BackColor)

            ' la clave 102 del reloj se relaciona con Beto desde su renglon
            c.Al("ErpNominas_Agregar_Empleado_Checador", Sub(d)
                                                             Contestador.Control(Of TextBox)(d, "TxtEmpleado").Text = CStr(beto)
                                                             Contestador.Control(Of Button)(d, "CmdAceptar").PerformClick()
                                                         End Sub)
            g.CurrentCell = g.Rows(2).Cells("ColEmpleado")
            Invocar(f, "Grid_CellContentDoubleClick", g, New DataGridViewCellEventArgs(g.Columns("ColEmpleado").Index, 2))
            Assert.Equal(CStr(beto), g.Rows(2).Cells("ColEmpleado").Value)
            Assert.Equal("102|" & beto, Filas("SELECT clave_checador, id_empleado FROM nominas_checadores_empleados WHERE checador = 1 AND clave_checador = '102'").Single())

            c.MsgBox("Confirmar importacion", DialogResult.Yes).MsgBox("importadas correctamente", DialogResult.OK)
            Pulsar(f, "CmdImportar")
            Assert.Equal(3, c.Mensajes.Count)
            Assert.Equal("3", f.TxtRegSi.Text)
        End Using
        Assert.Equal({ana & "|08:55", ana & "|18:02", beto & "|09:20"},
                     Filas("SELECT Id_Empleado, Hora FROM Nom_Movimientos WHERE Fecha = '2026/12/07' AND Id_Empresa = '01' AND Batch_Id > 0 AND Checador = '1' ORDER BY Id_Empleado, Hora"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub
End Class
