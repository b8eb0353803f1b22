' Lists the active employees of the current company who have an aguinaldo, meaning the summed
' Nom_Percepciones amounts whose concept contains AGUINALDO between the two date pickers. It turns
' that list into an on-screen grid, Crystal reports and bank layout grids. EstableceSql builds one
' query from the filter controls, and AgregaParametros binds every parameter that query might use
' from the same controls. RellenaGrid and every Genera* function run that pair again on the shared
' connection Glb_cnnServer and walk the rows with a SqlDataReader. Each Genera* function fills one
' of the form's typed tables, or a layout form's grid, before its button handler loads a report
' over it or shows that form. The shared rowTemp, glb_contador and Transa are overwritten by
' whichever of these runs last.
Imports System.Data.SqlClient

Public Class ErpNominas_Lista_Rayas_Aguinaldos
    ''' <summary>
    ''' Begun only by GeneraRespaldoRayas on the shared connection and handed to DiasTrabajados from
    ''' there. GeneraListaBancos and GeneraListaMicrosip pass this field along as it stands, so
    ''' before any backup has run in this form instance they pass Nothing.
    ''' </summary>
    Dim Transa As SqlTransaction
    ''' <summary>
    ''' The typed report tables live as long as the form. Each is emptied at the start of the
    ''' function that fills it and then set as the data source of its Crystal report:
    ''' DtrptListaBancos by GeneraListaBancos, DtrptReciboNomina by GeneraListaRECIBOSNOMINA and
    ''' DtrptListaRayas by GeneraListaRayas.
    ''' </summary>
    Dim DtrptListaBancos As New Erp_Data_Set_Nominas.rptListaBancosDataTable
    Dim DtrptReciboNomina As New Erp_Data_Set_Nominas.rptReciboNominaDataTable
    Dim DtrptListaRayas As New Erp_Data_Set_Nominas.rptListaRayasDataTable
    ''' <summary>
    ''' Scratch row shared by the list functions. Each one sets it to a NewRow of its own table,
    ''' fills it from the current reader row, and adds it only when the aguinaldo is above zero; a
    ''' row that is never added is simply replaced on the next NewRow.
    ''' </summary>
    Dim rowTemp As DataRow
    Private Sub ErpNominas_Lista_Rayas_Aguinaldos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first failing step jumps to catch_ and skips the rest. For example, an empty combo
        ' whose SelectedIndex cannot be set to 0 leaves the later combos and the progress bar
        ' untouched.
        On Error GoTo catch_
        Me.DoubleBuffered = True
        ' Formatting runs first so the column alignments are in place before any data arrives.
        Call FormateaGrid()
        Call Erp_Nominas.Rellenar_lista_nominas_departamentos(Me.LstDeptos, "TODOS", "TODOS")
        ' The helper may leave items selected, so the selection is cleared and the form opens with
        ' no department picked; the department clause EstableceSql appends then reflects only what
        ' the user picks.
        Me.LstDeptos.SelectedItems.Clear()
        Me.CboTipoConsulta.SelectedIndex = 0
        Me.CboTipoPago.SelectedIndex = 0
        Me.CboBancoConsulta.SelectedIndex = 0
        ' A full bar marks the idle state; RellenaGrid resets it to 0 while it loads.
        Me.Barra.Value = Me.Barra.Maximum
        Exit Sub
catch_:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar los valores iniciales")
    End Sub

    Private Sub ErpNominas_Lista_Rayas_Aguinaldos_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' The grid takes the height left by the two panels, less a 3-pixel margin. Example: a form
        ' 600 high with a 50 bottom panel and a 120 query panel gives a grid 427 high.
        Me.Grid.Height = Me.Height - Me.Panel_inferior.Height - Me.Panel_consultas.Height - 3
    End Sub

    Private Sub FormateaGrid()
        On Error GoTo catch_
        ' These alignments follow the column order RellenaGrid writes. Columns 0 (id), 3 (tarjeta)
        ' and 7 (department name) are centered, and columns 4 and 5, which both show the
        ' aguinaldo, are right aligned. The grid needs at least eight columns, otherwise the error
        ' goes to catch_.
        Me.Grid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
        Me.Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Me.Grid.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub
catch_:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid )")
    End Sub

    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el grid a microsoft excel", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exportar a Excel") = MsgBoxResult.Yes Then
            ' The wait cursor covers the whole export and is restored once Exporta_a_Excel
            ' returns.
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Me.Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause and is reached through SubMenuPersonalizarVista_Click. It passes this
    ''' form's name, grid name and current column filter to the Erp_Grid_Vistas dialog and shows it
    ''' modally. The grid columns are reapplied only when the dialog leaves
    ''' glb_actualiza_vista_columnas_todos set.
    ''' </summary>
    Private Sub BtnChecarVistaColumnas_Click(sender As Object, e As EventArgs)
        ' Resume Next carries on after any failing line, so the dialog can still open with some of
        ' its fields unset.
        On Error Resume Next
        Erp_Grid_Vistas.TxtFiltroColumnas.Text = CreaFiltroColumnas(Me.Grid)
        Erp_Grid_Vistas.WindowState = FormWindowState.Normal
        Erp_Grid_Vistas.TxtFormularioConsulta.Text = Trim(Me.Name)
        Erp_Grid_Vistas.TxtGridConsulta.Text = Trim(Me.Grid.Name)
        Erp_Grid_Vistas.ShowDialog()
        If glb_actualiza_vista_columnas_todos Then
            Call ChecaColumnas(Me.Grid, Me.Name)
        End If
    End Sub

    Private Sub SubMenuPersonalizarVista_Click(sender As Object, e As EventArgs) Handles SubMenuPersonalizarVista.Click
        Call BtnChecarVistaColumnas_Click(sender, e)
    End Sub

    Private Sub SubMenuExportarTablaAMicrosoftExcel_Click(sender As Object, e As EventArgs) Handles SubMenuExportarTablaAMicrosoftExcel.Click
        ' The menu entry goes through the button handler, so the Yes/No confirmation is asked here
        ' as well.
        Call BtnExportarAExcel_Click(sender, e)
    End Sub

    Private Sub SubMenuSeleccionPorCelda_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionPorCelda.Click
        ' The two selection menu items act as a radio pair: each one sets the grid's selection
        ' mode, checks itself and unchecks the other.
        Me.Grid.SelectionMode = DataGridViewSelectionMode.CellSelect
        Me.SubMenuSeleccionarPorFilaCompleta.Checked = False
        Me.SubMenuSeleccionPorCelda.Checked = True
    End Sub

    Private Sub SubMenuSeleccionarPorFilaCompleta_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionarPorFilaCompleta.Click
        Me.Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.SubMenuSeleccionarPorFilaCompleta.Checked = True
        Me.SubMenuSeleccionPorCelda.Checked = False
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        ' Changed filters reach the grid only through this refresh. The report and layout buttons
        ' run the query again with whatever filters are current when they are pressed.
        Call RellenaGrid()
    End Sub
    ''' <summary>
    ''' Counts the distinct dates on which the employee has rows in nominas_movimientos between the
    ''' two pickers, for the current company, joined to NomEmpleados on the same employee and
    ''' company. Example: rows dated the 2nd (twice) and the 5th give 2. On any error it shows a
    ''' message and returns 0.
    ''' </summary>
    Function DiasTrabajados(ByVal CveEmp As String, ByVal Transa As SqlTransaction) As Integer
        On Error GoTo catch_
        Dim Comando As SqlCommand
        Dim sSql As String = ""
        sSql = sSql & " Select Count(Distinct(fecha)) As dias_trabajados   "
        sSql = sSql & " From  nominas_movimientos nm, NomEmpleados ne "
        sSql = sSql & " Where nm.empleado = ne.empleado                    "
        sSql = sSql & " And   nm.empleado = @empleado         "
        sSql = sSql & " And   nm.fecha >= @fecha_ini "
        sSql = sSql & " And   nm.fecha <= @fecha_fin "
        sSql = sSql & " And   nm.id_empresa = ne.id_empresa"
        sSql = sSql & " And   nm.id_empresa = @id_empresa         "
        Comando = New SqlCommand(sSql, Glb_cnnServer)
        ' SqlClient refuses to run a command on a connection that has a pending local transaction
        ' unless the command carries that transaction. Passing Transa in lets this count run
        ' inside GeneraRespaldoRayas.
        Comando.Transaction = Transa
        Comando.Parameters.AddWithValue("@empleado", Trim(CveEmp))
        ' Supplies @fecha_ini, @fecha_fin and @id_empresa for this statement. The other four
        ' parameters are also sent but are not referenced here.
        Call AgregaParametros(Comando)
        ' The COUNT result is converted implicitly to Integer. GeneraRespaldoRayas skips its
        ' insert whenever this comes back 0, including the 0 set by catch_.
        DiasTrabajados = Comando.ExecuteScalar
        Comando.Dispose()
        Exit Function
