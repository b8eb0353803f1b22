Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports misaNix
Imports XlApp = Microsoft.Office.Interop.Excel.Application

''' <summary>
''' Comisiones desde el menu COMISIONES (jobs.md §3.3): tablero de KPIs, estado de comision de un
''' agente, retribucion por ventas y capacitaciones de asesores, sobre el mes sembrado (el anterior).
''' </summary>
<Collection("Programa")>
Public Class ComisionesTests
    Implements IDisposable

    Private Shared ReadOnly Formas As misaNix.My.MyProject.MyForms = misaNix.My.MyProject.Forms

    Public Sub New(servidor As ServidorPrograma)
        servidor.Conectar()
    End Sub

    Private Shared Function Escalar(sql As String, ParamArray valores() As Object) As Object
        Using cmd As New SqlCommand(sql, Conexiones.Glb_cnnServer())
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Entra con el usuario dado y abre la pantalla de su renglon del menu COMISIONES.</summary>
    Private Shared Function Abrir(Of T As Form)(Optional usuario As String = "admin", Optional contraseña As String = "admin") As T
        Dim login = Formas.frmLogin
        login.Show()
        login.txtUsuario.Text = usuario
        login.txtPassword.Text = contraseña
        Contestador.Control(Of Button)(login, "cmdAceptar").PerformClick()
        Dim mdi = Formas.MdiPrincipal
        Contestador.Control(Of Button)(mdi, "btnComisiones").PerformClick()
        CType(Contestador.Control(Of Panel)(mdi, "panelComisionesSubMenu").Controls(GetType(T).Name), Button).PerformClick()
        Return DirectCast(Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
    End Function

    Private Shared Function Ctl(Of T)(f As Object, nombre As String) As T
        Return Contestador.Control(Of T)(f, nombre)
    End Function

    ''' <summary>Deja seleccionados en la lista solo los renglones que empiezan con el texto dado.</summary>
    Private Shared Sub Seleccionar(lista As ListBox, ParamArray inicios() As String)
        For i = 0 To lista.Items.Count - 1
            Dim texto = CStr(lista.Items(i))
            Dim elegir = inicios.Any(Function(s) texto.Contains(s))
            If lista.GetSelected(i) <> elegir Then lista.SetSelected(i, elegir)
        Next
    End Sub

    <Fact>
    Public Sub ElTableroDeKpisFiltraPorRegionCalculaElFactorDeComisionYLoExporta()
        Using c = New Contestador().MsgBox("Deseas exportar", DialogResult.Yes)
            Dim f = Abrir(Of frmComisiones_KpiDash)()
            Dim mes = DateAdd(DateInterval.Month, -1, Date.Today)
            Assert.Equal(Conexiones.NombreMes(mes.Month), UCase(Ctl(Of ComboBox)(f, "cmb_Perido_Obj").Text))
            Assert.Equal({"01 NORTE", "02 SUR"}, Ctl(Of ListBox)(f, "lbRegion").Items.Cast(Of String))
            Seleccionar(Ctl(Of ListBox)(f, "lbRegion"), "NORTE")
            Assert.Equal({"01 CENTRO"}, Ctl(Of ListBox)(f, "lbZonas").Items.Cast(Of String))
            Dim empleados = Ctl(Of ListBox)(f, "lbEmpleados")
            Assert.Equal(1, empleados.Items.Count)
            Assert.EndsWith(" ANA LOPEZ RUIZ", CStr(empleados.Items(0)))
            Seleccionar(empleados, "ANA")
            Ctl(Of Button)(f, "cmdRefrescar").PerformClick()

            Dim grid = Ctl(Of DataGridView)(f, "dgGral")
            Assert.Equal(1, grid.Rows.Count)
            Dim fila = grid.Rows(0)
            Assert.Equal("ANA LOPEZ RUIZ", fila.Cells(1).Value)
            ' agenda 15 + censos 7.5 + informacion 10 + litros 15 + dias de pago 15 + precios 15 + capacitaciones 0
            Assert.Equal("78%", fila.Cells(26).Value)
            Assert.Equal(1.6, CDbl(fila.Cells(27).Value))
            Assert.Equal("4,200.00", fila.Cells(28).Value)
            Assert.Equal("14,720.00", Ctl(Of TextBox)(f, "RetTotal").Text)
            Assert.Equal("170,000.00", Ctl(Of TextBox)(f, "txtImporteTotal").Text)

            Dim antes = XlApp.LastSavedPath
            Ctl(Of Button)(f, "BtnExporta_a_Excel").PerformClick()
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Dim hoja = ExportarYReportesTests.Renglones(XlApp.LastSavedPath, Nothing)
            Assert.Contains("ANA LOPEZ RUIZ", hoja(1))
            Assert.Equal("14720", hoja(1).Last())
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub
End Class
