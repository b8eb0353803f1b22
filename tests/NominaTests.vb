Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports misaNix

''' <summary>
''' Nomina (issue 11): nominas de Microsip, lista de rayas con sus dialogos, reportes y layouts
''' bancarios, lista detallada y su respaldo, aguinaldos y PTU, abiertos desde el menu.
''' </summary>
<Collection("Programa")>
Public Class NominaTests
    Implements IDisposable

    Private ReadOnly Cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private Shared MicrosipListo As Boolean

    Public Sub New(servidor As ServidorPrograma)
        servidor.Conectar()
        ' El programa corre en equipos de Mexico: fechas dia/mes/año
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-MX")
        LoginTests.Ejecutar("IF NOT EXISTS (SELECT 1 FROM Nom_Departamentos WHERE Cve_Depto = 'N1') " &
                            "INSERT INTO Nom_Departamentos (Cve_Depto, Descripcion, Nombre, Departamento, Id_Empresa, Frecuencia_Pago, Estatus, Limite_Percepciones) " &
                            "VALUES ('N1', 'NOMINA', 'NOMINA', 'N1', '01', 'SEMANAL', 'ACTIVO', 1000)")
    End Sub

    Private Shared Function Escalar(sql As String, ParamArray valores() As Object) As Object
        Using cmd As New SqlCommand(sql, Conexiones.Glb_cnnServer())
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Un empleado activo del departamento N1 en la empresa 01; regresa su clave.</summary>
    Private Shared Function Empleado(nombre As String, sueldo As Decimal, Optional tarjeta As String = "4152313300001111", Optional banco As String = "BANCOMER") As Integer
        LoginTests.Ejecutar("INSERT INTO Nom_Empleados (Nombre, Id_Empresa, Id_Sucursal, Rfc, Cve_Depto, Cve_DeptoGasto, Tipo, Estatus, EstatusOpe, Tipo_Pago, Banco, Tarjeta, Cuenta, Clabe, SueldoReal, SueldoNominal, FechaIngreso) " &
                            "VALUES (@p0, '01', '01', 'XAXX010101000', 'N1', '', 'FIJO', 'ACTIVO', 'ACTIVO', 'BANCO', @p2, @p3, @p3, '012180001234567891', @p1, @p1, '2020-01-01')",
                            nombre, sueldo, banco, tarjeta)
        Dim id = CInt(Escalar("SELECT MAX(Id_Empleado) FROM Nom_Empleados WHERE Nombre = @p0", nombre))
        LoginTests.Ejecutar("INSERT INTO Nom_Rel_Emp_Emp (Id_Empleado, Id_Empresa, Estatus) VALUES (@p0, '01', 1)", id)
        Return id
    End Function

    Private Shared Sub Movimiento(tabla As String, id As Integer, fecha As String, concepto As String, importe As Decimal)
        Dim columna = If(tabla = "Nom_Percepciones", "Percepcion", "Deduccion")
        LoginTests.Ejecutar("INSERT INTO " & tabla & " (Id_Empleado, Concepto, Fecha, " & columna & ", Id_Empresa) VALUES (@p0, @p1, @p2, @p3, '01')", id, concepto, fecha, importe)
    End Sub

    Private Shared Sub Asistencia(id As Integer, ParamArray fechas() As String)
        For Each f In fechas
            LoginTests.Ejecutar("INSERT INTO Nom_Movimientos (Id_Empleado, Fecha, Fecha_y_Hora, Hora, Id_Empresa) VALUES (@p0, @p1, @p1, 'Asist', '01')", id, f)
        Next
    End Sub

    ''' <summary>Entra como admin y abre la pantalla desde su renglon del menu.</summary>
    Private Shared Function Abrir(Of T As Form)(grupo As String) As T
        Dim login = misaNix.My.MyProject.Forms.frmLogin
        login.Show()
        login.txtUsuario.Text = "admin"
        login.txtPassword.Text = "admin"
        Contestador.Control(Of Button)(login, "cmdAceptar").PerformClick()
        Dim mdi = misaNix.My.MyProject.Forms.MdiPrincipal
        Contestador.Control(Of Button)(mdi, "btn" & grupo).PerformClick()
        Dim panel = Contestador.Control(Of Panel)(mdi, "panel" & grupo & "SubMenu")
        CType(panel.Controls(GetType(T).Name), Button).PerformClick()
        Return CType(Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
    End Function

    ''' <summary>Un clic en el contenido de una celda, como lo da el grid.</summary>
    Private Shared Sub ClicCelda(f As Form, grid As DataGridView, columna As String, renglon As Integer, Optional evento As String = "OnCellContentClick")
        grid.CurrentCell = grid.Rows(renglon).Cells(columna)
        GetType(DataGridView).GetMethod(evento, BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(columna).Index, renglon)})
    End Sub

    Private Shared Function Celdas(grid As DataGridView, renglon As Integer, ParamArray columnas() As String) As String()
        Return columnas.Select(Function(c) CStr(grid.Rows(renglon).Cells(c).Value)).ToArray()
    End Function

    Private Shared Function ListaDeRayas(nombre As String) As ErpNominas_Lista_Rayas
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
            Assert.Equal(2, f.Grid.Rows.Count)
            Assert.Equal({CStr(id), "RAYA LISTA", "2", "400.00", "150.00", "150.00", "350.00"},
                         Celdas(f.Grid, 0, "ColEmpleado", "ColNombre", "ColDiasTrab", "ColSueldo", "ColPercepciones", "ColDeducciones", "ColTotal"))
            Assert.Equal("TOTALES:", f.Grid.Rows(1).Cells("ColSubdepartamento").Value)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Thread.CurrentThread.CurrentCulture = Cultura
    End Sub
End Class