catch_:
        DiasTrabajados = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DiasTrabajados )")
    End Function
    ''' <summary>
    ''' Binds all seven parameters EstableceSql might reference, whichever of its optional clauses
    ''' were appended, so the query text and the parameter list never have to agree clause by
    ''' clause. Call it once on each new command. Dates go as yyyy/MM/dd text for the server to
    ''' convert.
    ''' </summary>
    Private Sub AgregaParametros(ByVal Comando As SqlCommand)
        Comando.Parameters.AddWithValue("@fecha_ini", Format$(DpFechaIniConsulta.Value, "yyyy/MM/dd"))
        Comando.Parameters.AddWithValue("@fecha_fin", Format$(DpFechaFinConsulta.Value, "yyyy/MM/dd"))
        Comando.Parameters.AddWithValue("@id_empresa", Trim(glb_Id_Empresa))
        Comando.Parameters.AddWithValue("@tipo_consulta", Trim(Me.CboTipoConsulta.Text))
        ' The name parameter keeps the textbox text as typed for the LIKE pattern, while the id
        ' parameter below is trimmed for an exact match.
        Comando.Parameters.AddWithValue("@filtro_nombre", Me.TxtFiltroEmpleado.Text)
        Comando.Parameters.AddWithValue("@filtro_id", Trim(Me.TxtFiltroEmpleado.Text))
        Comando.Parameters.AddWithValue("@banco", Trim(Me.CboBancoConsulta.Text))
    End Sub
    Private Function EstableceSql() As String
        ' The inner select returns one row per ACTIVE employee linked to the current company
        ' through a Nom_Rel_Emp_Emp row with Estatus 1. It adds department and position names,
        ' payment data and the computed aguinaldo. The outer select keeps only positive aguinaldos
        ' and sorts the result.
        Dim sSql As String = ""
        sSql = "Select * From (  "
        sSql = sSql & " Select   "
        sSql = sSql & " ne.id_empleado,       "
        sSql = sSql & " ne.rfc,            "
        sSql = sSql & " ne.cve_depto ,  "
        sSql = sSql & " ne.tipo ,          "
        sSql = sSql & " ne.estatus,        "
        sSql = sSql & " ne.nombre ,        "
        sSql = sSql & " ne.id_puesto,         "
        ' A missing department or position comes back as SIN_DEPTO or SIN_PUESTO instead of NULL,
        ' so the Trim calls on these reader values receive text.
        sSql = sSql & " Coalesce((Select descripcion From Nom_Departamentos nd where nd.cve_depto = ne.cve_depto),'SIN_DEPTO') nombre_departamento,"
        sSql = sSql & " Coalesce((Select descripcion From Nom_puestos np where np.id_puesto=ne.id_puesto),'SIN_PUESTO') puesto,"
        sSql = sSql & " COALESCE(ne.tipo_pago,'') tipo_pago,      "
        sSql = sSql & " ne.banco,          "
        sSql = sSql & " ne.tarjeta,        "
        sSql = sSql & " ne.cuenta,         "
        sSql = sSql & " COALESCE( ne.clabe,'')clabe,          "
        sSql = sSql & " ne.SueldoReal,         "
        sSql = sSql & " ne.sueldonominal,  "
        ' horasextra, percepciones and deducciones are constant '0' text, so every consumer that
        ' formats them gets 0.00.
        sSql = sSql & " '0' As horasextra, "
        sSql = sSql & " '0' As percepciones,  "
        ' Sums the employee's percepcion rows whose concepto contains AGUINALDO anywhere and whose
        ' dates fall inclusively between the pickers; no matching rows gives 0. Example: 3,000 and
        ' 500 inside the range give 3,500.
        sSql = sSql & " CoalEsce((Select Sum(nmn.percepcion)   "
        sSql = sSql & " From Nom_Percepciones nmn    "
        sSql = sSql & " Where nmn.id_empleado = ne.id_empleado       "
        sSql = sSql & " And concepto Like '%AGUINALDO%'      "
        sSql = sSql & " And fecha    >= @fecha_ini  "
        sSql = sSql & " And   fecha    <= @fecha_fin) ,0) As aguinaldo,  "
        sSql = sSql & " '0' As deducciones                     "
        sSql = sSql & " From Nom_Empleados ne             "
        sSql = sSql & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        sSql = sSql & " and  r.id_empresa = @id_empresa and r.Estatus=1"
        sSql = sSql & " Where ne.estatus       = 'ACTIVO'      "
        If Trim(Me.CboTipoPago.Text) <> "TODOS" Then
            If Trim(Me.CboTipoPago.Text) = "TARJETA" Then
                sSql = sSql & " And RTrim(Len(ne.tarjeta)) >= 1    "
            ElseIf Trim(Me.CboTipoPago.Text) = "BANCO" Then
                ' BANCO, which the Scotiabank layout selects, takes everyone not paid in cash.
                sSql = sSql & " And ne.tipo_pago <> 'EFECTIVO'  "
            Else
                sSql = sSql & " And RTrim(Len(ne.tarjeta))  = 0    "
            End If
        End If
        If Trim(Me.CboTipoConsulta.Text) <> "TODOS" And Len(Trim(Me.CboTipoConsulta.Text)) >= 1 Then
            sSql = sSql & " And ne.tipo = @tipo_consulta  "
        End If
        ' One textbox searches two ways: a name containing the text, or an id equal to it.
        If Trim(Me.TxtFiltroEmpleado.Text) <> "" Then
            sSql = sSql & " And ( ne.nombre Like ('%' + @filtro_nombre + '%')   "
            sSql = sSql & " or ne.id_empleado = @filtro_id)       "
        End If
        If Trim(Me.CboBancoConsulta.Text) <> "" And Trim(Me.CboBancoConsulta.Text) <> "TODOS" And Trim(Me.CboBancoConsulta.Text) <> "TODAS" Then
            sSql = sSql & " And ne.banco = @banco"
        End If
        ' The helper's department clause is spliced inside the derived table, before ")X", so it
        ' can refer to the ne columns.
        sSql = sSql & Crear_filtro_nominas_departamentos(Me.LstDeptos)
        ' aguinaldo is an alias computed in the select list, so it can only be filtered from an
        ' enclosing query. Wrapping the select as X lets this WHERE drop zero totals before the
        ' ORDER BY.
        sSql = sSql & " )X WHERE aguinaldo >0"
        sSql = sSql & " Order By Id_Empleado,nombre           "
        Return sSql
    End Function
    ''' <summary>
    ''' Reloads Grid from the query, one row per employee plus a yellow totals row, and writes the
    ''' row counts to lblActivos, LblListados and the form caption.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo catch_
        Dim Total As Double
        Dim sSql As String = EstableceSql()
        Dim Comando As New SqlCommand(sSql, Glb_cnnServer)
        Call AgregaParametros(Comando)
        ' The reader occupies the shared connection until it is closed after the loop, or at
        ' catch_ when a row fails.
        Dim DtsetBase As SqlDataReader = Comando.ExecuteReader
        ' glb_contador is a shared global that the layout functions also reuse as a folio counter,
        ' so it is reset here before counting.
        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Me.Grid.Rows.Clear()
        Me.Barra.Value = 0
        Dim id As Integer
        Dim ContadorListados As Integer
        Dim TotalListados As Integer
        ' The query already keeps only positive amounts, so the test below passes for every row
        ' read, and id, ContadorListados and glb_contador all end with the same count.
        If DtsetBase.HasRows Then
            Total = 0
            TotalListados = 0
            While DtsetBase.Read
                If DtsetBase.Item("aguinaldo") > 0 Then
                    Me.Grid.Rows.Add(Trim(DtsetBase.Item("id_empleado")), Trim(DtsetBase.Item("nombre")), Trim(DtsetBase.Item("puesto")), Trim(DtsetBase.Item("tarjeta")), FormatNumber(DtsetBase.Item("aguinaldo"), 2), FormatNumber(DtsetBase.Item("aguinaldo"), 2), Trim(DtsetBase.Item("tipo")), Trim(DtsetBase.Item("nombre_departamento")))
                    TotalListados = TotalListados + 1
                    ' The maximum is raised before the value so the value never exceeds it, which
                    ' would throw. Example: value 4 becomes maximum 5, then value 5.
                    Me.Barra.Maximum = Me.Barra.Value + 1
                    Me.Barra.Value = Me.Barra.Value + 1
                    ' Reads the same column as the aguinaldo test above; the reader's name lookup
                    ' falls back to a case-insensitive match.
                    Total = Total + DtsetBase.Item("Aguinaldo")
                    ContadorListados = ContadorListados + 1
                End If
                glb_contador = glb_contador + 1
                id = id + 1
            End While
        End If
        ' The reader is closed as soon as the loop ends, so the shared connection is free before
        ' the remaining UI updates.
        DtsetBase.Close()
        Comando.Dispose()
        lblActivos.Text = id
        LblListados.Text = ContadorListados
        ' The totals row is added even when nothing was found, and then shows 0.00. Its label sits
        ' in the tarjeta column and the sum sits under both amount columns.
        Me.Grid.Rows.Add("", "", "", "TOTALES: ", FormatNumber(Total, 2), FormatNumber(Total, 2))
        Me.Barra.Value = Me.Barra.Maximum
        Me.Text = "(" & Trim(glb_contador) & ") REGISTROS ENCONTRADOS"
        Me.Cursor = Cursors.Default
        ' Paints the last row yellow to mark it as the totals row.
        Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Exit Sub
catch_:
        Me.Cursor = Cursors.Default
        ' DtsetBase is still Nothing when ExecuteReader itself failed, hence the check. The grid
        ' keeps the rows added before the failure, with no totals row.
        If Not DtsetBase Is Nothing AndAlso Not DtsetBase.IsClosed Then DtsetBase.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error (RellenaGrid)")
    End Sub
    ''' <summary>
    ''' Saves one nomRespaldosRayas row per employee in a single transaction. The query runs under
    ''' Transa, the user types a description, and each row gets its days, wage and total computed
    ''' and is inserted when the days are above zero. The transaction commits after the loop; an
    ''' exception inside the Try rolls back every insert and returns False.
    ''' </summary>
    Private Function GeneraRespaldoRayas() As Boolean
        Dim Comando As SqlCommand
        Dim Dtsetbase As SqlDataReader
        Dim sSql As String = EstableceSql()
        Dim Dias As Integer
        Dim PagoHrExtras As Double
        Dim MontoSueldoDiario As Double
        Dim MontoSueldoTotal As Double
        Dim TotalAPagar As Double
        GeneraRespaldoRayas = False
        Dim Descripcion As String
        ' Beginning the transaction before the reader puts the query, each DiasTrabajados count
        ' and every insert on the same transaction.
        Transa = Glb_cnnServer.BeginTransaction
        Comando = New SqlCommand(sSql, Glb_cnnServer)
        Comando.Transaction = Transa
        Call AgregaParametros(Comando)
        Dtsetbase = Comando.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        Dim Otro_cadena As String = " Del : " & Format$(DpFechaIniConsulta.Value, "dd/MM/yyyy") & _
        " Al " & Format$(DpFechaFinConsulta.Value, "dd/MM/yyyy")
        ' The default text names the type and period, and whatever the box returns is stored as
        ' the description of every inserted row.
        Descripcion = InputBox("Escribe una Breve Descripcion del Respaldo", "Descripcion Respaldo", "RESPALDO TIPO : " & Me.CboTipoConsulta.Text & ", Periodo : " & Trim(Otro_cadena))
        Me.Cursor = Cursors.WaitCursor
        Try
            If Dtsetbase.HasRows Then
                While Dtsetbase.Read
                    sSql = ""
                    sSql = sSql & " Insert into       "
                    sSql = sSql & " nomRespaldosRayas ("
                    sSql = sSql & " descripcion,      "
                    sSql = sSql & " fechaini,         "
                    sSql = sSql & " fechafin,         "
                    sSql = sSql & " tipo,             "
                    sSql = sSql & " depto,            "
                    sSql = sSql & " subdepto,         "
                    sSql = sSql & " descripciondepto, "
                    sSql = sSql & " cve_empleado,     "
                    sSql = sSql & " nombre,           "
                    sSql = sSql & " encargado,        "
                    sSql = sSql & " diast,            "
                    sSql = sSql & " cvesdi,           "
                    sSql = sSql & " sueldo,           "
                    sSql = sSql & " horasextra,       "
                    sSql = sSql & " pagohoras,        "
                    sSql = sSql & " percepciones,     "
                    sSql = sSql & " deducciones,      "
                    sSql = sSql & " totalapagar,      "
                    sSql = sSql & " fum,              "
                    sSql = sSql & " id_usuario)       "
                    ' Receives Transa because the connection now has a pending transaction.
                    Dias = DiasTrabajados(Trim(Dtsetbase!empleado), Transa)
                    ' Example: 6 days at a cvesdi of 400 give a sueldo of 2,400.
                    MontoSueldoTotal = (Dias) * Dtsetbase!cvesdi
                    ' Set only while it is still 0, so the first row's cvesdi / 8 is kept for
                    ' every later row. Example: 400 / 8 = 50 per hour, and 2 horasextra then pay
                    ' 100.
                    If MontoSueldoDiario = 0 Then MontoSueldoDiario = Dtsetbase!cvesdi / 8
                    PagoHrExtras = MontoSueldoDiario * Dtsetbase!horasextra
                    ' Continuing the example: 2,400 + 100 + percepciones − deducciones.
                    TotalAPagar = MontoSueldoTotal + PagoHrExtras + Dtsetbase!percepciones - Dtsetbase!deducciones
                    sSql = sSql & " Values  (                              "
                    sSql = sSql & "@descripcion,            "
                    sSql = sSql & "@fechaini,"
                    sSql = sSql & "@fechafin,"
                    sSql = sSql & "@tipo,   "
                    sSql = sSql & "@depto,     "
                    sSql = sSql & "@subdepto,  "
                    sSql = sSql & "@descripciondepto, "
                    sSql = sSql & "@cve_empleado,         "
                    sSql = sSql & "@nombre,           "
                    sSql = sSql & "@encargado,           "
                    sSql = sSql & "@diast,                  "
                    sSql = sSql & "@cvesdi,           "
                    sSql = sSql & "@sueldo,                 "
                    sSql = sSql & "@horasextra,       "
                    sSql = sSql & "@pagohoras,            "
                    sSql = sSql & "@percepciones,     "
                    sSql = sSql & "@deducciones,      "
                    sSql = sSql & "@totalapagar,            "
                    sSql = sSql & "@fum,"
                    sSql = sSql & "@id_usuario)                   "
                    Dim Comando1 As SqlCommand
                    Comando1 = New SqlCommand(sSql, Glb_cnnServer)
                    Comando1.Transaction = Transa
                    Comando1.Parameters.AddWithValue("@descripcion", Trim(Descripcion))
                    Comando1.Parameters.AddWithValue("@fechaini", Format$(DpFechaIniConsulta.Value, "yyyy/MM/dd"))
                    Comando1.Parameters.AddWithValue("@fechafin", Format$(DpFechaFinConsulta.Value, "yyyy/MM/dd"))
                    Comando1.Parameters.AddWithValue("@tipo", Trim(Me.CboTipoConsulta.Text))
                    Comando1.Parameters.AddWithValue("@depto", Trim(Dtsetbase!departamento))
                    Comando1.Parameters.AddWithValue("@subdepto", Trim(Dtsetbase!subdepartamento))
                    Comando1.Parameters.AddWithValue("@descripciondepto", Trim(Dtsetbase!descripciondepto))
                    Comando1.Parameters.AddWithValue("@cve_empleado", Trim(Dtsetbase!empleado))
                    Comando1.Parameters.AddWithValue("@nombre", Trim(Dtsetbase!nombre))
                    Comando1.Parameters.AddWithValue("@encargado", Trim(Dtsetbase!puesto))
                    Comando1.Parameters.AddWithValue("@diast", Trim(Dias))
                    Comando1.Parameters.AddWithValue("@cvesdi", Trim(Dtsetbase!cvesdi))
                    Comando1.Parameters.AddWithValue("@sueldo", CStr(MontoSueldoTotal))
                    Comando1.Parameters.AddWithValue("@horasextra", Trim(Dtsetbase!horasextra))
                    Comando1.Parameters.AddWithValue("@pagohoras", Trim(PagoHrExtras))
                    Comando1.Parameters.AddWithValue("@percepciones", Trim(Dtsetbase!percepciones))
                    Comando1.Parameters.AddWithValue("@deducciones", Trim(Dtsetbase!deducciones))
                    Comando1.Parameters.AddWithValue("@totalapagar", CStr(TotalAPagar))
                    Comando1.Parameters.AddWithValue("@fum", Format$(Date.Now, "yyyy/MM/dd HH:mm"))
                    Comando1.Parameters.AddWithValue("@id_usuario", Trim(glb_Id_Usuario))
                    ' The insert runs only for employees with at least one day of movements,
                    ' although its command is built for every row.
                    If Dias > 0 Then
                        Comando1.ExecuteNonQuery()
                    End If
                End While
                Me.Cursor = Cursors.Default
                ' The reader is closed before Commit, because the connection cannot complete the
                ' transaction while a reader is open on it.
                Dtsetbase.Close()
                Comando.Dispose()
                GeneraRespaldoRayas = True
                Transa.Commit()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            GeneraRespaldoRayas = False
            ' Rolls back every insert made so far in this run.
            Transa.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error (Generar Respaldo)")
        End Try
    End Function
    ''' <summary>
    ''' Fills DtrptListaRayas for the summary report. sueldo and totalapagar both hold the formatted
    ''' aguinaldo, and cvesdi holds SueldoReal. diast and pagohoras come from locals left at 0, and
    ''' horasextra, percepciones and deducciones come from the query's '0' columns, so all of those
    ''' print as 0 or 0.00.
    ''' </summary>
    Private Function GeneraListaRayas() As Boolean
        On Error GoTo catch_
        Dim Comando As SqlCommand
        Dim Dtsetbase As SqlDataReader
        Dim sSql As String = EstableceSql()
        Dim Dias As Integer
        Dim PagoHrExtras As Double
        Dim HrsExtras As Double
        Dim MontoSueldoTotal As Double
        Dim MontoSueldoDiario As Double
        GeneraListaRayas = False
        Comando = New SqlCommand(sSql, Glb_cnnServer)
        Call AgregaParametros(Comando)
        Dtsetbase = Comando.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        DtrptListaRayas.Rows.Clear()
        ' With no rows, the reader is closed and the function returns False, so the caller opens
        ' no report; the table has already been emptied.
        If Dtsetbase.HasRows = False Then
            Dtsetbase.Close()
            Dtsetbase = Nothing
            Comando = Nothing
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        Do While Dtsetbase.Read
            rowTemp = DtrptListaRayas.NewRow
            Dim TotalAPagar As Double = Dtsetbase!aguinaldo
            Dim AguinaldoTotal As Double = Dtsetbase!aguinaldo
            rowTemp!depto = Trim(Dtsetbase!cve_depto)
            rowTemp!tipo = Trim(Dtsetbase!tipo)
            rowTemp!encargado = Trim(Dtsetbase!puesto)
            rowTemp!descripciondepto = Trim(Dtsetbase!nombre_departamento)
            rowTemp!cve_empleado = Trim(Dtsetbase!id_empleado)
            rowTemp!nombre = Trim(Dtsetbase!nombre)
            rowTemp!diast = Trim(Dias)
            rowTemp!cvesdi = Trim(Dtsetbase!SueldoReal)
            rowTemp!sueldo = FormatNumber(AguinaldoTotal, 2)
            rowTemp!horasextra = FormatNumber(Dtsetbase!horasextra, 2)
            rowTemp!pagohoras = FormatNumber(PagoHrExtras, 2)
            rowTemp!percepciones = FormatNumber(Dtsetbase!percepciones, 2)
            rowTemp!deducciones = FormatNumber(Dtsetbase!deducciones, 2)
            rowTemp!totalapagar = FormatNumber(TotalAPagar, 2)
            ' The test follows the filling of rowTemp, so a non-positive row is built but never
            ' added.
            If Dtsetbase!aguinaldo > 0 Then
                DtrptListaRayas.Rows.Add(rowTemp)
            End If
        Loop
        Dtsetbase.Close()
        Comando.Dispose()
        GeneraListaRayas = True
        Me.Cursor = Cursors.Default
        Exit Function
catch_:
        GeneraListaRayas = False
        Me.Cursor = Cursors.Default
        If Not Dtsetbase Is Nothing AndAlso Not Dtsetbase.IsClosed Then Dtsetbase.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraListaRayas )")
    End Function
    ''' <summary>
    ''' Fills DtrptListaBancos for the bank report. Each row gets a card flag, a bank label taken
    ''' from the card prefix, and a zero sueldo, with percepciones and total both set to the
    ''' aguinaldo. The function returns True only when the query returned rows.
    ''' </summary>
    Private Function GeneraListaBancos() As Boolean
        On Error GoTo catch_
        Dim Comando As SqlCommand
        Dim Dtsetbase As SqlDataReader
        Dim sSql As String = EstableceSql()
        Dim Dias As Double
        Dim Sueldo As Double
        Dim TotalApagar As Double
        GeneraListaBancos = False
        Comando = New SqlCommand(sSql, Glb_cnnServer)
        Call AgregaParametros(Comando)
        Dtsetbase = Comando.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        DtrptListaBancos.Rows.Clear()
        If Dtsetbase.HasRows Then
            Dim TotalPercepciones As Double = 0
            TotalApagar = 0
            Dim tienetarjeta As String
            Dim banco As String
            While Dtsetbase.Read
                rowTemp = DtrptListaBancos.NewRow
                ' Passes Transa as it currently stands, and the count is not written into the row.
                Dias = DiasTrabajados(Trim(Dtsetbase!id_empleado), Transa)
                TotalPercepciones = Dtsetbase!aguinaldo
                TotalApagar = Dtsetbase!aguinaldo
                ' Any non-blank tarjeta counts as CON TARJETA, otherwise SIN TARJETA.
                If Len(Trim(Dtsetbase!tarjeta)) >= 1 Then
                    tienetarjeta = "CON TARJETA"
                Else
                    tienetarjeta = "SIN TARJETA"
                End If
                rowTemp!tienetarjeta = Trim(tienetarjeta)
                ' The first letter of the trimmed tarjeta picks the bank label: B, I, H and N each
                ' map to their own label, and anything else, including an empty tarjeta, gives SIN
                ' BANCO. Example: a tarjeta starting with B gets the B label.
                Select Case Mid(Trim(Dtsetbase!tarjeta), 1, 1)
                    Case "B"
                        banco = "BANCOMER"
                    Case "I"
                        banco = "INVERLAT"
                    Case "H"
                        banco = "HSBC"
                    Case "N"
                        banco = "BANAMEX"
                    Case Else
                        banco = "SIN BANCO"
                End Select
                rowTemp!banco = Trim(banco)
                rowTemp!cve_empleado = Trim(Dtsetbase!id_empleado)
                rowTemp!nombre = Trim(Dtsetbase!nombre)
                rowTemp!tipo = Trim(Dtsetbase!tipo)
                rowTemp!tarjeta = Trim(Dtsetbase!tarjeta)
                ' sueldo is fixed at 0.00 here; only the aguinaldo fills the money columns.
                rowTemp!sueldo = FormatNumber(0, 2)
                rowTemp!percepciones = FormatNumber(TotalPercepciones, 2)
                rowTemp!totalapagar = FormatNumber(TotalApagar, 2)
                rowTemp!depto = Trim(Dtsetbase!cve_depto)
                rowTemp!descripciondepto = Trim(Dtsetbase!nombre_departamento)
                If TotalPercepciones > 0 Then
                    DtrptListaBancos.Rows.Add(rowTemp)
                End If
            End While
            GeneraListaBancos = True
        End If
        Me.Cursor = Cursors.Default
        Dtsetbase.Close()
        Comando.Dispose()
        Exit Function
