Imports System.Configuration
Imports System.IO
Imports System.Threading
Imports misaNix
Imports XlApp = Microsoft.Office.Interop.Excel.Application

''' <summary>
''' Catalogos del SAT (nomina, CFDI 3.3, claves de productos y servicios) y la descarga de los
''' formatos de reportes por FTP (frmDescargarReportes, desde el boton de MdiPrincipal).
''' </summary>
<Collection("Programa")>
Public Class SatTests
    Implements IDisposable

    ''' <summary>
    ''' The thread culture is captured when the test instance is created, and Dispose restores it,
    ''' so a culture change made during a test does not carry into the next one.
    ''' </summary>
    Private ReadOnly Cultura As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New(servidor As ServidorPrograma)
        ' Every test connects through the fixture shared by the "Programa" collection before its
        ' body runs.
        servidor.Conectar()
    End Sub

    Private Shared ReadOnly Property Formas As misaNix.My.MyProject.MyForms
        Get
            Return misaNix.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Logs in as admin on the default login form and returns the MdiPrincipal default instance for
    ''' the menu clicks.
    ''' </summary>
    Private Shared Function Entrar() As MdiPrincipal
        Dim login = Formas.frmLogin
        login.Show()
        login.txtUsuario.Text = "admin"
        login.txtPassword.Text = "admin"
        Contestador.Control(Of Button)(login, "cmdAceptar").PerformClick()
        Return Formas.MdiPrincipal
    End Function

    ''' <summary>Entra y abre la pantalla desde su renglon del menu GENERAL.</summary>
    Private Shared Function Abrir(Of T As Form)() As T
        Dim mdi = Entrar()
        Contestador.Control(Of Button)(mdi, "btnGeneral").PerformClick()
        CType(Contestador.Control(Of Panel)(mdi, "panelGeneralSubMenu").Controls(GetType(T).Name), Button).PerformClick()
        ' The screen is found as the single control of type T inside the selected tab; Single
        ' throws if the tab holds none or several.
        Return Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Controls.OfType(Of T).Single()
    End Function

    ''' <summary>
    ''' Runs the SQL as given on Conexiones.Glb_cnnServer() with no parameters and returns each row
    ''' as an array of all its column values.
    ''' </summary>
    Private Shared Function Consulta(sql As String) As List(Of Object())
        Dim filas As New List(Of Object())
        Using cmd As New SqlClient.SqlCommand(sql, Conexiones.Glb_cnnServer()), r = cmd.ExecuteReader()
            While r.Read()
                ' The upper bound FieldCount - 1 makes the array exactly FieldCount long, which is
                ' the size GetValues fills.
                Dim v(r.FieldCount - 1) As Object
                r.GetValues(v)
                filas.Add(v)
            End While
        End Using
        Return filas
    End Function

    ''' <summary>
    ''' Cada pestaña: refresca, compara la primera columna del grid con la tabla del mismo nombre y
    ''' exporta a Excel la que se muestra.
    ''' </summary>
    Private Sub RecorrerCatalogos(forma As Form, pestañas As TabControl)
        ' The chain answers the postal-code question with Yes, the Excel box with Yes and the
        ' Error box with OK.
        Using c = New Contestador().MsgBox("codigos postales", DialogResult.Yes).MsgBox("Excel", DialogResult.Yes).MsgBox("Error", DialogResult.OK)
            For i = 0 To pestañas.TabCount - 1
                pestañas.SelectedIndex = i
                ' The tab caption, lowercased, is used as the table name, so every caption must
                ' match its catalogue table.
                Dim tabla = pestañas.TabPages(i).Text.ToLowerInvariant()
                Dim grid = Contestador.Todos(pestañas.TabPages(i)).OfType(Of DataGridView).Single()
                Contestador.Control(Of Button)(forma, "cmdRefrescar").PerformClick()
                ' The expected values are column 0 of every table row, trimmed and sorted, while
                ' the grid cells are compared untrimmed.
                Dim esperado = Consulta("SELECT * FROM " & tabla).Select(Function(f) Trim(CStr(f(0)))).OrderBy(Function(s) s).ToList()
                Dim enGrid = grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList()
                ' At least two rows are required so the comparison cannot pass on an empty
                ' catalogue; the table name is the failure message.
                Assert.True(esperado.Count > 1, tabla)
                Assert.Equal(esperado, enGrid.OrderBy(Function(s) s))
                ' The form caption ends with the row count in parentheses, for example "(25)" for
                ' 25 rows.
                Assert.EndsWith("(" & esperado.Count & ")", forma.Text)

                Dim antes = XlApp.LastSavedPath
                Contestador.Control(Of Button)(forma, "BtnExportarAExcel").PerformClick()
                Assert.NotEqual(antes, XlApp.LastSavedPath)
                Dim hoja = ExportarYReportesTests.Renglones(XlApp.LastSavedPath, grid.Name)
                ' Excel toma "002" como el numero 2, igual que al pegar en el Excel de verdad
                Assert.Equal(enGrid.Select(Function(v) v.TrimStart("0"c)), hoja.Skip(1).Select(Function(r) r(0)))
            Next
            ' Over all the tabs, the postal-code question must appear exactly once.
            Assert.Single(c.Mensajes.Where(Function(m) m.Contains("codigos postales")))
            ' One message per tab plus the single postal-code question gives TabCount + 1.
            Assert.Equal(pestañas.TabCount + 1, c.Mensajes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CadaCatalogoSatDeNominaSeConsultaYSeExportaAExcel()
        Dim f = Abrir(Of Erp_Busqueda_Cat_Nomina_Sat)()
        RecorrerCatalogos(f, f.SsTab)
    End Sub

    <Fact>
    Public Sub CadaCatalogoSatCfdi33SeConsultaYSeExportaAExcel()
        Dim f = Abrir(Of Erp_Catalogos_Sat_Cfdi_3_3)()
        RecorrerCatalogos(f, f.SsTab)
    End Sub

    <Fact>
    Public Sub ConTopeDeRenglonesYSinFiltroLosCodigosPostalesSeConsultanSinPreguntar()
        Dim f = Abrir(Of Erp_Busqueda_Cat_Nomina_Sat)()
        ' Tab index 1 holds Gridc_CodigoPostal, the grid checked below.
        f.SsTab.SelectedIndex = 1
        ' With a limit of 100 rows and no filter, refreshing must show no box, and the grid must
        ' still hold every row of c_codigopostal.
        f.CboLimiteValoresConsulta.SelectedItem = "100"
        Using c = New Contestador().MsgBox("", DialogResult.OK)
            Contestador.Control(Of Button)(f, "cmdRefrescar").PerformClick()
            Assert.Empty(c.Mensajes)
        End Using
        Dim esperado = Consulta("SELECT c_codigopostal FROM c_codigopostal").Select(Function(r) Trim(CStr(r(0)))).OrderBy(Function(s) s)
        Assert.Equal(esperado, f.Gridc_CodigoPostal.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub ElFiltroDePatentesAduanalesBuscaPorLaClave()
        Dim f = Abrir(Of Erp_Catalogos_Sat_Cfdi_3_3)()
        ' Tab index 9 holds Gridc_PatenteAduanal; the filter "342" is expected to leave only clave
        ' 3420, and the caption reads "(1)".
        f.SsTab.SelectedIndex = 9
        f.txtFiltrosCatalogos.Text = "342"
        Using c = New Contestador().MsgBox("", DialogResult.OK)
            Contestador.Control(Of Button)(f, "cmdRefrescar").PerformClick()
            Assert.Empty(c.Mensajes)
        End Using
        Assert.Equal({"3420"}, f.Gridc_PatenteAduanal.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        Assert.EndsWith("(1)", f.Text)
    End Sub

    <Fact>
    Public Sub LasPalabrasSeparadasPorComaArmanElArbolYLaClaveElegidaSeCopia()
        Dim f = Abrir(Of Erp_Busqueda_CatProdServ_General)()
        Using c = New Contestador().MsgBox("", DialogResult.OK)
            ' Each comma-separated word gives a branch of the tree: "notebook" falls under
            ' 43211500 and "pluma" under 44121700.
            f.TxtFiltroBusquedaGeneral.Text = "notebook, pluma"
            Contestador.Control(Of Button)(f, "CmdRefrescar").PerformClick()
            Assert.Empty(c.Mensajes)
        End Using
        Dim arbol = f.TreeViewClaves
        Assert.Equal({"43211500 Computadores", "44121700 Instrumentos de escritura"},
                     arbol.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text.Split("/"c)(0).Trim()))
        Dim hoja = arbol.Nodes(0).Nodes.Cast(Of TreeNode).Single()
        ' A leaf shows the clave and description, then the unit and the related products,
        ' separated by " / ".
        Assert.Equal("43211503 Computadores notebook / UM: H87 / PS: Laptop, computadora portátil", hoja.Text)
        Assert.Equal("44121701 Bolígrafos", arbol.Nodes(1).Nodes.Cast(Of TreeNode).Single().Text.Split("/"c)(0).Trim())

        ' Selecting the node, with no click, is enough to store the clave in
        ' glb_c_claveprodserv_articulo and copy it to the clipboard.
        arbol.SelectedNode = hoja
        Assert.Equal("43211503", glb_c_claveprodserv_articulo)
        Assert.Equal("43211503", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub UnaBusquedaSinCoincidenciasAvisaYDejaElArbolALaVista()
        Dim f = Abrir(Of Erp_Busqueda_CatProdServ_General)()
        Using c = New Contestador().MsgBox("Sin resultados", DialogResult.OK)
            f.TxtFiltroBusquedaGeneral.Text = "zzzz"
            Contestador.Control(Of Button)(f, "CmdRefrescar").PerformClick()
            Assert.Single(c.Mensajes)
        End Using
        ' After a search with no matches the form is expected back at rest: tree visible, wait
        ' text hidden, Limpiar enabled, Abortar disabled.
        Assert.True(f.TreeViewClaves.Visible)
        Assert.False(f.TextoEspera.Visible)
        Assert.True(Contestador.Control(Of Button)(f, "CmdLimpiarDatos").Enabled)
        Assert.False(Contestador.Control(Of Button)(f, "BtnAbortar").Enabled)
    End Sub

    <Fact>
    Public Sub UnFiltroDeMenosDeTresLetrasSoloRecomiendaPalabrasMasLargas()
        Dim f = Abrir(Of Erp_Busqueda_CatProdServ_General)()
        Using c = New Contestador().MsgBox("Te recomendamos", DialogResult.OK)
            ' " pc " trimmed is two letters, fewer than three, so only the recommendation appears
            ' and the tree stays empty.
            f.TxtFiltroBusquedaGeneral.Text = " pc "
            Contestador.Control(Of Button)(f, "CmdRefrescar").PerformClick()
            Assert.Single(c.Mensajes)
        End Using
        Assert.Empty(f.TreeViewClaves.Nodes)
    End Sub

    <Fact>
    Public Sub SinServidorFtpLaDescargaAvisaElErrorYLaVentanaQuedaAbierta()
        ' A unique temporary folder per run keeps downloads from different runs apart.
        Dim destino = Path.Combine(Path.GetTempPath(), "misaNix_reportes_" & Guid.NewGuid().ToString("N"))
        ' The parameter turns on report syncing for this test, and Finally sets it back to 0 so
        ' other tests see it off.
        LoginTests.Ejecutar("UPDATE NetParametros SET Valor = '1' WHERE Parametro = 'SINCRONIZA_ARCHIVOS_RPT'")
        Try
            Dim mdi = Entrar()
            Dim abierta As Boolean
            Using c = New Contestador().MsgBox("Descargar Archivos", DialogResult.Yes).MsgBox("Error Conexion", DialogResult.OK).
                Al("frmDescargarReportes", Sub(d)
                                               Contestador.Control(Of TextBox)(d, "txtDestino").Text = destino
                                               Contestador.Control(Of Button)(d, "cmdAceptar").PerformClick()
                                               ' Visibility is read right after Aceptar, to record
                                               ' that the dialog stayed open after the connection
                                               ' error; cmdCancelar then closes it so the modal
                                               ' call returns.
                                               abierta = d.Visible
                                               Contestador.Control(Of Button)(d, "cmdCancelar").PerformClick()
                                           End Sub)
                Contestador.Control(Of Button)(mdi, "BtnSincReportes").PerformClick()
                Assert.Equal(2, c.Mensajes.Count)
                Assert.StartsWith("Error Conexion", c.Mensajes(1))
            End Using
            Assert.True(abierta)
            ' Directory.GetFiles throws if destino does not exist, so this also requires that the
            ' folder exists and holds no files.
            Assert.Empty(Directory.GetFiles(destino, "*", SearchOption.AllDirectories))
            Formas.frmDescargarReportes.Dispose()
        Finally
            LoginTests.Ejecutar("UPDATE NetParametros SET Valor = '0' WHERE Parametro = 'SINCRONIZA_ARCHIVOS_RPT'")
            If Directory.Exists(destino) Then Directory.Delete(destino, True)
        End Try
    End Sub

    <Fact>
    Public Sub ElBotonDeReportesDescargaLosFormatosDelFtpConSusSubcarpetas()
        ' Only the port of the configured FTP URL is used, to start the server on 127.0.0.1.
        Dim url = New Uri(ConfigurationManager.AppSettings("DescargaFtp_Url"))
        Dim origen = Path.Combine(SqlServerFixture.Raiz(), "tests", "ftp")
        Dim destino = Path.Combine(Path.GetTempPath(), "misaNix_reportes_" & Guid.NewGuid().ToString("N"))
        ' pyftpdlib serves tests/ftp under the repository root, with the user and password taken
        ' from the configuration.
        Dim ftp = Process.Start(New ProcessStartInfo("/usr/bin/python3",
            $"-m pyftpdlib -i 127.0.0.1 -p {url.Port} -d ""{origen}"" -u {ConfigurationManager.AppSettings("DescargaFtp_Usuario")} -P {ConfigurationManager.AppSettings("DescargaFtp_Password")}") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Try
            ' Both redirected streams are read asynchronously, so a full pipe buffer cannot stall
            ' the server process.
            ftp.BeginOutputReadLine()
            ftp.BeginErrorReadLine()
            ' The test waits up to 30 for the server port to open before going on.
            Assert.True(SqlServerFixture.PuertoAbierto(ftp, url.Port, 30), "pyftpdlib no abrio el puerto " & url.Port)
            LoginTests.Ejecutar("UPDATE NetParametros SET Valor = '1' WHERE Parametro = 'SINCRONIZA_ARCHIVOS_RPT'")
            Dim mdi = Entrar()
            Dim boton = Contestador.Control(Of Button)(mdi, "BtnSincReportes")
            Assert.True(boton.Visible)
            Using c = New Contestador().MsgBox("Descargar Archivos", DialogResult.Yes).MsgBox("Error", DialogResult.OK).
                Al("frmDescargarReportes", Sub(d)
                                               Contestador.Control(Of TextBox)(d, "txtDestino").Text = destino
                                               Contestador.Control(Of Button)(d, "cmdAceptar").PerformClick()
                                           End Sub)
                boton.PerformClick()
                ' Only the confirmation question may appear, so any error box fails the test.
                Assert.Single(c.Mensajes)
            End Using
            ' La caja de espera de su hilo se cierra al abortarlo
            Dim caja = Function() Application.OpenForms.OfType(Of frmIntroSistema).Any()
            ' The loop polls for up to 5 seconds, calling DoEvents so pending window messages,
            ' such as the close of the wait box, are processed.
            Dim limite = Date.Now.AddSeconds(5)
            While caja() AndAlso Date.Now < limite
                Application.DoEvents()
                Thread.Sleep(50)
            End While
            Assert.False(caja())
            ' ShowDialog la deja oculta con su dueño; se libera aqui y no en el finalizador
            Formas.frmDescargarReportes.Dispose()
            ' The files under REPORTES/T01/misaNix on the FTP root must arrive under destino with
            ' the same relative paths.
            Dim carpeta = Path.Combine(origen, "REPORTES", "T01", "misaNix")
            ' Each path is made relative by cutting off the root prefix, then the list is sorted,
            ' so two folder trees can be compared entry by entry.
            Dim archivos = Function(raiz As String) Directory.GetFiles(raiz, "*", SearchOption.AllDirectories).
                Select(Function(a) a.Substring(raiz.Length)).OrderBy(Function(a) a).ToList()
            Assert.Equal(3, archivos(carpeta).Count)
            Assert.Equal(archivos(carpeta), archivos(destino))
            For Each a In archivos(carpeta)
                ' Each file is compared byte for byte with its source.
                Assert.Equal(File.ReadAllBytes(carpeta & a), File.ReadAllBytes(destino & a))
            Next
        Finally
            LoginTests.Ejecutar("UPDATE NetParametros SET Valor = '0' WHERE Parametro = 'SINCRONIZA_ARCHIVOS_RPT'")
            ' Kills the server only if it is still running, then waits at most 5000 ms for it to
            ' exit.
            If Not ftp.HasExited Then ftp.Kill()
            ftp.WaitForExit(5000)
            If Directory.Exists(destino) Then Directory.Delete(destino, True)
        End Try
    End Sub

    ''' <summary>
    ''' Un servidor que abre cada listado con un renglon "total N" (como /bin/ls -l), aqui pyftpdlib
    ''' con ese renglon antes de sus entradas: el renglon no nombra archivo y la descarga sigue.
    ''' </summary>
    <Fact>
    Public Sub UnListadoConRenglonDeTotalSeDescargaCompleto()
        Dim url = New Uri(ConfigurationManager.AppSettings("DescargaFtp_Url"))
        Dim origen = Path.Combine(SqlServerFixture.Raiz(), "tests", "ftp")
        Dim destino = Path.Combine(Path.GetTempPath(), "misaNix_reportes_" & Guid.NewGuid().ToString("N"))
        Dim guion = Path.Combine(Path.GetTempPath(), "misaNix_ftp_total_" & Guid.NewGuid().ToString("N") & ".py")
        ' The script subclasses AbstractedFS so every listing starts with "total N" before the
        ' normal entries. It reads port, root folder, user and password from its arguments.
        File.WriteAllText(guion, String.Join(vbLf,
            "import sys",
            "from pyftpdlib.authorizers import DummyAuthorizer",
            "from pyftpdlib.filesystems import AbstractedFS",
            "from pyftpdlib.handlers import FTPHandler",
            "from pyftpdlib.servers import FTPServer",
            "class Fs(AbstractedFS):",
            "    def format_list(self, basedir, listing, ignore_err=True):",
            "        yield ('total %d\r\n' % len(listing)).encode()",
            "        yield from AbstractedFS.format_list(self, basedir, listing, ignore_err)",
            "a = DummyAuthorizer()",
            "a.add_user(sys.argv[3], sys.argv[4], sys.argv[2])",
            "FTPHandler.authorizer = a",
            "FTPHandler.abstracted_fs = Fs",
            "FTPServer(('127.0.0.1', int(sys.argv[1])), FTPHandler).serve_forever()", ""))
        ' The script path and the root folder are quoted so paths containing spaces reach Python
        ' as single arguments.
        Dim ftp = Process.Start(New ProcessStartInfo("/usr/bin/python3",
            $"""{guion}"" {url.Port} ""{origen}"" {ConfigurationManager.AppSettings("DescargaFtp_Usuario")} {ConfigurationManager.AppSettings("DescargaFtp_Password")}") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Try
            ftp.BeginOutputReadLine()
            ftp.BeginErrorReadLine()
            Assert.True(SqlServerFixture.PuertoAbierto(ftp, url.Port, 30), "el servidor FTP no abrio el puerto " & url.Port)
            LoginTests.Ejecutar("UPDATE NetParametros SET Valor = '1' WHERE Parametro = 'SINCRONIZA_ARCHIVOS_RPT'")
            Dim mdi = Entrar()
            Dim abierta As Boolean
            Using c = New Contestador().MsgBox("Descargar Archivos", DialogResult.Yes).MsgBox("Error", DialogResult.OK).
                Al("frmDescargarReportes", Sub(d)
                                               Contestador.Control(Of TextBox)(d, "txtDestino").Text = destino
                                               Contestador.Control(Of Button)(d, "cmdAceptar").PerformClick()
                                               ' tras un error la ventana queda abierta: se cierra aqui y la prueba falla
                                               abierta = d.Visible
                                               If abierta Then Contestador.Control(Of Button)(d, "cmdCancelar").PerformClick()
                                           End Sub)
                Contestador.Control(Of Button)(mdi, "BtnSincReportes").PerformClick()
                Assert.Single(c.Mensajes)
            End Using
            ' After a complete download the dialog must close on its own, so a dialog that stays
            ' open means a failure.
            Assert.False(abierta)
            Dim carpeta = Path.Combine(origen, "REPORTES", "T01", "misaNix")
            Dim archivos = Function(raiz As String) Directory.GetFiles(raiz, "*", SearchOption.AllDirectories).
                Select(Function(a) a.Substring(raiz.Length)).OrderBy(Function(a) a).ToList()
            Assert.Equal(archivos(carpeta), archivos(destino))
        Finally
            ' ShowDialog la deja oculta con su dueño; se libera aqui y no en el finalizador
            Formas.frmDescargarReportes.Dispose()
            LoginTests.Ejecutar("UPDATE NetParametros SET Valor = '0' WHERE Parametro = 'SINCRONIZA_ARCHIVOS_RPT'")
            If Not ftp.HasExited Then ftp.Kill()
            ftp.WaitForExit(5000)
            ' The temporary Python script is deleted along with the downloaded folder.
            File.Delete(guion)
            If Directory.Exists(destino) Then Directory.Delete(destino, True)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The culture captured when the instance was created is restored before the open forms are
        ' closed.
        Thread.CurrentThread.CurrentCulture = Cultura
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub
End Class
