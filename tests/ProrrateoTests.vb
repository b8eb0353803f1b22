Imports System.Data.SqlClient
Imports misaNix
Imports XlApp = Microsoft.Office.Interop.Excel.Application

''' <summary>
''' Prorrateo de nomina entre sucursales: los esquemas, los empleados y
''' las cuentas de frmProrrateoConfig y la corrida del mes de frmProrrateoNomina, abiertas desde
''' el menu con la base sembrada (esquema GENERAL 60/40, ALVAREZ y BENITEZ prorrateados, la poliza
''' de nomina del mes pasado).
''' </summary>
<Collection("Programa")>
Public Class ProrrateoTests
    Implements IDisposable

    ''' <summary>
    ''' The constructor calls Conectar on the fixture that xUnit shares across the "Programa"
    ''' collection, so every test starts connected to the seeded database.
    ''' </summary>
    Public Sub New(servidor As ServidorPrograma)
        servidor.Conectar()
    End Sub

    ''' <summary>La primera columna de cada renglon, en texto.</summary>
    Private Shared Function Lista(sql As String, ParamArray valores() As Object) As List(Of String)
        ' Keeps only column 0 of each row, converted with CStr; an empty result gives an empty
        ' list, so comparing it with an array also checks the row count.
        Dim l As New List(Of String)
        ' The values are passed along with the SQL, and the queries here refer to them as @p0, @p1
        ' in the order they are given.
        Using cmd = LoginTests.Comando(sql, valores)
            Using r = cmd.ExecuteReader()
                While r.Read()
                    l.Add(CStr(r(0)))
                End While
            End Using
        End Using
        Return l
    End Function

    ''' <summary>
    ''' The name has to match Nom_Empleados.Nombre exactly, accents included, for example "CASTRO
    ''' PEÑA JUAN".
    ''' </summary>
    Private Shared Function IdEmpleado(nombre As String) As Integer
        Return CInt(LoginTests.Escalar("SELECT Id_Empleado FROM Nom_Empleados WHERE Nombre = @p0", nombre))
    End Function

    ''' <summary>Entra como admin y abre la pantalla desde su renglon del menu.</summary>
    Private Shared Function Abrir(Of T As Form)(boton As String, panel As String) As T
        ' Each call logs in again through the default-instance login form, and the menu is then
        ' reached through the MdiPrincipal default instance.
        Dim login = misaNix.My.MyProject.Forms.frmLogin
        login.Show()
        ' The credentials are typed before cmdAceptar is clicked, so the click handler reads them
        ' from the text boxes.
        login.txtUsuario.Text = "admin"
        login.txtPassword.Text = "admin"
        Contestador.Control(Of Button)(login, "cmdAceptar").PerformClick()
        Dim mdi = misaNix.My.MyProject.Forms.MdiPrincipal
        Contestador.Control(Of Button)(mdi, boton).PerformClick()
        ' The screen's button inside the submenu panel is looked up by the form's type name, so
        ' the button must be named exactly like the form class, for example frmProrrateoConfig.
        CType(Contestador.Control(Of Panel)(mdi, panel).Controls(GetType(T).Name), Button).PerformClick()
        ' The opened screen is read from the Tag of the tab the MDI selects, so this relies on the
        ' new form being in the selected tab.
        Return CType(Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab.Tag, T)
    End Function

    ''' <summary>La configuracion en la pestaña dada (TabEsquemas, TabEmpleados o TabCuentas).</summary>
    Private Shared Function Config(Optional pestaña As String = "TabEsquemas") As frmProrrateoConfig
        Dim f = Abrir(Of frmProrrateoConfig)("btnGeneral", "panelGeneralSubMenu")
        ' The tab is changed by setting SelectedTab, so the grids and buttons of that tab are the
        ' ones in view when the test uses them.
        Contestador.Control(Of TabControl)(f, "Tabs").SelectedTab = Contestador.Control(Of TabPage)(f, pestaña)
        Return f
    End Function

    ''' <summary>La reclasificacion del mes pasado (el que propone la pantalla), sin corridas abiertas.</summary>
    Private Shared Function Nomina() As frmProrrateoNomina
        ' Every series D poliza and every corrida is cancelled first. An earlier test's run
        ' therefore cannot stay in the way, and later lookups such as WHERE Estatus = 'GENERADA'
        ' find only the run this test makes.
        LoginTests.Ejecutar("UPDATE Nom_ProrrateoPoliza SET Estatus = 'CANCELADA' WHERE Serie = 'D'; " &
                            "UPDATE Nom_ProrrateoCorrida SET Estatus = 'CANCELADA'")
        Return Abrir(Of frmProrrateoNomina)("btnOperaciones", "panelOperacionesSubMenu")
    End Function

    ''' <summary>Contesta un InputBox (titulo) con el texto dado.</summary>
    Private Shared Function Escribir(c As Contestador, titulo As String, texto As String) As Contestador
        ' The handler is registered under "Form | " plus the dialog title. It fills the dialog's
        ' only TextBox and sets DialogResult to OK, which closes the modal box with the text
        ' accepted. Single throws if the dialog has no TextBox or more than one.
        Return c.Al("Form | " & titulo, Sub(f)
                                            f.Controls.OfType(Of TextBox).Single().Text = texto
                                            f.DialogResult = DialogResult.OK
                                        End Sub)
    End Function

    Private Shared Function Btn(f As Form, nombre As String) As Button
        Return Contestador.Control(Of Button)(f, nombre)
    End Function

    Private Shared Function Grid(f As Form, nombre As String) As DataGridView
        Return Contestador.Control(Of DataGridView)(f, nombre)
    End Function

    ''' <summary>Celdas de las columnas dadas de cada renglon, en texto.</summary>
    Private Shared Function Filas(g As DataGridView, ParamArray columnas() As String) As List(Of String)
        ' The new-row placeholder is skipped, and each row becomes its chosen cells joined by
        ' single spaces: Sucursal "01" with Porcentaje "60.0000" gives "01 60.0000".
        Return g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join(" ", columnas.Select(Function(c) CStr(r.Cells(c).Value)))).ToList()
    End Function

    ''' <summary>Captura un porcentaje del reparto como el usuario: editar la celda y dejarla.</summary>
    Private Shared Sub Capturar(g As DataGridView, sucursal As String, pct As String)
        ' First throws if no row has that Sucursal, so the branch must already be listed in the
        ' grid.
        Dim fila = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Sucursal").Value) = sucursal)
        g.CurrentCell = fila.Cells("Porcentaje")
        ' BeginEdit(True) opens the cell editor with its text selected. The editor text is then
        ' replaced and EndEdit commits it, so the value goes through the grid's end-edit path, as
        ' it does when a user types and leaves the cell.
        g.BeginEdit(True)
        g.EditingControl.Text = pct
        g.EndEdit()
    End Sub

    <Fact>
    Public Sub VeLosEsquemasYElRepartoDeCadaUno()
        Using c As New Contestador()
            Dim f = Config()
            Dim esquemas = Grid(f, "GridEsquemas")
            Assert.Contains("GENERAL", Filas(esquemas, "Clave"))
            ' Selecting any cell of the GENERAL row is what loads its reparto into GridDetEsq; the
            ' Tarjeta column is only the cell that gets picked.
            esquemas.CurrentCell = esquemas.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Clave").Value) = "GENERAL").Cells("Tarjeta")
            ' Take(2) limits the check to the first two detail rows, which the seed fills as 01 at
            ' 60 and 02 at 40.
            Assert.Equal({"01 60.0000", "02 40.0000"}, Filas(Grid(f, "GridDetEsq"), "Sucursal", "Porcentaje").Take(2))
            ' LblBalanza shows the sum of the percentages: 60 + 40 = 100.0000.
            Assert.Equal("100.0000", Contestador.Control(Of Label)(f, "LblBalanza").Text)
            Assert.StartsWith("Version 1, vigente desde", Contestador.Control(Of Label)(f, "LblEsqMeta").Text)
            Assert.Empty(c.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub ProponeElRepartoConLosLitrosDeLasSucursales()
        Using c = New Contestador().MsgBox("Propuesta calculada", DialogResult.OK)
            Dim f = Config()
            ' Index 0 of CboFuente is the source that the motive below describes as the litres
            ' sold.
            Contestador.Control(Of ComboBox)(f, "CboFuente").SelectedIndex = 0
            Btn(f, "CmdProponer").PerformClick()
            Assert.Single(c.Mensajes)
            ' The message reports 100000 litres in total. Branches with 75,000 and 25,000 litres
            ' get 75000/100000 = 75.0000% and 25.0000%, and the Referencia column keeps the
            ' litres.
            Assert.Contains("2 sucursales, total 100000", c.Mensajes(0))
            Assert.Equal({"01 75.0000 75,000", "02 25.0000 25,000"}, Filas(Grid(f, "GridDetEsq"), "Sucursal", "Porcentaje", "Referencia").Take(2))
            Assert.Equal("100.0000", Contestador.Control(Of Label)(f, "LblBalanza").Text)
            Assert.StartsWith("Reparto segun los litros vendidos", Contestador.Control(Of TextBox)(f, "TxtMotivo").Text)
            ' Solo en la pantalla: el esquema sigue como estaba
            Assert.Equal(60D, CDec(LoginTests.Escalar("SELECT d.Porcentaje FROM Nom_ProrrateoEsquemaDet d JOIN Nom_ProrrateoEsquema q ON q.Id_Esquema = d.Id_Esquema WHERE q.Clave = 'GENERAL' AND q.Estatus = 'VIGENTE' AND d.Id_Sucursal = '01'")))
        End Using
    End Sub

    <Fact>
    Public Sub CreaUnEsquemaLoRepartePublicaYQuedaVigente()
        ' The input box gets "zona_norte" in lowercase; the assertions below expect the clave
        ' ZONA_NORTE and the name ZONA NORTE to be derived from it.
        Using c = Escribir(New Contestador(), "Crear un esquema", "zona_norte").MsgBox("Esquema publicado", DialogResult.OK)
            Dim f = Config()
            Btn(f, "CmdNuevoEsquema").PerformClick()
            Dim det = Grid(f, "GridDetEsq")
            Dim publicar = Btn(f, "CmdPublicar")
            Capturar(det, "01", "70")
            Capturar(det, "02", "20")
            ' With 70 and 20 the balance reads 90.0000 and Publicar stays disabled; raising 02 to
            ' 30 brings the sum to 100 and enables it.
            Assert.Equal("90.0000", Contestador.Control(Of Label)(f, "LblBalanza").Text)
            Assert.False(publicar.Enabled)
            Capturar(det, "02", "30")
            Assert.True(publicar.Enabled)
            publicar.PerformClick()
            Assert.Contains("Se publico la version 1 del esquema ZONA_NORTE", c.Mensajes.Single())
            ' The lookup also requires version 1, the name built from the clave and the MANUAL
            ' source, so a mismatch in any of them makes the query return no row.
            Dim id = CInt(LoginTests.Escalar("SELECT Id_Esquema FROM Nom_ProrrateoEsquema WHERE Clave = 'ZONA_NORTE' AND Estatus = 'VIGENTE' AND Version = 1 AND Nombre = 'ZONA NORTE' AND Fuente = 'MANUAL'"))
            ' Each detail row is rendered as branch=percent in branch order; the expected text
            ' assumes four decimals, as in "01=70.0000".
            Assert.Equal({"01=70.0000", "02=30.0000"}, Lista("SELECT Id_Sucursal + '=' + CAST(Porcentaje AS NVARCHAR(20)) FROM Nom_ProrrateoEsquemaDet WHERE Id_Esquema = @p0 ORDER BY Id_Sucursal", id))
            Assert.Equal("Alta del esquema ZONA_NORTE", CStr(LoginTests.Escalar("SELECT Motivo FROM Nom_ProrrateoHistorial WHERE Tipo = 'ESQUEMA' AND Referencia = 'ZONA_NORTE'")))
            Assert.Contains("ZONA_NORTE", Filas(Grid(f, "GridEsquemas"), "Clave"))
        End Using
    End Sub

    <Fact>
    Public Sub AgregaUnEmpleadoYGuardaSuCambioConHistorial()
        Dim castro = IdEmpleado("CASTRO PEÑA JUAN")
        ' The chain answers the "Agregar empleado" input with the employee id as text, then the
        ' "Empleado agregado" and "Cambios guardados" boxes.
        Using c = Escribir(New Contestador(), "Agregar empleado", CStr(castro)).MsgBox("Empleado agregado", DialogResult.OK).MsgBox("Cambios guardados", DialogResult.OK)
            Dim f = Config("TabEmpleados")
            Btn(f, "CmdAgregarEmpleado").PerformClick()
            ' A freshly added employee is expected to have scheme GENERAL, base percentage 0, base
            ' branch 01 and to be active. The CASE turns the bit into True or False text.
            Assert.Equal("GENERAL 0.0000 01 True", CStr(LoginTests.Escalar("SELECT Clave + ' ' + CAST(PctBase AS NVARCHAR(20)) + ' ' + Id_SucursalBase + ' ' + CASE WHEN Activo = 1 THEN 'True' ELSE 'False' END FROM Nom_ProrrateoEmpleado WHERE Id_Empleado = @p0", castro)))
            Dim emps = Grid(f, "GridEmpleados")
            ' Single requires the added id to appear in exactly one row of GridEmpleados.
            Dim fila = emps.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ColEmpId").Value) = castro)
            ' The value is written straight into the cell, and the save that follows has to pick
            ' up this changed row.
            fila.Cells("ColEmpPctBase").Value = "25"
            Btn(f, "CmdGuardarEmpleados").PerformClick()
            Assert.Equal(2, c.Mensajes.Count)
            ' Mensajes(1) is the second box, the save confirmation; the first is the add
            ' confirmation.
            Assert.Contains("1 empleado(s) actualizados", c.Mensajes(1))
            Assert.Equal(25D, CDec(LoginTests.Escalar("SELECT PctBase FROM Nom_ProrrateoEmpleado WHERE Id_Empleado = @p0", castro)))
            ' The history row is keyed by the employee id as text, and its new value combines the
            ' scheme and the percentage: "GENERAL / 25.0000%".
            Assert.Equal("GENERAL / 25.0000%", CStr(LoginTests.Escalar("SELECT ValorNuevo FROM Nom_ProrrateoHistorial WHERE Tipo = 'EMPLEADO' AND Referencia = @p0", CStr(castro))))
        End Using
    End Sub

    <Fact>
    Public Sub AgregaUnaCuentaYGuardaQueYaNoEntra()
        Using c = New Contestador().MsgBox("Cambios guardados", DialogResult.OK)
            Dim f = Config("TabCuentas")
            ' "6103.16" has to exist in the chart of accounts. The description "TIEMPO EXTRA" that
            ' the test expects is not typed anywhere, so the alta fills it in.
            Contestador.Control(Of TextBox)(f, "TxtCuentaNueva").Text = "6103.16"
            ' Only the later save confirmation is answered, and it must be the single message, so
            ' the alta itself is expected to show no box.
            Btn(f, "CmdAltaCuenta").PerformClick()
            Assert.Equal("TIEMPO EXTRA", CStr(LoginTests.Escalar("SELECT Descripcion FROM Nom_ProrrateoCuenta WHERE CuentaBase = '6103.16' AND Activo = 1")))
            Dim cuentas = Grid(f, "GridCuentas")
            cuentas.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("ColCtaCuenta").Value) = "6103.16").Cells("ColCtaActivo").Value = False
            Btn(f, "CmdGuardarCuentas").PerformClick()
            Assert.Contains("1 cuenta(s) actualizadas", c.Mensajes.Single())
            ' Only active rows are counted, so this checks the deactivation whether or not the row
            ' stays in the table.
            Assert.Equal(0, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_ProrrateoCuenta WHERE CuentaBase = '6103.16' AND Activo = 1")))
        End Using
    End Sub

    <Fact>
    Public Sub CalculaLaCorridaDelMesYLaMuestraCuadrada()
        Dim ana = IdEmpleado("ALVAREZ RUIZ ANA")
        Using c As New Contestador()
            Dim f = Nomina()
            ' The detail grid starts empty because Nomina cancelled every earlier corrida.
            Assert.Equal(0, Grid(f, "GridDetalle").Rows.Count)
            Btn(f, "CmdCalcular").PerformClick()
            Assert.Empty(c.Mensajes)
            ' The month before today, as yyyyMM, is the period the screen proposes and the one the
            ' run is stored under.
            Dim periodo = Format(DateAdd(DateInterval.Month, -1, Date.Today), "yyyyMM")
            ' MAX takes the newest run for that period that is in PREVIEW with 4 rows and an
            ' amount of 8000.
            Dim id = CInt(LoginTests.Escalar("SELECT MAX(Id_Corrida) FROM Nom_ProrrateoCorrida WHERE Periodo = @p0 AND Estatus = 'PREVIEW' AND Renglones = 4 AND Importe = 8000", periodo))
            ' The account is 6103.15 followed by Ana's id. A balance of 10,000 sits in 01, and the
            ' target is 60% of it, 6,000, so the 4,000 difference appears in Haber to move it out
            ' of 01.
            Assert.Equal("6103.15." & ana & " 01 10,000.00 6,000.00 0.00 4,000.00",
                         Filas(Grid(f, "GridDetalle"), "ColCuenta", "ColSucDet", "ColSaldoDet", "ColObjDet", "ColDebe", "ColHaber").First())
            Assert.Equal(4, Grid(f, "GridDetalle").Rows.Count)
            Assert.Equal("CUADRA", Contestador.Control(Of Label)(f, "LblCuadre").Text)
            Assert.StartsWith("Corrida " & id & " - PREVIEW", Contestador.Control(Of Label)(f, "LblCorrida").Text)
            ' The rows are sorted as text because the grid order is not fixed; the targets per
            ' branch are 01 10,000.00 and 02 8,000.00.
            Assert.Equal({"01 10,000.00", "02 8,000.00"}, Filas(Grid(f, "GridResumen"), "ColSucursal", "ColObjetivo").OrderBy(Function(s) s))
            Assert.True(Btn(f, "CmdGenerar").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub GeneraLaPolizaDeLaCorrida()
        Using c = New Contestador().MsgBox("Generar la poliza", DialogResult.Yes).MsgBox("Poliza generada", DialogResult.OK)
            Dim f = Nomina()
            Btn(f, "CmdCalcular").PerformClick()
            Btn(f, "CmdGenerar").PerformClick()
            Assert.Equal(2, c.Mensajes.Count)
            ' Only one GENERADA run can exist here because Nomina cancelled all the others before
            ' the calculation.
            Dim poliza = CStr(LoginTests.Escalar("SELECT Poliza FROM Nom_ProrrateoCorrida WHERE Estatus = 'GENERADA'"))
            ' The poliza number is expected to be D followed by exactly six digits.
            Assert.Matches("^D\d{6}$", poliza)
            Assert.Contains("Se genero la poliza " & poliza & " con 4 renglones", c.Mensajes(1))
            ' Header and detail are joined: 4 detail lines whose Debe and Haber each add up to
            ' 8000 as integers, with the header still in CAPTURA.
            Assert.Equal("CAPTURA 4 8000 8000", CStr(LoginTests.Escalar("SELECT p.Estatus + ' ' + CAST(COUNT(*) AS NVARCHAR(10)) + ' ' + CAST(CAST(SUM(d.Debe) AS INT) AS NVARCHAR(20)) + ' ' + CAST(CAST(SUM(d.Haber) AS INT) AS NVARCHAR(20)) FROM Nom_ProrrateoPoliza p JOIN Nom_ProrrateoPolizaDet d ON d.Id_Poliza = p.Id_Poliza WHERE p.Poliza = @p0 GROUP BY p.Estatus", poliza)))
            Assert.Contains("GENERADA  -  poliza " & poliza, Contestador.Control(Of Label)(f, "LblCorrida").Text)
            Assert.False(Btn(f, "CmdGenerar").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CancelaLaCorridaGeneradaConSuPoliza()
        ' The input box answers the cancellation reason. The boxes answered next are the generate
        ' question, the generated notice and the cancellation notice.
        Using c = Escribir(New Contestador(), "Cancelar corrida", "Se calculo con el esquema viejo").
                  MsgBox("Generar la poliza", DialogResult.Yes).MsgBox("Poliza generada", DialogResult.OK).MsgBox("quedo cancelada", DialogResult.OK)
            Dim f = Nomina()
            Btn(f, "CmdCalcular").PerformClick()
            Btn(f, "CmdGenerar").PerformClick()
            Dim id = CInt(LoginTests.Escalar("SELECT Id_Corrida FROM Nom_ProrrateoCorrida WHERE Estatus = 'GENERADA'"))
            Btn(f, "CmdCancelarCorrida").PerformClick()
            Assert.Contains("La corrida " & id & " quedo cancelada, con su poliza", c.Mensajes.Last())
            Assert.Equal("CANCELADA Se calculo con el esquema viejo", CStr(LoginTests.Escalar("SELECT Estatus + ' ' + MotivoCancela FROM Nom_ProrrateoCorrida WHERE Id_Corrida = @p0", id)))
            Assert.Equal("CANCELADA", CStr(LoginTests.Escalar("SELECT Estatus FROM Nom_ProrrateoPoliza WHERE Id_Corrida = @p0", id)))
            ' Cancelling also clears the detail grid of the corrida.
            Assert.Equal(0, Grid(f, "GridDetalle").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ExportaElDetalleDeLaCorridaAExcel()
        Using c As New Contestador()
            Dim f = Nomina()
            Btn(f, "CmdCalcular").PerformClick()
            ' The saved path is kept from before the click so the assertion can tell that the
            ' export wrote a new file.
            Dim antes = XlApp.LastSavedPath
            Btn(f, "CmdExportar").PerformClick()
            Assert.Empty(c.Mensajes)
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Dim hoja = ExportarYReportesTests.Renglones(XlApp.LastSavedPath, Nothing)
            Assert.Equal({"Empleado", "Nombre", "Cuenta", "Sucursal", "Esquema", "Tiene hoy", "Le toca", "Debe", "Haber"}, hoja(0))
            ' One header row plus the 4 detail rows of the run gives 5.
            Assert.Equal(5, hoja.Count)
            Assert.Contains("ALVAREZ RUIZ ANA", hoja(1))
        End Using
    End Sub

    ' ------------------------------------------------------------------ reglas

    <Fact>
    Public Sub UnEsquemaQueNoSumaCienNoSePublica()
        Using c = New Contestador().MsgBox("Publicar esquema", DialogResult.OK)
            ' The in-memory detail table takes rows of branch, percentage and a third value, here
            ' always 0.
            Dim det = Erp_Prorrateo.NuevaTablaEsquemaDet()
            det.Rows.Add("01", 60D, 0D)
            det.Rows.Add("02", 30D, 0D)
            ' id starts at -1 so the assertion proves the call sets it to 0 when publishing fails.
            Dim id As Integer = -1
            ' 60 + 30 = 90, so publishing must refuse, and the message quotes that sum.
            Assert.False(Erp_Prorrateo.NOM_SP_ProrrateoPublicarEsquema("MALO", "MALO", "MANUAL", Nothing, "Reparto incompleto", det, id))
            Assert.Equal(0, id)
            Assert.Contains("suma 90.0000, tiene que sumar 100", c.Mensajes.Single())
            Assert.Equal(0, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_ProrrateoEsquema WHERE Clave = 'MALO'")))
        End Using
    End Sub

    <Fact>
    Public Sub UnaCuentaFueraDelPlanContableNoEntra()
        Using c = New Contestador().MsgBox("No se encontro la cuenta", DialogResult.OK)
            Dim f = Config("TabCuentas")
            ' "9999.99" is not in the chart of accounts of company 01, so the alta is refused and
            ' no row is written.
            Contestador.Control(Of TextBox)(f, "TxtCuentaNueva").Text = "9999.99"
            Btn(f, "CmdAltaCuenta").PerformClick()
            Assert.Contains("no existe en el plan contable de 01", c.Mensajes.Single())
            Assert.Equal(0, CInt(LoginTests.Escalar("SELECT COUNT(*) FROM Nom_ProrrateoCuenta WHERE CuentaBase = '9999.99'")))
        End Using
    End Sub

    <Fact>
    Public Sub UnaCorridaGeneradaNoDaOtraPolizaYUnaCanceladaNoSeCancelaOtraVez()
        Using c = New Contestador().MsgBox("Generar poliza", DialogResult.OK).MsgBox("Cancelar corrida", DialogResult.OK).MsgBox("Poliza generada", DialogResult.OK)
            ' This is the same cleanup that Nomina does, run by hand because this test opens no
            ' screen.
            LoginTests.Ejecutar("UPDATE Nom_ProrrateoPoliza SET Estatus = 'CANCELADA' WHERE Serie = 'D'; UPDATE Nom_ProrrateoCorrida SET Estatus = 'CANCELADA'")
            Dim id As Integer
            Assert.True(Erp_Prorrateo.NOM_SP_ProrrateoCalculaMes(Format(DateAdd(DateInterval.Month, -1, Date.Today), "yyyyMM"), id))
            Dim poliza As String = ""
            Assert.True(Erp_Prorrateo.NOM_SP_ProrrateoGeneraPoliza(id, "D", poliza))
            ' Generating a second time on the same GENERADA run returns False and leaves poliza as
            ' "".
            Assert.False(Erp_Prorrateo.NOM_SP_ProrrateoGeneraPoliza(id, "D", poliza))
            Assert.Equal("", poliza)
            Assert.True(Erp_Prorrateo.NOM_SP_ProrrateoCancelaCorrida(id, "Prueba de reglas"))
            Assert.False(Erp_Prorrateo.NOM_SP_ProrrateoCancelaCorrida(id, "Otra vez"))
            ' The second message shown is expected to be the refusal of the repeated generation.
            Assert.Contains("esta GENERADA: solo una corrida en PREVIEW genera poliza", c.Mensajes(1))
            Assert.Contains("ya estaba cancelada", c.Mensajes.Last())
        End Using
    End Sub

    <Fact>
    Public Sub LaOrdenDeNominaSeReparteEntreSucursalesSinCambiarSuTotal()
        Dim ana = IdEmpleado("ALVAREZ RUIZ ANA")
        Dim juan = IdEmpleado("CASTRO PEÑA JUAN")
        LoginTests.Ejecutar("INSERT INTO Pedidos (Id_Empresa, Id_Sucursal, Pedido, Tipo, Fecha, Proveedor, Estatus, Id_Usuario) VALUES ('01', '01', 'RH-PRO-1', 'NOMINA', GETDATE(), '1', 'Captura', 'admin'); " &
                            "INSERT INTO PedidoServicios (Id_Empresa, Pedido, Renglon, Concepto, Id_Sucursal, Costo, CostoNeto, Impuestos, Retenciones, Sublibro) VALUES " &
                            "('01', 'RH-PRO-1', 1, 'SUELDO', '01', 1000.01, 1000.01, 0, 0, @p0), ('01', 'RH-PRO-1', 2, 'SUELDO', '01', 500, 500, 0, 0, @p1)",
                            CStr(ana), CStr(juan) & "X")
        Using c = New Contestador().MsgBox("Orden prorrateada", DialogResult.OK)
            Dim renglones As Integer
            Assert.True(Erp_Prorrateo.NOM_SP_ProrrateoOC("RH-PRO-1", renglones))
            Assert.Equal(3, renglones)
            ' 1000.01 × 60% = 600.006, kept in 01 as 600.01. The remainder 1000.01 − 600.01 =
            ' 400.00 goes to 02, so the order total stays at 1500.01.
            Assert.Contains("queda con 3 renglones y el mismo total", c.Mensajes.Single())
            ' ANA deja 60% en 01 y el resto va a 02 (unica otra sucursal de GENERAL); el otro renglon no se toca
            Assert.Equal({"1 01 600.01", "2 02 400.00", "3 01 500.00"},
                         Lista("SELECT CAST(Renglon AS NVARCHAR(5)) + ' ' + Id_Sucursal + ' ' + CAST(Costo AS NVARCHAR(20)) FROM PedidoServicios WHERE Pedido = 'RH-PRO-1' ORDER BY Renglon"))
        End Using
    End Sub

    <Fact>
    Public Sub UnaNominaDeMicrosipYaCargadaEnOtraOrdenNoSeCargaDeNuevo()
        ' Payroll 901 has employee 1 with a perception of 5000 and a deduction of 800, and
        ' employee 2 with a perception of 4000. The net is 5000 − 800 + 4000 = 8200 over 2
        ' employees. RH-MS-1 carries Nomina_Id 901 and RH-MS-2 has none.
        LoginTests.Ejecutar("INSERT INTO Nom_Nominas_Microsip (Id_Empresa, NOMINA_ID, FECHA_PAGO, Pago_Nomina_Id, TIPO_NOM, DIAS_PERIODO, EMPLEADO_ID, Numero, Concepto_No_Id, NATURALEZA, IMPORTE) VALUES " &
                            "('01', 901, GETDATE(), 1, 'N', 15, 1, 1, 1, 'P', 5000), ('01', 901, GETDATE(), 1, 'N', 15, 1, 1, 2, 'D', 800), ('01', 901, GETDATE(), 2, 'N', 15, 2, 2, 1, 'P', 4000); " &
                            "INSERT INTO Pedidos (Id_Empresa, Id_Sucursal, Pedido, Tipo, Fecha, Proveedor, Estatus, Id_Usuario, Nomina_Id) VALUES ('01', '01', 'RH-MS-1', 'NOMINA', GETDATE(), '1', 'Captura', 'admin', 901), ('01', '01', 'RH-MS-2', 'NOMINA', GETDATE(), '1', 'Captura', 'admin', NULL)")
        ' DataTable.Select filters the returned list, and Single demands exactly one row for
        ' payroll 901.
        Dim lista = Erp_Prorrateo.NOM_SP_ListaNominasMicrosip(False, 6).Select("Nomina_Id = 901").Single()
        Assert.Equal({"Cargada", "Quincenal", "2", "8200.00", "RH-MS-1", "1"},
                     {CStr(lista("Estado")), CStr(lista("TipoDescripcion")), CStr(lista("Empleados")), CDec(lista("Neto")).ToString("0.00", Globalization.CultureInfo.InvariantCulture), CStr(lista("OC")), CStr(lista("YaCargada"))})
        ' With the first argument True, payroll 901 is expected to drop out of the list because it
        ' is already loaded.
        Assert.Empty(Erp_Prorrateo.NOM_SP_ListaNominasMicrosip(True, 6).Select("Nomina_Id = 901"))
        Dim mensaje As String = ""
        ' Validating payroll 901 for another order returns 1 and names the order that already
        ' holds it; validating it for RH-MS-1 itself returns 0.
        Assert.Equal(1, Erp_Prorrateo.NOM_SP_ProrrateoValidaNominaOC(901, "RH-MS-2", mensaje))
        Assert.Equal("La nomina 901 ya esta cargada en la orden RH-MS-1", mensaje)
        Assert.Equal(0, Erp_Prorrateo.NOM_SP_ProrrateoValidaNominaOC(901, "RH-MS-1", mensaje))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the open forms first, because closing a form changes Application.OpenForms
        ' while it is being iterated.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub
End Class
