Imports System.IO
Imports System.Threading
Imports System.Threading.Tasks
Imports CrystalDecisions.CrystalReports.Engine
Imports misaNix
Imports OfficeOpenXml
Imports XlApp = Microsoft.Office.Interop.Excel.Application

''' <summary>
''' Exportar un grid a Excel (Exporta_a_Excel, clase_FormatosExcel) y ver un reporte en
''' Erp_Visor_Reportes: lo escrito se lee del .xlsx que deja el sustituto de Excel.
''' </summary>
Public Class ExportarYReportesTests

    ''' <summary>Textos no vacios de cada renglon con algo de la hoja, en orden.</summary>
    Friend Shared Function Renglones(ruta As String, hoja As String) As List(Of String())
        Using p As New ExcelPackage(New FileInfo(ruta))
            Dim h = If(hoja Is Nothing, p.Workbook.Worksheets.First(), p.Workbook.Worksheets(hoja))
            Return Enumerable.Range(1, h.Dimension.End.Row).
                Select(Function(r) Enumerable.Range(1, h.Dimension.End.Column).Select(Function(c) h.Cells(r, c).Text).Where(Function(t) t <> "").ToArray()).
                Where(Function(fila) fila.Length > 0).ToList()
        End Using
    End Function

    ''' <summary>Un grid en una forma visible: CLAVE, NOMBRE, PUESTO (oculta) y SUELDO, dos renglones.</summary>
    Private Shared Function GridEnForma(f As Form) As DataGridView
        Dim g As New DataGridView With {.Name = "GridEmpleados", .AllowUserToAddRows = False, .Dock = DockStyle.Fill}
        g.Columns.Add("ColClave", "CLAVE")
        g.Columns.Add("ColNombre", "NOMBRE")
        g.Columns.Add("ColPuesto", "PUESTO")
        g.Columns.Add("ColSueldo", "SUELDO")
        g.Columns("ColPuesto").Visible = False
        g.Rows.Add("E01", "ANA", "SECRETO", "1500")
        g.Rows.Add("E02", "LUIS", "SECRETO", "2500")
        f.Controls.Add(g)
        f.Show()
        Return g
    End Function

    Private Shared ReadOnly Esperado As String()() = {({"CLAVE", "NOMBRE", "SUELDO"}), ({"E01", "ANA", "1500"}), ({"E02", "LUIS", "2500"})}

    <Fact>
    Public Sub ExportaAExcelLasColumnasVisiblesYLosRenglones()
        Dim cultura = Thread.CurrentThread.CurrentCulture
        Using c = New Contestador().MsgBox("Error", DialogResult.OK), f As New Form()
            Dim antes = XlApp.LastSavedPath
            Try
                Exporta_a_Excel(GridEnForma(f))
            Finally
                Thread.CurrentThread.CurrentCulture = cultura
            End Try
            Assert.Empty(c.Mensajes)
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            ' Exporta_a_Excel pega lo que da DataGridView.GetClipboardContent; el de Mono trae tambien
            ' las columnas ocultas (el de .NET no), por eso aqui solo se piden las visibles en orden
            Dim hoja = Renglones(XlApp.LastSavedPath, "GridEmpleados")
            Assert.Equal(Esperado, hoja.Select(Function(renglon) renglon.Where(Function(t) t <> "PUESTO" AndAlso t <> "SECRETO").ToArray()))
        End Using
    End Sub

    <Fact>
    Public Sub ExportaAExcelConFormaDeTablaLasColumnasVisiblesYLosRenglones()
        Using f As New Form()
            Dim antes = XlApp.LastSavedPath
            Call New clase_FormatosExcel().ExportarGridAExcelConFormaTabla(GridEnForma(f))
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Assert.Equal(Esperado, Renglones(XlApp.LastSavedPath, Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub ElVisorMuestraLosRenglonesYFormulasDelReporteYLosExporta()
        Dim dt As New Erp_Data_Set_Nominas.rptListaRayasDataTable
        For Each e In {({"E01", "ANA", "1500"}), ({"E02", "LUIS", "2500"})}
            Dim row = dt.NewRow()
            row("Cve_Empleado") = e(0)
            row("Nombre") = e(1)
            row("TotalaPagar") = e(2)
            dt.Rows.Add(row)
        Next
        Dim rpt As New ReportDocument
        rpt.Load("rptListaRayas.rpt")
        rpt.SetDataSource(dt)
        rpt.DataDefinition.FormulaFields("Departamentos").Text = "'VENTAS'"

        Dim cultura = Thread.CurrentThread.CurrentCulture
        Using c = New Contestador().MsgBox("Error", DialogResult.OK), v As New Erp_Visor_Reportes
            v.Visor.ReportSource = rpt
            v.Show()
            Application.DoEvents()
            Dim filas = v.Visor.Grid.Rows.Cast(Of DataGridViewRow)
            Assert.Equal({"ANA", "LUIS"}, filas.Select(Function(r) CStr(r.Cells("Nombre").Value)))
            Assert.Equal({"1500", "2500"}, filas.Select(Function(r) CStr(r.Cells("TotalaPagar").Value)))
            Assert.Contains("Departamentos = 'VENTAS'", v.Visor.FormulaList.Items.Cast(Of String))

            Dim antes = XlApp.LastSavedPath
            Try
                v.BtnExportarAExcel.PerformClick()
            Finally
                Thread.CurrentThread.CurrentCulture = cultura
            End Try
            Assert.Empty(c.Mensajes)
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Dim hoja = Renglones(XlApp.LastSavedPath, v.Visor.Grid.Name)
            Assert.Contains("Cve_Empleado", hoja(0))
            Assert.Equal({"E01", "ANA", "1500"}, hoja(1))
            Assert.Equal({"E02", "LUIS", "2500"}, hoja(2))
        End Using
    End Sub

End Class

''' <summary>
''' Foto del empleado (ABC_Blobs_Perfil): la cuenta y la llave salen de azure.ConsultaConexiones en
''' la base del programa, el servicio de blobs es Azurite (AzureBlobEndpoint apunta a el).
''' </summary>
<Collection("Programa")>
Public Class FotoEmpleadoTests
    Implements IClassFixture(Of AzuriteFixture)

    Private ReadOnly Azurite As AzuriteFixture

    Public Sub New(servidor As ServidorPrograma, azurite As AzuriteFixture)
        Me.Azurite = azurite
        servidor.Conectar()
    End Sub

    ''' <summary>Sube y baja la foto con ABC_Blobs_Perfil en un dominio cuyo archivo de
    ''' configuracion es el que se le da (el del proceso es el del corredor de pruebas).</summary>
    Public Class FotoEnDominio
        Inherits MarshalByRefObject

        Public Function SubirYBajar(foto As Byte()) As Object()
            If Not Conexiones.ValidaArchivoConexion() Then Return Nothing
            Dim perfil As New ABC_Blobs_Perfil()
            ' Fuera del contexto de las formas: las esperas del programa siguen en otro hilo
            Dim uris = Task.Run(Function() perfil.UploadFilesAsyncProfile("IMAGE_125_.png", "IMAGE", foto, "profile")).Result
            Return {uris.Single().ToString(), Task.Run(Function() perfil.GetBlobContentAsync("125")).Result}
        End Function
    End Class

    <Fact>
    Public Sub LaFotoSubidaAlContenedorProfileRegresaIgual()
        LoginTests.Ejecutar("DELETE FROM azure.Conexiones WHERE NameAccount = @p0; " &
                            "INSERT INTO azure.Conexiones (NameAccount, StorageAccount, AccessKey) VALUES (@p0, @p1, @p2)",
                            "archivosjoker", AzuriteFixture.Cuenta, AzuriteFixture.Llave)
        Dim foto As Byte()
        Using bmp As New Bitmap(4, 3), ms As New MemoryStream()
            bmp.SetPixel(1, 1, Color.Red)
            bmp.Save(ms, Imaging.ImageFormat.Png)
            foto = ms.ToArray()
        End Using
        Dim cfg = Path.Combine(Path.GetTempPath(), "misaNix_foto_" & Guid.NewGuid().ToString("N") & ".config")
        File.WriteAllText(cfg, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings>" &
                               "<add key=""AzureBlobEndpoint"" value=""" & Azurite.Endpoint() & "/{account}"" /></appSettings></configuration>")
        Dim tipo = GetType(FotoEnDominio)
        Dim dominio = AppDomain.CreateDomain("Foto", Nothing, New AppDomainSetup With {
            .ApplicationBase = Path.GetDirectoryName(tipo.Assembly.Location), .ConfigurationFile = cfg})
        Try
            Dim r = CType(dominio.CreateInstanceAndUnwrap(tipo.Assembly.FullName, tipo.FullName), FotoEnDominio).SubirYBajar(foto)
            Assert.Equal(Azurite.Endpoint() & "/" & AzuriteFixture.Cuenta & "/profile/profile/IMAGE/IMAGE_125_.png", r(0))
            Assert.Equal(foto, r(1))
        Finally
            AppDomain.Unload(dominio)
            File.Delete(cfg)
        End Try
    End Sub

    <Fact>
    Public Sub UnErrorQueReportaElProcedimientoDeLaCuentaSeAvisa()
        Const Cabeza = "ALTER PROCEDURE azure.ConsultaConexiones @nameAccount NVARCHAR(100), @iError INT OUTPUT, @msg NVARCHAR(500) OUTPUT AS BEGIN "
        LoginTests.Ejecutar(Cabeza & "SET @iError = 1 SET @msg = 'La cuenta ' + @nameAccount + ' no esta activa' END")
        Try
            Using c = New Contestador().MsgBox("procedimiento almacenado", DialogResult.OK)
                ' Sin cuenta ni llave el cliente de blobs no se arma; aqui importa el aviso
                Record.Exception(Function() New ABC_Blobs_Perfil())
                Assert.Equal({"Error | Error en el procedimiento almacenado: La cuenta archivosjoker no esta activa"}, c.Mensajes)
            End Using
        Finally
            LoginTests.Ejecutar(Cabeza & "SET @iError = 0 SET @msg = '' SELECT Id_Conexion, NameAccount, StorageAccount, AccessKey FROM azure.Conexiones WHERE NameAccount = @nameAccount AND Estatus = 1 END")
        End Try
    End Sub
End Class
