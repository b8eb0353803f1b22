Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports misaNix
Imports XlApp = Microsoft.Office.Interop.Excel.Application

''' <summary>
''' Comisiones desde el menu COMISIONES: tablero de KPIs, estado de comision de un
''' agente, retribucion por ventas y capacitaciones de asesores, sobre el mes sembrado (el anterior).
''' </summary>
<Collection("Programa")>
Public Class ComisionesTests
    Implements IDisposable

    ''' <summary>
    ''' Shared handle to the program's default form instances. Abrir reaches frmLogin and
    ''' MdiPrincipal through it, so every test drives the same instances the running program would
    ''' use.
    ''' </summary>
    Private Shared ReadOnly Formas As misaNix.My.MyProject.MyForms = misaNix.My.MyProject.Forms

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so the shared program server
    ''' connects again before every test.
    ''' </summary>
    Public Sub New(servidor As ServidorPrograma)
        servidor.Conectar()
    End Sub

    ''' <summary>Entra con el usuario dado y abre la pantalla de su renglon del menu COMISIONES.</summary>
    Private Shared Function Abrir(Of T As Form)(Optional usuario As String = "admin", Optional contraseña As String = "admin") As T
        ' Each call logs in on the login form, opens the COMISIONES menu of the main MDI window
        ' and clicks the submenu entry for T. The user and password default to admin, so a test
        ' passes other credentials only to see what a given employee sees.
        Dim login = Formas.frmLogin
        login.Show()
        login.txtUsuario.Text = usuario
        login.txtPassword.Text = contraseña
        Contestador.Control(Of Button)(login, "cmdAceptar").PerformClick()
        Dim mdi = Formas.MdiPrincipal
        Contestador.Control(Of Button)(mdi, "btnComisiones").PerformClick()
        ' The submenu button is found by the form's type name, so each button in
        ' panelComisionesSubMenu must have the same Name as the form class it opens. If none
        ' matches, Controls(key) returns Nothing and PerformClick throws.
        CType(Contestador.Control(Of Panel)(mdi, "panelComisionesSubMenu").Controls(GetType(T).Name), Button).PerformClick()
        ' The screen is read back from the Tag of the selected tab, so the menu click must both
        ' select the new tab and store the form instance in its Tag. Otherwise the cast fails.
        Return DirectCast(Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
    End Function

    ''' <summary>
    ''' Shorthand for finding a named control of type T inside a form, so the tests stay short.
    ''' </summary>
    Private Shared Function Ctl(Of T)(f As Object, nombre As String) As T
        Return Contestador.Control(Of T)(f, nombre)
    End Function

    ''' <summary>Deja seleccionados en la lista solo los renglones que empiezan con el texto dado.</summary>
    Private Shared Sub Seleccionar(lista As ListBox, ParamArray inicios() As String)
        ' A row is selected when its text contains any of the given fragments, so "NORTE" matches
        ' "01 NORTE". With no fragments, every row ends up deselected.
        For i = 0 To lista.Items.Count - 1
            Dim texto = CStr(lista.Items(i))
            Dim elegir = inicios.Any(Function(s) texto.Contains(s))
            ' Only rows whose selection differs are changed, so rows that are already right are
            ' left alone.
            If lista.GetSelected(i) <> elegir Then lista.SetSelected(i, elegir)
        Next
    End Sub

    ''' <summary>
    ''' Admin view of the previous month: filtering by region narrows zones and employees, then
    ''' refresh computes ANA's KPI, factor and retribution, and the export writes them to a
    ''' workbook.
    ''' </summary>
    <Fact>
    Public Sub ElTableroDeKpisFiltraPorRegionCalculaElFactorDeComisionYLoExporta()
        Using c = New Contestador().MsgBox("Deseas exportar", DialogResult.Yes)
            Dim f = Abrir(Of frmComisiones_KpiDash)()
            ' The seeded data belongs to the previous month, and the period combo opens on it,
            ' showing the month name in upper case.
            Dim mes = DateAdd(DateInterval.Month, -1, Date.Today)
            Assert.Equal(Conexiones.NombreMes(mes.Month), UCase(Ctl(Of ComboBox)(f, "cmb_Perido_Obj").Text))
            Assert.Equal({"01 NORTE", "02 SUR"}, Ctl(Of ListBox)(f, "lbRegion").Items.Cast(Of String))
            Seleccionar(Ctl(Of ListBox)(f, "lbRegion"), "NORTE")
            ' Selecting only NORTE leaves one zone and one employee, so the refresh below works on
            ' ANA alone.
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
            ' Column 27 holds the comission factor as a number. It is compared after CDbl, unlike
            ' the formatted text columns around it.
            Assert.Equal(1.6, CDbl(fila.Cells(27).Value))
            Assert.Equal("4,200.00", fila.Cells(28).Value)
            ' RetTotal and txtImporteTotal are form totals, formatted with thousands separators
            ' and two decimals.
            Assert.Equal("14,720.00", Ctl(Of TextBox)(f, "RetTotal").Text)
            Assert.Equal("170,000.00", Ctl(Of TextBox)(f, "txtImporteTotal").Text)

            ' The last saved path is compared before and after the click, which proves the export
            ' saved a new workbook rather than reusing an earlier one.
            Dim antes = XlApp.LastSavedPath
            Ctl(Of Button)(f, "BtnExporta_a_Excel").PerformClick()
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Dim hoja = ExportarYReportesTests.Renglones(XlApp.LastSavedPath, Nothing)
            Assert.Contains("ANA LOPEZ RUIZ", hoja(1))
            ' The workbook keeps the total as a plain number ("14720"), while the form shows it
            ' formatted ("14,720.00").
            Assert.Equal("14720", hoja(1).Last())
        End Using
    End Sub

    ''' <summary>Lanza un evento protegido de un control (OnClick, OnCellDoubleClick ...) como lo haria el usuario.</summary>
    Private Shared Sub Lanzar(control As Control, evento As String, args As EventArgs)
        ' Reflection finds the non-public instance method whose only parameter is exactly
        ' args.GetType(). The args must therefore have the exact type the On... method declares,
        ' such as EventArgs or DataGridViewCellEventArgs. If no method matches, GetMethod returns
        ' Nothing and Invoke throws.
        control.GetType().GetMethod(evento, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
    End Sub

    <Fact>
    Public Sub ElEstadoDeComisionDeUnAgenteMuestraSuDetalleLoExportaYGeneraElPdfFirmado()
        ' A unique name in the temp folder keeps PDFs from parallel or repeated runs apart, and
        ' the file is deleted at the end.
        Dim pdf = Path.Combine(Path.GetTempPath(), "edo-comision-" & Guid.NewGuid().ToString("N") & ".pdf")
        ' These values are filled inside dialog handlers that run while the modal is open during
        ' the double-click. They are asserted only after it returns.
        Dim agente = "", retribucion = "", boost = "", detalle As DataTable = Nothing, antes = XlApp.LastSavedPath
        ' Record.Exception keeps any error from the modal's export button inside the handler, so
        ' the test can still freeze, close the modal and assert afterwards.
        Dim errorExportar As Exception = Nothing
        Using c As New Contestador()
            ' When the KPI detail window appears, its grid's data table is kept and the window is
            ' closed, so the modal that opened it can go on.
            c.Al("frmDetalleKPI", Sub(d)
                                      detalle = CType(Ctl(Of DataGridView)(d, "dgDetalle").DataSource, DataTable)
                                      d.Close()
                                  End Sub)
            ' Answers are registered both for the confirmation before generating the statement and
            ' for a possible PDF error message.
            c.MsgBox("generar el estado de cuenta", DialogResult.Yes).MsgBox("Error al generar el PDF", DialogResult.OK)
            ' The save dialog for the screenshot PDF is filled with the temp path and confirmed
            ' with its Save button.
            c.Al("Guardar captura como PDF", Sub(d) Contestador.Archivo(d, pdf, "Save")).MsgBox("generado correctamente", DialogResult.OK)
            ' The order inside the modal matters: read its figures, open the census detail,
            ' export, then freeze. Freezing is what raises the statement prompt and the save
            ' dialog registered above.
            c.Al("frmComision_modalDash", Sub(m)
                                              agente = Ctl(Of TextBox)(m, "txtAgente").Text
                                              retribucion = Ctl(Of TextBox)(m, "TxtRetribucionTot").Text
                                              boost = Ctl(Of Label)(m, "lbl_boost").Text
                                              ' Clicking Label13 opens the detail of KPI 2
                                              ' (censos), which the frmDetalleKPI handler above
                                              ' captures.
                                              Lanzar(Ctl(Of Label)(m, "Label13"), "OnClick", EventArgs.Empty)
                                              errorExportar = Record.Exception(Sub() Ctl(Of Button)(m, "BtnExporta_a_Excel").PerformClick())
                                              Ctl(Of Button)(m, "btn_Congelar").PerformClick()
                                              m.Close()
                                          End Sub)
            Dim f = Abrir(Of frmComisiones_KpiDash)()
            Ctl(Of Button)(f, "cmdRefrescar").PerformClick()
            Dim grid = Ctl(Of DataGridView)(f, "dgGral")
            Assert.Equal({"ANA LOPEZ RUIZ", "LUIS PEREZ SOTO"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
            ' The arguments are (column 1, row 0), that is ANA's name cell. Double-clicking it
            ' opens frmComision_modalDash for her.
            Lanzar(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 0))
            Assert.Equal("ANA LOPEZ RUIZ", agente)
            Assert.Equal("$ 14,720.00", retribucion)
            Assert.Equal("x1.6", boost)
            ' Censos del mes (KPI 2): una actividad de 10
            Assert.Equal(1, detalle.Rows.Count)
            ' The detail holds ANA's single census activity of quantity 10 in the seeded month.
            Assert.Equal(10D, CDec(detalle.Rows(0)("Cantidad")))
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Assert.Null(errorExportar)
            Assert.Contains("ANA LOPEZ RUIZ", ExportarYReportesTests.Renglones(XlApp.LastSavedPath, Nothing)(1))
            Assert.True(File.Exists(pdf))
            ' The PDF text is rebuilt word by word, so the phrases below match only once the words
            ' are joined by single spaces.
            Dim texto = TextoDelPdf(pdf)
            Assert.Contains("se comunica a: ANA LOPEZ RUIZ el resultado", texto)
            Assert.Contains("alcance a su meta del 78%.", texto)
            ' La captura del estado en el PDF muestra sus cifras: el recuadro gris oscuro de la retribucion total
            Assert.Contains(&H404040, ColoresDeLaCaptura(pdf))
            ' The temp PDF is removed only when every assertion passed. A failed run leaves it for
            ' inspection.
            File.Delete(pdf)
        End Using
    End Sub

    <Fact>
    Public Sub LaRetribucionPorVentasFiltraPorRegionMuestraElDetalleDelAgenteLoExportaYRegresa()
        Using c = New Contestador().MsgBox("Deseas exportar", DialogResult.Yes)
            Dim f = Abrir(Of frmComisiones_VentasAgente)()
            Ctl(Of Button)(f, "cmdRefrescar").PerformClick()
            Dim grid = Ctl(Of DataGridView)(f, "dgGral")
            Assert.Equal({"ANA LOPEZ RUIZ", "LUIS PEREZ SOTO"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Nombre").Value)))
            ' Cobrado: ANA 100,000 propia, 50,000 captada y 20,000 asignada; LUIS 40,000 propia (3%, 2% y 1%)
            Assert.Equal("210,000.00", Ctl(Of TextBox)(f, "txtTotalCobrado").Text)
            ' The total is 100,000 × 3% + 50,000 × 2% + 20,000 × 1% + 40,000 × 3%, which gives
            ' 3,000 + 1,000 + 200 + 1,200 = 5,400.
            Assert.Equal("5,400.00", Ctl(Of TextBox)(f, "txtRetribucionTotal").Text)
            Assert.Equal("78 %", Ctl(Of Label)(f, "PorcComCP").Text)

            Seleccionar(Ctl(Of ListBox)(f, "lbRegion"), "SUR")
            Seleccionar(Ctl(Of ListBox)(f, "lbEmpleados"), "LUIS")
            Ctl(Of Button)(f, "cmdRefrescar").PerformClick()
            Assert.Equal(1, grid.Rows.Count)
            ' With only LUIS selected, the total is his own 40,000 × 3% = 1,200.
            Assert.Equal("1,200.00", Ctl(Of TextBox)(f, "txtRetribucionTotal").Text)

            ' Double-clicking the first row's second column moves SSTab to its detail page (index
            ' 1) with that agent's invoices.
            DobleClic(grid, grid.Columns(1).Name, 0)
            Assert.Equal(1, Ctl(Of TabControl)(f, "SSTab").SelectedIndex)
            Assert.Equal("LUIS PEREZ SOTO", Ctl(Of TextBox)(f, "txtVendedor").Text)
            Dim detalle = Ctl(Of DataGridView)(f, "dgDetalle")
            ' LUIS's detail lists his two invoices in this order, and the export below must
            ' contain the second one with its customer.
            Assert.Equal({"A-104", "A-105"}, detalle.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Factura").Value)))
            Assert.Equal("10,000.00", Ctl(Of TextBox)(f, "txtDetImporteVtaCC").Text)

            Dim antes = XlApp.LastSavedPath
            Ctl(Of Button)(f, "Btn_ExportaDet_Excel").PerformClick()
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Dim hoja = ExportarYReportesTests.Renglones(XlApp.LastSavedPath, Nothing)
            Assert.Contains(hoja, Function(r) r.Contains("A-105") AndAlso r.Contains("PANADERIA LA COSTA"))

            ' Regresar brings SSTab back to the summary page at index 0.
            Ctl(Of Button)(f, "CmdRegresar").PerformClick()
            Assert.Equal(0, Ctl(Of TabControl)(f, "SSTab").SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub LasCapacitacionesDeUnAsesorSeMarcanTomadasOPendientesYSeVenEnElListadoYElCatalogo()
        Dim catalogo As DataTable = Nothing
        Using c = New Contestador().MsgBox("Capacitaciones actualizadas", DialogResult.OK)
            c.Al("FrmListadoCapac", Sub(d)
                                        catalogo = CType(Ctl(Of DataGridView)(d, "dgvCapacitaciones").DataSource, DataTable)
                                        d.Close()
                                    End Sub)
            Dim f = Abrir(Of FrmCapacitacionesAsesores)()
            Dim asesores = Ctl(Of DataGridView)(f, "dgv_asesores")
            Assert.Equal({"ANA LOPEZ RUIZ", "LUIS PEREZ SOTO"}, asesores.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Asesor").Value)))
            ' CurrentCell is moved to LUIS's row before the click is raised, so the grid's current
            ' row and the click arguments both point at row 1.
            asesores.CurrentCell = asesores.Rows(1).Cells(1)
            Lanzar(asesores, "OnCellClick", New DataGridViewCellEventArgs(1, 1))
            Dim caps = Ctl(Of DataGridView)(f, "dgvCapacitaciones")
            Assert.Equal(3, caps.Rows.Count)
            Assert.All(caps.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal({0, 0}, {CInt(r.Cells("Tomada").Value), CInt(r.Cells("Pendiente").Value)}))
            ' The first course is marked taken and the third pending. The second keeps both flags
            ' at 0, so no row is saved for it.
            caps.Rows(0).Cells("Tomada").Value = 1
            caps.Rows(2).Cells("Pendiente").Value = 1
            Ctl(Of Button)(f, "btnAplicar").PerformClick()
            ' The "Capacitaciones actualizadas" message shows exactly once per apply.
            Assert.Single(c.Mensajes)

            Dim id = LoginTests.Escalar("SELECT Id_Empleado FROM Nom_Empleados WHERE Nombre = 'LUIS PEREZ SOTO'")
            Dim mes = DateAdd(DateInterval.Month, -1, Date.Today)
            Assert.Equal(1, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM com.Capacitaciones_Asesores WHERE Id_Asesor = @p0 AND Ejercicio = @p1 AND Mes = @p2 AND Id_Capacitacion = 1 AND Completado = 1", id, mes.Year, mes.Month)))
            Assert.Equal(1, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM com.Capacitaciones_Asesores WHERE Id_Asesor = @p0 AND Ejercicio = @p1 AND Mes = @p2 AND Id_Capacitacion = 3 AND Completado = 0", id, mes.Year, mes.Month)))
            ' Exactly two rows exist for LUIS across all periods, which proves that the unmarked
            ' course was not saved.
            Assert.Equal(2, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM com.Capacitaciones_Asesores WHERE Id_Asesor = @p0", id)))
            ' La lista del asesor se vuelve a leer con lo guardado
            Assert.Equal({True, False}, {CBool(caps.Rows(0).Cells("Tomada").Value), CBool(caps.Rows(0).Cells("Pendiente").Value)})
            Assert.Equal({False, True}, {CBool(caps.Rows(2).Cells("Tomada").Value), CBool(caps.Rows(2).Cells("Pendiente").Value)})

            Ctl(Of Button)(f, "cmdRefrescar").PerformClick()
            Dim luis = asesores.Rows(1)
            ' After refresh, LUIS shows 2 assigned = 1 taken + 1 pending, counted from the rows
            ' just saved.
            Assert.Equal({2, 1, 1}, {CInt(luis.Cells("Asignadas").Value), CInt(luis.Cells("Tomadas").Value), CInt(luis.Cells("Pendientes").Value)})

            ' The catalogue button opens FrmListadoCapac. Its table is captured by the handler
            ' above and checked in catalogue order.
            Ctl(Of Button)(f, "btnCapacitaciones").PerformClick()
            Assert.Equal({"MANEJO SEGURO DE GAS LP", "ATENCION AL CLIENTE", "TECNICAS DE VENTA"}, catalogo.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Capacitacion"))))
        End Using
    End Sub

    <Fact>
    Public Sub ElEmpleadoQueEntraVeSuPropioEstadoDeComisionYCambiaDeMes()
        ' A user 'ana' is created by copying admin's profile, group and default company and
        ' branch, linked through Empleado to ANA's employee id. Logging in with it opens her own
        ' statement.
        LoginTests.Ejecutar("INSERT INTO Gob_Usuarios (Usuario, Contraseña, Nombre, Correo, TipoPerfil, Id_Perfil, Id_Grupo, Estatus, Empleado, Id_Empresa_Default, Id_Sucursal_Default, fum_pass, chk_Log) " &
                            "SELECT 'ana', 'clave1', 'ANA', '', TipoPerfil, Id_Perfil, Id_Grupo, 1, (SELECT Id_Empleado FROM Nom_Empleados WHERE Nombre = 'ANA LOPEZ RUIZ'), " &
                            "Id_Empresa_Default, Id_Sucursal_Default, GETDATE(), 0 FROM Gob_Usuarios WHERE Usuario = 'admin'")
        Using c As New Contestador()
            ' For this user the COMISIONES entry opens the statement modal directly as a tab.
            Dim f = Abrir(Of frmComision_modalDash)("ana", "clave1")
            Assert.Equal("ANA LOPEZ RUIZ", Ctl(Of TextBox)(f, "txtAgente").Text)
            Assert.Equal("$ 14,720.00", Ctl(Of TextBox)(f, "TxtRetribucionTot").Text)
            Assert.Equal("78%", Ctl(Of TextBox)(f, "txtTotalCumplimiento").Text)
            ' Su propia consulta: sin estado de cuenta ni exportacion, con el mes a elegir
            Assert.False(Ctl(Of Button)(f, "btn_Congelar").Visible)
            Assert.False(Ctl(Of Button)(f, "BtnExporta_a_Excel").Visible)
            Dim periodo = Ctl(Of ComboBox)(f, "cmb_Perido_Obj")
            Assert.True(periodo.Visible)
            ' Un mes sin objetivos, ventas ni actividades: KPIs en cero, sin boost, solo el sueldo fijo
            periodo.SelectedIndex = (periodo.SelectedIndex + 6) Mod 12
            Assert.Equal("0.00%", Ctl(Of TextBox)(f, "TxtCenCumpl").Text)
            Assert.Equal("x1", Ctl(Of Label)(f, "lbl_boost").Text)
            ' With no KPI met, the factor stays at x1 and the retribution falls back to the 8,000
            ' fixed salary.
            Assert.Equal("$ 8,000.00", Ctl(Of TextBox)(f, "TxtRetribucionTot").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SinAgentesElegidosElTableroAvisaYNoConsulta()
        Using c = New Contestador().MsgBox("al menos una Empleados", DialogResult.OK)
            Dim f = Abrir(Of frmComisiones_KpiDash)()
            ' Unchecking chkEmpleados clears the employee selection, which the next line confirms.
            Ctl(Of CheckBox)(f, "chkEmpleados").Checked = False
            Assert.Empty(Ctl(Of ListBox)(f, "lbEmpleados").SelectedItems)
            Ctl(Of Button)(f, "cmdRefrescar").PerformClick()
            Assert.Single(c.Mensajes)
            Assert.Equal(0, Ctl(Of DataGridView)(f, "dgGral").Rows.Count)
            ' After the warning, refresh stays enabled, so the user can pick agents and try again.
            Assert.True(Ctl(Of Button)(f, "cmdRefrescar").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SinZonasNoHayAsesoresYAplicarAvisaSinGuardar()
        Using c = New Contestador().MsgBox("No hay un registro seleccionado", DialogResult.OK)
            Dim f = Abrir(Of FrmCapacitacionesAsesores)()
            ' The row count is taken before the attempt, so the final comparison shows that
            ' nothing was written.
            Dim antes = CInt(LoginTests.Escalar("SELECT COUNT(*) FROM com.Capacitaciones_Asesores"))
            Ctl(Of CheckBox)(f, "ChkZonas").Checked = False
            Ctl(Of Button)(f, "cmdRefrescar").PerformClick()
            Assert.Equal(0, Ctl(Of DataGridView)(f, "dgv_asesores").Rows.Count)
            Ctl(Of Button)(f, "btnAplicar").PerformClick()
            Assert.Single(c.Mensajes)
            ' Apply with no advisor shows one message and leaves com.Capacitaciones_Asesores
            ' exactly as it was.
            Assert.Equal(antes, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM com.Capacitaciones_Asesores")))
        End Using
    End Sub

    ''' <summary>El texto que escriben las paginas del PDF (cadenas de sus flujos de contenido, sin filtros).</summary>
    Private Shared Function TextoDelPdf(ruta As String) As String
        ' Every page's content elements are read, resolving references to their dictionaries. The
        ' decoded stream bytes are appended as code page 1252 text, and then each string shown
        ' with Tj is kept.
        Dim doc = PdfSharp.Pdf.IO.PdfReader.Open(ruta, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
        Dim sb As New System.Text.StringBuilder()
        For Each p As PdfSharp.Pdf.PdfPage In doc.Pages
            For Each el In p.Contents.Elements
                Dim r = TryCast(el, PdfSharp.Pdf.Advanced.PdfReference)
                Dim d = If(r IsNot Nothing, TryCast(r.Value, PdfSharp.Pdf.PdfDictionary), TryCast(el, PdfSharp.Pdf.PdfDictionary))
                ' Elements that are neither a dictionary nor a reference to one, or that have no
                ' stream, are skipped.
                If d?.Stream IsNot Nothing Then sb.Append(System.Text.Encoding.GetEncoding(1252).GetString(d.Stream.UnfilteredValue))
            Next
        Next
        ' Cada palabra va en su propio "(texto) Tj"
        Return String.Join(" ", System.Text.RegularExpressions.Regex.Matches(sb.ToString(), "\((.*?)\) Tj").Cast(Of System.Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value))
    End Function

    ''' <summary>
    ''' Every form still open is closed after each test. ToList copies the collection first, because
    ''' closing a form removes it from OpenForms during the loop.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub

    ''' <summary>Los colores (RGB) de la imagen mas ancha de la pagina del PDF: la captura del estado de comision.</summary>
    Private Shared Function ColoresDeLaCaptura(ruta As String) As HashSet(Of Integer)
        ' All XObjects of the first page are taken as references to dictionaries, and the widest
        ' one by /Width is taken as the screenshot.
        Dim doc = PdfSharp.Pdf.IO.PdfReader.Open(ruta, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
        Dim captura = doc.Pages(0).Resources.Elements.GetDictionary("/XObject").Elements.Values.
            Select(Function(v) CType(CType(v, PdfSharp.Pdf.Advanced.PdfReference).Value, PdfSharp.Pdf.PdfDictionary)).
            OrderByDescending(Function(d) d.Elements.GetInteger("/Width")).First()
        Dim rgb = captura.Stream.UnfilteredValue
        ' The unfiltered bytes are read as packed 8-bit RGB triplets, with pixel i = (R << 16) Or
        ' (G << 8) Or B. For example, bytes 40 40 40 hex give &H404040. Shifts bind tighter than
        ' Or in VB, and trailing bytes short of a full triplet are dropped by the integer
        ' division.
        Return New HashSet(Of Integer)(Enumerable.Range(0, rgb.Length \ 3).Select(Function(i) CInt(rgb(3 * i)) << 16 Or CInt(rgb(3 * i + 1)) << 8 Or rgb(3 * i + 2)))
    End Function

    <Fact>
    Public Sub ElEstadoPropioDeOtroMesMuestraEseMesYElDetalleDeSusKpis()
        ' Two months back is a period different from the seeded one that the statement opens on.
        Dim mes = DateAdd(DateInterval.Month, -2, Date.Today)
        LoginTests.Ejecutar("INSERT INTO Gob_Usuarios (Usuario, Contraseña, Nombre, Correo, TipoPerfil, Id_Perfil, Id_Grupo, Estatus, Empleado, Id_Empresa_Default, Id_Sucursal_Default, fum_pass, chk_Log) " &
                            "SELECT 'ana2', 'clave2', 'ANA', '', TipoPerfil, Id_Perfil, Id_Grupo, 1, (SELECT Id_Empleado FROM Nom_Empleados WHERE Nombre = 'ANA LOPEZ RUIZ'), " &
                            "Id_Empresa_Default, Id_Sucursal_Default, GETDATE(), 0 FROM Gob_Usuarios WHERE Usuario = 'admin'")
        ' One census activity (KPI 2) of quantity 4 is added on the 5th of that month, so its
        ' detail can be told apart from the seeded activity of 10.
        LoginTests.Ejecutar("INSERT INTO com.Actividades (Id_Empleado, Id_Kpi, Fecha, Cliente, Descripcion, Cantidad) " &
                            "SELECT Id_Empleado, 2, @p0, 'COLONIA SUR', 'CENSO DEL MES', 4 FROM Nom_Empleados WHERE Nombre = 'ANA LOPEZ RUIZ'", New Date(mes.Year, mes.Month, 5))
        Dim detalle As DataTable = Nothing
        Using c = New Contestador().Al("frmDetalleKPI", Sub(d)
                                                            detalle = CType(Ctl(Of DataGridView)(d, "dgDetalle").DataSource, DataTable)
                                                            d.Close()
                                                        End Sub)
            Dim f = Abrir(Of frmComision_modalDash)("ana2", "clave2")
            ' The year is set before the month index, and the index is zero-based (month − 1).
            Ctl(Of ComboBox)(f, "cmb_Ejercicio_Obj").Text = CStr(mes.Year)
            Dim periodo = Ctl(Of ComboBox)(f, "cmb_Perido_Obj")
            periodo.SelectedIndex = mes.Month - 1
            Assert.Equal(periodo.Text, Ctl(Of TextBox)(f, "txtNombreMes").Text)
            ' Censos (KPI 2) del mes elegido, no los del mes con que abrio
            Lanzar(Ctl(Of Label)(f, "Label13"), "OnClick", EventArgs.Empty)
            ' Only the activity of 4 appears, so the detail follows the period chosen in the
            ' combos.
            Assert.Equal({4D}, detalle.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("Cantidad"))))
        End Using
    End Sub

    <Fact>
    Public Sub LasCapacitacionesGuardadasDeUnAsesorSeVenMarcadasTomadasOPendientes()
        ' The insert below gives ANA one row per catalogue course for this period, with course 3
        ' pending and the rest taken.
        Dim mes = DateAdd(DateInterval.Month, -2, Date.Today)
        ' Dos tomadas y una pendiente (la 3)
        LoginTests.Ejecutar("INSERT INTO com.Capacitaciones_Asesores (Id_Asesor, Id_Capacitacion, Ejercicio, Mes, Completado, Fum) " &
                            "SELECT E.Id_Empleado, C.Id, @p0, @p1, CASE WHEN C.Id = 3 THEN 0 ELSE 1 END, GETDATE() " &
                            "FROM Nom_Empleados E, com.Capacitaciones C WHERE E.Nombre = 'ANA LOPEZ RUIZ'", mes.Year, mes.Month)
        Using c As New Contestador()
            Dim f = Abrir(Of FrmCapacitacionesAsesores)()
            Ctl(Of ComboBox)(f, "cmb_Ejercicio_Obj").Text = CStr(mes.Year)
            Ctl(Of ComboBox)(f, "cmb_Perido_Obj").SelectedIndex = mes.Month - 1
            Dim asesores = Ctl(Of DataGridView)(f, "dgv_asesores")
            asesores.CurrentCell = asesores.Rows(0).Cells(1)
            ' Row 0 is ANA. CurrentCell is set first so the current row matches the raised click.
            Lanzar(asesores, "OnCellClick", New DataGridViewCellEventArgs(1, 0))
            ' Lo que muestra cada casilla (Tomada, Pendiente) de cada capacitacion
            Dim casillas = Ctl(Of DataGridView)(f, "dgvCapacitaciones").Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) {r.Cells("Tomada").FormattedValue, r.Cells("Pendiente").FormattedValue})
            ' The values come in pairs (Tomada, Pendiente) per course row: courses 1 and 2 taken,
            ' course 3 pending, read in course order.
            Assert.Equal(New Object() {True, False, True, False, False, True}, casillas)
        End Using
    End Sub
End Class