catch_:
        GeneraListaBancos = False
        Me.Cursor = Cursors.Default
        If Not Dtsetbase Is Nothing AndAlso Not Dtsetbase.IsClosed Then Dtsetbase.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraListaBancos )")
    End Function
    ''' <summary>
    ''' Fills the Bancomer layout form's grid with one row per positive aguinaldo, each with a
    ''' folio, a 10-digit account and the amount, followed by a yellow total row. It stops at the
    ''' first employee whose account is not exactly 10 digits.
    ''' </summary>
    Private Function GeneraLAYOUTNOMINABANCOMER() As Boolean
        On Error GoTo catch_
        Dim Comando As SqlCommand
        Dim Dtsetbase As SqlDataReader
        Dim sSql As String = EstableceSql()
        Dim TarjetaTemp As String
        Dim cadena_folio As String
        Dim ImportedeNomina As Double
        GeneraLAYOUTNOMINABANCOMER = False
        Comando = New SqlCommand(sSql, Glb_cnnServer)
        Call AgregaParametros(Comando)
        Dtsetbase = Comando.ExecuteReader
        ' glb_contador serves as the folio counter starting at 1. It is incremented only for added
        ' rows, so the folios run 1, 2, 3 without gaps.
        glb_contador = 1
        Me.Cursor = Cursors.WaitCursor
        ImportedeNomina = 0
        ErpNominas_Layout_Bancomer.Grid.Rows.Clear()
        If Dtsetbase.HasRows Then
            While Dtsetbase.Read
                ' The prefix comes from FormatoNumFolio given the number of digits in the counter,
                ' and the counter itself follows.
                cadena_folio = FormatoNumFolio(Len(Trim(glb_contador))) & Trim(glb_contador)
                ' Removes "B-", then every remaining B, then every hyphen. Example:
                ' "B-12345-67890" becomes "1234567890", 10 characters, which is accepted; "B-123"
                ' becomes "123", which is rejected.
                TarjetaTemp = Replace(Dtsetbase!tarjeta, "B-", "")
                TarjetaTemp = Replace(TarjetaTemp, "B", "")
                TarjetaTemp = Replace(TarjetaTemp, "-", "")
                If Dtsetbase!aguinaldo > 0 Then
                    ' Any length other than 10 aborts the whole layout: the reader is closed and
                    ' False is returned. The layout grid keeps the rows added so far and gets no
                    ' total row.
                    If Len(Trim(TarjetaTemp)) <> 10 Then
                        Me.Cursor = Cursors.Default
                        MsgBox("El empleado : " & Trim(Dtsetbase!Nombre & ", tiene asignado " & Chr(13) & "un numero de cuenta invalido, verifica cuenta de empleado"), MsgBoxStyle.Critical, "Numero de cuenta de empleado incorrecta")
                        Dtsetbase.Close()
                        Comando.Dispose()
                        Exit Function
                    Else
                        ' Apart from id, folio, account, amount and name, the columns are fixed
                        ' values: 16 spaces, "99", "001" and "001".
                        ErpNominas_Layout_Bancomer.Grid.Rows.Add(Dtsetbase!id_empleado, cadena_folio, "                ", "99", Trim(TarjetaTemp), FormatNumber(Dtsetbase!aguinaldo, 2), Dtsetbase!nombre, "001", "001")
                        glb_contador = glb_contador + 1
                        ImportedeNomina = ImportedeNomina + Dtsetbase!aguinaldo
                    End If
                End If
            End While
            ' The total row fills only the amount column and is painted yellow.
            ErpNominas_Layout_Bancomer.Grid.Rows.Add("", "", "", "", "", FormatNumber(ImportedeNomina, 2))
            ErpNominas_Layout_Bancomer.Grid.Rows(ErpNominas_Layout_Bancomer.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
            GeneraLAYOUTNOMINABANCOMER = True
        End If
        Me.Cursor = Cursors.Default
        Dtsetbase.Close()
        Comando.Dispose()
        Exit Function
catch_:
        GeneraLAYOUTNOMINABANCOMER = False
        Me.Cursor = Cursors.Default
        If Not Dtsetbase Is Nothing AndAlso Not Dtsetbase.IsClosed Then Dtsetbase.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraLAYOUTNOMINABANCOMER )")
    End Function
    ''' <summary>
    ''' Fills DtrptReciboNomina with one receipt per positive aguinaldo. Each receipt holds the
    ''' employee, department, end date, the amount, and the amount in words followed by its cents
    ''' over 100.
    ''' </summary>
    Private Function GeneraListaRECIBOSNOMINA() As Boolean
        On Error GoTo catch_
        Dim Comando As SqlCommand
        Dim Dtsetbase As SqlDataReader
        Dim sSql As String = EstableceSql()
        GeneraListaRECIBOSNOMINA = False
        Comando = New SqlCommand(sSql, Glb_cnnServer)
        Call AgregaParametros(Comando)
        Dtsetbase = Comando.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        DtrptReciboNomina.Rows.Clear()
        If Dtsetbase.HasRows Then
            While Dtsetbase.Read
                rowTemp = DtrptReciboNomina.NewRow
                Dim liquido As Double = Dtsetbase!aguinaldo
                Dim liquidoletra As Double = Dtsetbase!aguinaldo
                ' Keeps only the cents, rounded to two places by FormatNumber. Example: 1,234.56
                ' leaves 0.56.
                Dim cantidadletra As Double = FormatNumber(liquido - Fix(liquido), 2)
                rowTemp!cve_Empleado = Trim(Dtsetbase!id_empleado)
                rowTemp!depto = Trim(Dtsetbase!cve_depto)
                rowTemp!nombre = Trim(Dtsetbase!nombre)
                ' Every receipt is dated with the end-date picker.
                rowTemp!fecha = Format$(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                rowTemp!cantidad = FormatNumber(liquido, 2)
                ' The whole pesos come from NumeroToLetra(1234) in the example, followed by "
                ' PESOS ", and the cents text "0.56" loses its "0." to print as 56/100.
                rowTemp!cantidad_letra = "' Es la Cantidad de : " & NumeroToLetra(CLng(Fix(liquido))) & " PESOS " & Replace(Format(cantidadletra, "0.00"), "0.", "") & "/100') "
                If Dtsetbase!aguinaldo > 0 Then
                    DtrptReciboNomina.Rows.Add(rowTemp)
                End If
            End While
            GeneraListaRECIBOSNOMINA = True
        End If
        Me.Cursor = Cursors.Default
        Dtsetbase.Close()
        Comando.Dispose()
        Exit Function
catch_:
        GeneraListaRECIBOSNOMINA = False
        Me.Cursor = Cursors.Default
        If Not Dtsetbase Is Nothing AndAlso Not Dtsetbase.IsClosed Then Dtsetbase.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraListaRECIBOSNOMINA )")
    End Function
    ''' <summary>
    ''' For each row it computes days, wage, overtime and total and assembles an insert into
    ''' rptListaRayasMicrosip. It returns True once the loop over the rows finishes.
    ''' </summary>
    Private Function GeneraListaMicrosip() As Boolean
        On Error GoTo catch_
        Dim Comando As SqlCommand
        Dim Dtsetbase As SqlDataReader
        Dim sSql As String = EstableceSql()
        Dim Dias As Integer
        Dim PagoHrExtras As Double
        Dim HrsExtras As Double
        Dim MontoSueldoTotal As Double
        Dim MontoSueldoDiario As Double
        GeneraListaMicrosip = False
        Comando = New SqlCommand(sSql, Glb_cnnServer)
        Call AgregaParametros(Comando)
        Dtsetbase = Comando.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        If Dtsetbase.HasRows Then
            While Dtsetbase.Read
                sSql = ""
                sSql = sSql & " Insert into  "
                sSql = sSql & " rptListaRayasMicrosip("
                sSql = sSql & " cve_empleado,"
                sSql = sSql & " nombre,      "
                sSql = sSql & " depto,       "
                sSql = sSql & " descripcionDepto,     "
                sSql = sSql & " tipo,        "
                sSql = sSql & " encargado,   "
                sSql = sSql & " tarjeta,     "
                sSql = sSql & " diasT,       "
                sSql = sSql & " cveSdi,      "
                sSql = sSql & " sueldonominal,        "
                sSql = sSql & " sueldo,      "
                sSql = sSql & " horasextra,  "
                sSql = sSql & " pagohoras,   "
                sSql = sSql & " percepciones,"
                sSql = sSql & " deducciones, "
                sSql = sSql & " totalapagar) "
                Dias = DiasTrabajados(Trim(Dtsetbase!empleado), Transa)
                ' Wage = days × cvesdi + vacaciones − deducciones. Example: 5 × 300 + 200 − 100 =
                ' 1,600.
                MontoSueldoTotal = ((Dias * Dtsetbase!cvesdi) + Dtsetbase!vacaciones) - Dtsetbase!deducciones
                ' Like the backup, the hourly rate is taken once, from the first row: 300 / 8 =
                ' 37.5, so 2 horasextra give 75.
                If MontoSueldoDiario = 0 Then MontoSueldoDiario = (Dtsetbase!cvesdi) / 8
                HrsExtras = MontoSueldoDiario * Dtsetbase!horasextra
                ' Continuing the example: percepciones 500 less vacaciones 200, plus 75, gives
                ' 375, and the total is 1,600 + 375 = 1,975.
                PagoHrExtras = (Dtsetbase!percepciones - Dtsetbase!vacaciones) + HrsExtras
                Dim total As Double = MontoSueldoTotal + PagoHrExtras
                sSql = sSql & " Values  (         "
                ' Values match the column list by position, so HrsExtras lands in pagohoras and
                ' PagoHrExtras in percepciones.
                sSql = sSql & "'" & Trim(Dtsetbase!empleado) & "',         "
                sSql = sSql & "'" & Trim(Dtsetbase!nombre) & "',           "
                sSql = sSql & "'" & Trim(Dtsetbase!depto) & "',            "
                sSql = sSql & "'" & Trim(Dtsetbase!descripciondepto) & "', "
                sSql = sSql & "'" & Trim(Dtsetbase!tipo) & "',             "
                sSql = sSql & "'" & Trim(Dtsetbase!puesto) & "',           "
                sSql = sSql & "'" & Trim(Dtsetbase!tarjeta) & "',          "
                sSql = sSql & "'" & Trim(Dias) & "',                  "
                sSql = sSql & "'" & Trim(Dtsetbase!cvesdi) & "',           "
                sSql = sSql & "'" & Trim(Dtsetbase!sueldonominal) & "',    "
                sSql = sSql & "'" & MontoSueldoTotal & "',                 "
                sSql = sSql & "'" & Trim(Dtsetbase!horasextra) & "',       "
                sSql = sSql & "'" & Trim(HrsExtras) & "',            "
                sSql = sSql & "'" & PagoHrExtras & "',      "
                sSql = sSql & "'" & Trim(Dtsetbase!deducciones) & "',      "
                sSql = sSql & "'" & total & "')            "
            End While
            GeneraListaMicrosip = True
        End If
        Me.Cursor = Cursors.Default
        Dtsetbase.Close()
        Comando.Dispose()
        Exit Function
catch_:
        GeneraListaMicrosip = False
        Me.Cursor = Cursors.Default
        If Not Dtsetbase Is Nothing AndAlso Not Dtsetbase.IsClosed Then Dtsetbase.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraListaMicrosip )")
    End Function
    ''' <summary>
    ''' Has no Handles clause. Unlike the other report buttons, it reuses whatever report object
    ''' glb_objeto_reporte already holds and sets no data source of its own here.
    ''' </summary>
    Private Sub BtnRes_Click(sender As Object, e As EventArgs)
        If MsgBox("Deseas generar el reporte de rayas resumido por departamento ? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Generar reporte de AGUINALDOS por departamento") = MsgBoxResult.Yes Then
            If GeneraListaRayas() = True Then
                Dim cadena As String = " Del : " & Format$(DpFechaIniConsulta.Value, "dd/MM/yyyy") & _
              " Al " & Format$(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim cadena_que_quiero As String = "PERIODO SEMANAL : " & Trim(cadena)
                '-----------------------------------------------
                '          GENERA EL REPORTE DE CRISTAL
                '-----------------------------------------------
                glb_nombre_reporte_crystal = "rptListaRayasRes.rpt"
                Dim Visor As New Erp_Visor_Reportes
                ' Single quotes are stripped from the department filter text, because the formula
                ' value is itself a quoted literal and an inner quote would end it early.
                glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(Me.LstDeptos), "'", "") & "'"
                glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.Refresh()
                Visor.Visor.ReportSource = glb_objeto_reporte
                Visor.Text = "Reporte de rayas por departamento"
                Visor.WindowState = FormWindowState.Maximized
                Visor.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause; it closes this form.
    ''' </summary>
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the receipts, then opens rptReciboNominaFijos.rpt over DtrptReciboNomina in a
    ''' maximized viewer. Nothing opens when GeneraListaRECIBOSNOMINA returns False.
    ''' </summary>
    Private Sub BtnReciboNomina_Click(sender As Object, e As EventArgs) Handles BtnReciboNomina.Click
        If MsgBox("Deseas generar el recibo de PAGO DE AGUINALDOS ? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Generar Recibo de AGUINALDO") = MsgBoxResult.Yes Then
            If GeneraListaRECIBOSNOMINA() = True Then
                '
                Dim cadena As String = " Del : " & Format$(Me.DpFechaIniConsulta.Value, "dd/MM/yyyy") & _
               " Al " & Format$(Me.DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim cadena_que_quiero As String = "PAGO DE AGUINALDO  : " & Trim(cadena)
                '
                '-----------------------------------------------
                '          GENERA EL REPORTE DE CRISTAL
                '-----------------------------------------------
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                glb_nombre_reporte_crystal = "rptReciboNominaFijos.rpt"
                Dim Visor As New Erp_Visor_Reportes
                Dim Cadena_label As String = "REPORTE DE PAGO DE AGUINALDOS : " & Trim(cadena) & ",  TIPO : " & Trim(Me.CboTipoConsulta.Text)
                ' The report file is loaded first; setting its data source and formula fields
                ' needs the loaded report definition.
                glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptReciboNomina)
                ' Concepto names the year of the end-date picker, quoted as a string literal.
                glb_objeto_reporte.DataDefinition.FormulaFields("Concepto").Text = "'" & "Pago de aguinaldo correspondiente al año : " & Year(Me.DpFechaFinConsulta.Value) & "'"
                glb_objeto_reporte.Refresh()
                Visor.Visor.ReportSource = glb_objeto_reporte
                Visor.Text = "REPORTE DE AGUINALDOS"
                Visor.WindowState = FormWindowState.Maximized
                Visor.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds DtrptListaRayas, then opens rptListaRayasRES.rpt over it with the period, type and
    ''' department filter shown as formula text.
    ''' </summary>
    Private Sub BtnResumenNomina_Click(sender As Object, e As EventArgs) Handles BtnResumenNomina.Click
        If MsgBox("Deseas Generar el RESUMEN DE AGUINALDOS POR DEPARTAMENTO ? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "GENERAR RESUMEN DE AGUINALDOS") = MsgBoxResult.Yes Then
            If GeneraListaRayas() = True Then
                '
                Dim cadena As String = " DEL : " & Format$(Me.DpFechaIniConsulta.Value, "dd/MM/yyyy") & _
               " AL " & Format$(Me.DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim cadena_que_quiero As String = "PAGO DE AGUINALDOS : " & cadena
                '-----------------------------------------------
                ' GENERA EL OBJETO DEL REPORTE DE CRISTAL
                '-----------------------------------------------
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                glb_nombre_reporte_crystal = "rptListaRayasRES.rpt"
                Dim Visor As New Erp_Visor_Reportes
                Dim Cadena_label As String = "REPORTE DE AGUINALDOS PERIODO " & Trim(cadena) & ",  TIPO : " & Trim(Me.CboTipoConsulta.Text) & ""
                '
                glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaRayas)
                '
                glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & Cadena_label & "'"
                glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(Me.LstDeptos), "'", "") & "'"
                glb_objeto_reporte.Refresh()
                Visor.Visor.ReportSource = glb_objeto_reporte
                Visor.Text = "RESUMEN DE AGUINALDOS POR DEPARTAMENTO"
                Visor.WindowState = FormWindowState.Maximized
                Visor.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Forces TARJETA before the layout query runs, because EstableceSql reads this combo at that
    ''' point and TARJETA keeps only employees who have a card number. Declining the prompt cancels
    ''' the whole layout.
    ''' </summary>
    Private Sub BtnGenLayoutBancomer_Click(sender As Object, e As EventArgs) Handles BtnGenLayoutBancomer.Click
        If Trim(Me.CboTipoPago.Text) <> "TARJETA" Then
            If MsgBox("Para generar LAYOUT de pago Nomina via IMPORTACION" & Chr(13) & _
                      "BANCOMER es necesario seleccionar la opcion de tipo" & Chr(13) & _
                      "de pago por TARJETA, deseas modificar la opcion a" & Chr(13) & _
                      "pago por TARJETA para continuar generando el layout?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Forma de pago incorrecta para generar el layout de BANCOMER") = MsgBoxResult.Yes Then
                Me.CboTipoPago.Text = "TARJETA"
            Else
                Exit Sub
            End If
        End If
        If MsgBox("Deseas generar el LAYOUT DE NOMINA PARA BANCOMER ? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Generar LAYOUT DE NOMINA PARA BANCOMER") = MsgBoxResult.Yes Then
            ' The layout form is shown only on True. After an invalid account it stays hidden,
            ' although its grid has already been changed.
            If GeneraLAYOUTNOMINABANCOMER() = True Then
                ErpNominas_Layout_Bancomer.WindowState = FormWindowState.Maximized
                ErpNominas_Layout_Bancomer.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds DtrptListaBancos, then opens rptListaAguinaldos.rpt over it with the period, type and
    ''' department filter as formula text.
    ''' </summary>
    Private Sub BtnReporteBancos_Click(sender As Object, e As EventArgs) Handles BtnReporteBancos.Click
        If MsgBox("Deseas generar el reporte de BANCOS PARA AGUINALDOS por departamento ? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Generar Reporte de BANCOS PARA AGUINALDOS") = MsgBoxResult.Yes Then
            If GeneraListaBancos() Then
                '
                Dim cadena As String = " Del : " & Format$(Me.DpFechaIniConsulta.Value, "dd/MM/yyyy") & _
              " Al " & Format$(Me.DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim cadena_que_quiero As String = "AGUINALDOS PERIODO : " & Trim(cadena)
                '
                '-----------------------------------------------
                '          GENERA EL REPORTE DE CRISTAL
                '-----------------------------------------------
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                glb_nombre_reporte_crystal = "rptListaAguinaldos.rpt"
                Dim Visor As New Erp_Visor_Reportes
                Dim Cadena_label As String = "REPORTE DE AGUINALDOS : " & Trim(cadena) & ",  TIPO : " & Trim(Me.CboTipoConsulta.Text) & ""
                glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaBancos)
                glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & Cadena_label & "'"
                glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(Me.LstDeptos), "'", "") & "'"
                glb_objeto_reporte.Refresh()
                Visor.Visor.ReportSource = glb_objeto_reporte
                Visor.Text = "Reporte de BANCOS PARA AGUINALDOS por departamento ( REPORTE AGUINALDOS )"
                Visor.WindowState = FormWindowState.Maximized
                Visor.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Forces BANCO so that EstableceSql drops employees paid in EFECTIVO before the Scotiabank
    ''' layout is built; declining cancels.
    ''' </summary>
    Private Sub BtnGenLayoutScotia_Click(sender As Object, e As EventArgs) Handles BtnGenLayoutScotia.Click
        If Trim(Me.CboTipoPago.Text) <> "BANCO" Then
            If MsgBox("Para generar LAYOUT nomina via IMPORTACION SCOTIABANK" & Chr(13) & _
                       "es necesario seleccionar la opcion de tipo de pago en BANCO" & Chr(13) & _
                      "deseas modificar la opcion pago por TARJETA para continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Forma de pago incorrecta para generar LAYOUT") = MsgBoxResult.Yes Then
                Me.CboTipoPago.Text = "BANCO"
            Else
                Exit Sub
            End If
        End If
        If MsgBox("Deseas generar el LAYOUT DE LA NOMINA PARA SCOTIA BANK? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Generar LAYOUT DE NOMINA PARA SCOTIA BANK") = MsgBoxResult.Yes Then
            If GeneraLAYOUTNOMINASCOTIABANK() = True Then
                '
                ErpNominas_Layout_Scotiabank.WindowState = FormWindowState.Maximized
                ErpNominas_Layout_Scotiabank.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the Scotiabank layout form's grid with one row per positive aguinaldo. tipo_pago
    ''' decides which account field is used and what length it must have. The whole run aborts at
    ''' the first account of the wrong length, and the sum goes to TxtImportePagos and to a yellow
    ''' last row.
    ''' </summary>
    Private Function GeneraLAYOUTNOMINASCOTIABANK() As Boolean
        On Error GoTo catch_
        Dim Comando As SqlCommand
        Dim Dtsetbase As SqlDataReader
        Dim sSql As String = EstableceSql()
        Dim cadena_cuenta As String = ""
        Dim cadena_banco As String = ""
        Dim cadena_tipo As String = ""
        Dim nombre_empleado_seleccionado As String = ""
        Dim longitud_cuenta As Integer = 0
        GeneraLAYOUTNOMINASCOTIABANK = False
        Comando = New SqlCommand(sSql, Glb_cnnServer)
        Call AgregaParametros(Comando)
        Dtsetbase = Comando.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        ' The total is kept as Decimal so the sum of money amounts adds up exactly.
        Dim ImportedeNomina As Decimal
        glb_contador = 1
        ErpNominas_Layout_Scotiabank.Grid.Rows.Clear()
        If Dtsetbase.HasRows Then
            While Dtsetbase.Read
                If Dtsetbase!aguinaldo > 0 Then
                    ' tipo_pago arrives coalesced to '' so Trim and UCase always get text. A blank
                    ' or unknown value falls to Case Else and is handled like CUENTA.
                    Select Case Trim(UCase(Dtsetbase!tipo_pago))
                        Case "CUENTA"
                            cadena_cuenta = Trim(Dtsetbase!cuenta)
                            longitud_cuenta = 11
                            cadena_tipo = "1-Cuenta de CHEQUES"
                            cadena_banco = "044-Scotiabank Inverlat"
                        Case "TARJETA"
                            cadena_cuenta = Trim(Dtsetbase!tarjeta)
                            longitud_cuenta = 16
                            cadena_tipo = "3-Tarjeta de DEBITO"
                            cadena_banco = "044-Scotiabank Inverlat"
                        Case "CLABE"
                            cadena_cuenta = Trim(Dtsetbase!clabe)
                            longitud_cuenta = 18
                            cadena_tipo = "9-Cuenta de Cheques CLABE"
                            ' For CLABE, the bank label comes from the helper, given the first
                            ' three digits of the CLABE.
                            cadena_banco = Funcion_nombre_banco_cuenta_clabe(Mid(Trim(Dtsetbase!clabe), 1, 3))
                        Case Else
                            cadena_cuenta = Trim(Dtsetbase!cuenta)
                            longitud_cuenta = 11
                            cadena_tipo = "1-Cuenta de CHEQUES"
                            cadena_banco = "044-Scotiabank Inverlat"
                    End Select
                    ' Required lengths are 11 for cuenta, 16 for tarjeta and 18 for clabe; a
                    ' 15-digit tarjeta, for example, is rejected. The reader is closed before the
                    ' message box so the connection is not held while the box is open.
                    If Len(Trim(cadena_cuenta)) <> longitud_cuenta Then
                        nombre_empleado_seleccionado = Trim(Dtsetbase!Nombre)
                        Dtsetbase.Close()
                        Comando.Dispose()
                        MsgBox("El empleado con el nombre : " & Trim(nombre_empleado_seleccionado) & Chr(13) & _
                               "tiene asignado un numero de cuenta invalido en base al" & Chr(13) & _
                               "tipo de pago seleccionado para el empleado : " & Chr(13) & _
                               "Verifica que la informacion del tipo de cuenta y pago" & Chr(13) & _
                               "( CUENTA = 11 Pos, TARJETA = 16 Pos, CLABE = 18 Pos).", MsgBoxStyle.Critical, "Numero de cuenta incorrecto en base al tipo de pago")
                        Me.Cursor = Cursors.Default
                        Exit Function
                    Else
                        ' The sequence column is the counter padded with zeros to 16 characters,
                        ' so 7 becomes "0000000000000007". The remaining columns are fixed codes
                        ' or blank fillers of set widths.
                        ErpNominas_Layout_Scotiabank.Grid.Rows.Add("EE", _
                                                    "DA", "04-Abono en cuenta", FormatNumber(Dtsetbase!aguinaldo, 2), "01-Nomina", Trim(Dtsetbase!id_empleado), _
                                                     Trim(Dtsetbase!rfc), Dtsetbase!Nombre, (glb_contador.ToString).PadLeft(16, "0"c), "00000", "00000", Trim(cadena_cuenta), _
                                                     "00000", (Space(40)), Trim(cadena_tipo), (Space(1)), "00000", "044-ScotiaBank Inverlat", Trim(cadena_banco), _
                                                     "001", "PAGO DE NOMINA", (Space(20)), (Space(20)), (Space(20)), "000", "0", "000", "00000000", "00000", "00000", _
                                                     (Space(16)), (Space(6)))
                        ImportedeNomina = ImportedeNomina + Dtsetbase!aguinaldo
                        glb_contador = glb_contador + 1
                    End If
                End If
            End While
            ErpNominas_Layout_Scotiabank.TxtImportePagos.Text = FormatNumber(ImportedeNomina, 2)
            ErpNominas_Layout_Scotiabank.Grid.Rows.Add("", "", "", FormatNumber(ImportedeNomina, 2))
            ErpNominas_Layout_Scotiabank.Grid.Rows(ErpNominas_Layout_Scotiabank.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
            GeneraLAYOUTNOMINASCOTIABANK = True
        End If
        Me.Cursor = Cursors.Default
        Dtsetbase.Close()
        Comando.Dispose()
        Exit Function
catch_:
        Me.Cursor = Cursors.Default
        If Not Dtsetbase Is Nothing AndAlso Not Dtsetbase.IsClosed Then Dtsetbase.Close()
        GeneraLAYOUTNOMINASCOTIABANK = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraLAYOUTNOMINASCOTIABANK )")
    End Function
End Class
