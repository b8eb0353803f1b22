' Builds and shows a payroll listing of active employees for the current company over the date
' range picked on the form. On load the grid is styled, the filter combos get their defaults and
' the department list is filled. The refresh button then runs RellenaGrid, which asks EstableceSql
' for the query text plus a list of SQL parameters, executes it and adds one grid row per
' employee, with a yellow totals row at the end. Each row combines worked days counted from
' movement records, the daily SueldoReal, and the summed perceptions, deductions and pension
' discounts. DiasTrabajados runs the same worked-days count for a single employee inside a
' transaction the caller supplies.
Partial Public Class ErpNominas_Lista_Rayas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Styles the grid by column name, so each of the eight names must exist in Grid. A name that
    ''' is not there raises an error, which is shown in a message box and stops the rest of the
    ''' styling. Code columns are centred and money columns are right-aligned.
    ''' </summary>
    Private Sub FormateaGrid()

        On Error GoTo Error_Renamed

        Grid.Columns("ColEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDiasTrab").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSalDia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSueldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColPercepciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColDeducciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColDepto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Row colours set later in RellenaGrid override this default background, while the
        ' selection colours still apply to those rows.
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black

        Exit Sub

Error_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid )")
    End Sub

    ''' <summary>
    ''' Initialises the form. Because the handler jumps out on the first failure, one failing step
    ''' leaves every later step undone and only a message is shown. Setting SelectedIndex on an
    ''' empty combo is one such failure.
    ''' </summary>
    Private Sub ErpNominas_Lista_Rayas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Error_Renamed

        ' Double buffering reduces flicker when the grid repaints.
        Me.DoubleBuffered = True

        'Formatear Grid
        FormateaGrid()

        'Cargar columnas del grid
        ChecaColumnas(Grid, Me.Name)

        If Trim(CboPeriodoNominaConsulta.Text) = "" Then
            CboPeriodoNominaConsulta.Text = "TODOS"
        End If

        Call pubRellenarCboSucursales(CmbId_SucursalConsulta, True, Glb_TipoSucursales_RH)

        ' The first branch is selected only when the fill produced at least one item, because
        ' SelectedIndex = 0 on an empty combo raises an error that would abort the rest of the
        ' load.
        If CmbId_SucursalConsulta.Items.Count >= 1 Then

            CmbId_SucursalConsulta.SelectedIndex = 0

        End If

        Call Rellenar_lista_nominas_departamentos(LstDeptos, "TODOS", "TODOS")

        ' Leaves the department list with nothing selected after it is filled.
        LstDeptos.SelectedItems.Clear()

        ' Each of these combos needs at least one item, or the load stops here. EstableceSql later
        ' reads their Text.
        CboTipoConsulta.SelectedIndex = 0
        CboTipoPago.SelectedIndex = 0
        CboBancoConsulta.SelectedIndex = 0

        'Cargar Combo Orden
        CboOrdenConsulta.SelectedIndex = 0

        ' Shows the progress bar as complete once loading has finished.
        Barra.Value = Barra.Maximum
        Exit Sub

Error_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar valores iniciales")
    End Sub

    ''' <summary>
    ''' Keeps the grid filling the space between the top filter frame and the bottom panel, minus 3
    ''' pixels. Any error while resizing is ignored, so resizing never shows a message.
    ''' </summary>
    Private Sub ErpNominas_Lista_Rayas_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        Grid.Height = (Me.Height - FrameConsultas.Height) - Panel_inferior.Height - 3
    End Sub

    ''' <summary>
    ''' Rebuilds the whole listing from the current filter values; nothing is kept from the previous
    ''' click.
    ''' </summary>
    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click
        Call RellenaGrid()
    End Sub

    ''' <summary>
    ''' Counts the distinct movement dates for one employee in the form's date range, limited to
    ''' employees linked to the current company with status 1. It runs on the caller's transaction.
    ''' On any error it returns 0 and shows a message, so a zero can mean either no movements or a
    ''' failure.
    ''' </summary>
    Function DiasTrabajados(ByVal Var_Cve_Empleado As String, ByVal Transa As SqlClient.SqlTransaction) As Integer
        On Error GoTo Error_Renamed

        Dim Sql As String
        Dim cmd As SqlClient.SqlCommand

        Sql = ""
        Sql = Sql & " Select Count(Distinct(fecha)) As dias_trabajados       "
        Sql = Sql & " From Nom_Empleados ne  "
        Sql = Sql & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        Sql = Sql & " and  r.id_empresa = @id_empresa and r.Estatus=1"
        Sql = Sql & " Inner Join  Nom_Movimientos nm  on nm.id_empleado = ne.id_empleado and nm.id_empresa = ne.id_empresa "
        Sql = Sql & " Where  "
        Sql = Sql & " nm.id_empleado = @id_empleado  "
        ' The start is formatted at 00:00 and the end at 23:59, so movements at any time on both
        ' boundary days are counted.
        Sql = Sql & " And    nm.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd 00:00") & "'"
        Sql = Sql & " And    nm.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd 23:59") & "'"

        cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer(), Transa)
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@id_empleado", Trim(Var_Cve_Empleado))
        ' Count always returns one row, so the scalar is 0 when the employee has no movements in
        ' range.
        DiasTrabajados = cmd.ExecuteScalar
        cmd.Dispose()

        Exit Function

Error_Renamed:
        DiasTrabajados = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DiasTrabajados )")
    End Function

    ''' <summary>
    ''' Returns the listing query as text and, as a side effect, appends every parameter it
    ''' references to Parametros. The caller must attach that same list to the command, so each
    ''' placeholder added here needs its matching parameter in the same branch. Date bounds are
    ''' written into the text, not passed as parameters.
    ''' </summary>
    Private Function EstableceSql(ByVal Parametros As List(Of SqlClient.SqlParameter)) As String

        Dim Sql As String

        Sql = " Select          "
        Sql = Sql & " ne.id_empleado,   "
        Sql = Sql & " r.id_empresa, "
        Sql = Sql & " ne.id_sucursal,"
        Sql = Sql & " coalesce(ne.rfc,'')rfc ,       "

        'Calculamos los dias trabajados
        Sql = Sql & " Coalesce((Select Count(Distinct(fecha)) As dias_trabajados       "
        ' Worked days (DT) are the distinct movement dates in range for the employee and company.
        ' The active-link check used in DiasTrabajados comes here from the outer join on
        ' Nom_Rel_Emp_Emp.
        Sql = Sql & " From   Nom_Movimientos nm  "
        Sql = Sql & " Where  nm.id_empleado = ne.id_empleado                       "
        Sql = Sql & " And    nm.id_empresa = r.id_empresa"
        Sql = Sql & " And    nm.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd 00:00") & "'"
        Sql = Sql & " And    nm.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd 23:59") & "' ),0) as DT,"

        Sql = Sql & " ne.id_puesto,"
        Sql = Sql & " Coalesce((Select descripcion From Nom_Puestos np where np.id_puesto=ne.id_puesto),'SIN_PUESTO') Puesto,"

        Sql = Sql & " ne.cve_depto,"
        Sql = Sql & " Coalesce(nd.descripcion ,'SIN_DEPTO') nombre_departamento,"

        Sql = Sql & " ne.cve_deptoGasto,"
        Sql = Sql & " Coalesce((Select descripcion From nom_deptogastos ndg where ndg.cve_depto=ne.cve_deptogasto),'SIN_DEPTOGASTO') nombre_departamentogasto,"

        Sql = Sql & " ne.tipo,       "
        Sql = Sql & " ne.estatus,    "
        Sql = Sql & " ne.nombre ,    "
        Sql = Sql & " coalesce(ne.tipo_pago,'') tipo_pago,  "
        Sql = Sql & " coalesce(ne.banco,'') banco,      "
        Sql = Sql & " coalesce(ne.tarjeta,'') tarjeta,    "
        Sql = Sql & " coalesce(ne.cuenta,'') cuenta,     "
        Sql = Sql & " coalesce(ne.clabe,'') clabe,      "
        Sql = Sql & " ne.SueldoReal,     "

        ' Perceptions exclude AGUINALDO and GRATIFICACION. Gratificaciones are summed separately
        ' below and added back in RellenaGrid, so aguinaldo is the only concept left out of the
        ' pay. These sums compare fecha with date-only bounds, unlike the worked-days count.
        Sql = Sql & " (Select CoalEsce(Sum(percepcion),0) "
        Sql = Sql & " From   Nom_Percepciones np      "
        Sql = Sql & " Where  np.id_empleado = ne.id_empleado    "
        Sql = Sql & " And    np.id_empresa = r.id_empresa "
        Sql = Sql & " And    np.concepto not in ( 'AGUINALDO' ,'GRATIFICACION')  "
        Sql = Sql & " And    np.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") & "'  "
        Sql = Sql & " And    np.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "') as percepciones,    "

        Sql = Sql & " (Select CoalEsce(Sum(percepcion),0) "
        Sql = Sql & " From   Nom_Percepciones np      "
        Sql = Sql & " Where  np.id_empleado = ne.id_empleado    "
        Sql = Sql & " And    np.id_empresa = r.id_empresa "
        Sql = Sql & " And    np.concepto = 'GRATIFICACION'"
        Sql = Sql & " And    np.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") & "'  "
        Sql = Sql & " And    np.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "') as gratificaciones, "

        Sql = Sql & " (Select CoalEsce(Sum(percepcion),0) "
        Sql = Sql & " From   Nom_Percepciones np"
        Sql = Sql & " Where  np.id_empleado = ne.id_empleado"
        Sql = Sql & " And    np.id_empresa = r.id_empresa "
        Sql = Sql & " And    np.concepto = 'VACACIONES'   "
        Sql = Sql & " And    np.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") & "'  "
        Sql = Sql & " And    np.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "') as vacaciones,      "

        Sql = Sql & " (Select CoalEsce(Sum(percepcion),0) "
        Sql = Sql & " From   Nom_Percepciones np      "
        Sql = Sql & " Where  np.id_empleado = ne.id_empleado    "
        Sql = Sql & " And    np.id_empresa = r.id_empresa"
        Sql = Sql & " And    np.concepto = 'PRIMA VACACIONAL'    "
        Sql = Sql & " And    np.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") & "'  "
        Sql = Sql & " And    np.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "') as prima_vacacional, "

        ' Inside these two subqueries the alias nd names Nom_Deducciones, which hides the outer nd
        ' for Nom_Departamentos. Pension discounts are kept out of deducciones and returned as
        ' pension, so the deductions column excludes them while the net total subtracts both.
        Sql = Sql & " (Select CoalEsce(Sum(deduccion),0)  "
        Sql = Sql & " From   Nom_Deducciones nd       "
        Sql = Sql & " Where  nd.id_empleado= ne.id_empleado"
        Sql = Sql & " And    nd.id_empresa = r.id_empresa "
        Sql = Sql & " And    nd.concepto <> 'DESCUENTO POR PENSION'          "
        Sql = Sql & " And    nd.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") & "'  "
        Sql = Sql & " And    nd.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "') as deducciones,      "

        Sql = Sql & " (Select CoalEsce(Sum(deduccion),0)  "
        Sql = Sql & " From   Nom_Deducciones nd       "
        Sql = Sql & " Where  nd.id_empleado  = ne.id_empleado   "
        Sql = Sql & " And    nd.id_empresa = r.id_empresa "
        Sql = Sql & " And    nd.concepto  = 'DESCUENTO POR PENSION'    "
        Sql = Sql & " And    nd.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") & "'  "
        Sql = Sql & " And    nd.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "') as pension           "

        Sql = Sql & " From Nom_Empleados ne     "
        Sql = Sql & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        Sql = Sql & " and  r.id_empresa = @id_empresa and r.Estatus=1"
        ' The company parameter is added on every call, because this join clause is part of every
        ' version of the query.
        Parametros.Add(New SqlClient.SqlParameter("@id_empresa", Trim(Glb_Id_Empresa)))
        ' Inner join: only employees whose cve_depto has a row in Nom_Departamentos are listed.
        Sql = Sql & " Inner Join Nom_Departamentos nd on ne.cve_depto = nd.cve_depto"
        ' EstatusOpe is trimmed and upper-cased, so ACTIVO matches whatever its case or
        ' surrounding spaces.
        Sql = Sql & " Where TRIM(UPPER(ne.EstatusOpe))  = 'ACTIVO' "

        If Trim(CmbId_SucursalConsulta.Text) <> "" And _
           Trim(CmbId_SucursalConsulta.Text) <> "TODOS" And _
           Trim(CmbId_SucursalConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And ne.id_sucursal = @id_sucursal"
            Parametros.Add(New SqlClient.SqlParameter("@id_sucursal", Trim(CmbId_SucursalConsulta.Text)))
        End If

        ' The period filter tests the department's payment frequency, not a field of the employee.
        If Trim(CboPeriodoNominaConsulta.Text) <> "" And
            Trim(CboPeriodoNominaConsulta.Text) <> "TODOS" And
            Trim(CboPeriodoNominaConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And nd.frecuencia_pago = @frecuencia_pago"
            Parametros.Add(New SqlClient.SqlParameter("@frecuencia_pago", Trim(CboPeriodoNominaConsulta.Text)))
        End If

        If Trim(CboTipoPago.Text) <> "TODOS" Then
            If Trim(CboTipoPago.Text) = "BANCO" Then
                Sql = Sql & " And ne.tipo_pago <> 'EFECTIVO'  "
            Else
                Sql = Sql & " And ne.tipo_pago = 'EFECTIVO'   "
            End If
        End If

        If Trim(CboTipoConsulta.Text) <> "TODOS" And Len(Trim(CboTipoConsulta.Text)) >= 1 Then
            Sql = Sql & " And ne.tipo = @tipo  "
            Parametros.Add(New SqlClient.SqlParameter("@tipo", Trim(CboTipoConsulta.Text)))
        End If

        If Trim(TxtFiltroEmpleado.Text) <> "" Then
            ' The name is matched as a substring. Any % or _ the user types still acts as a LIKE
            ' wildcard, because it travels inside the parameter value.
            Sql = Sql & " And  ne.nombre like '%' + @nombre + '%' "
            Parametros.Add(New SqlClient.SqlParameter("@nombre", Trim(TxtFiltroEmpleado.Text)))
        End If

        If Trim(CboBancoConsulta.Text) <> "" And
           Trim(CboBancoConsulta.Text) <> "TODOS" And
           Trim(CboBancoConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And ne.banco = @banco"
            Parametros.Add(New SqlClient.SqlParameter("@banco", Trim(CboBancoConsulta.Text)))
        End If

        ' The department text is appended as is after the other conditions, so it must be empty or
        ' begin with its own connector.
        Sql = Sql & Crear_filtro_nominas_departamentos(LstDeptos)

        ' Every plain column in the select list appears here. A new non-aggregated column must be
        ' added to this list too, or the query fails.
        Sql = Sql & " Group By         r.id_empresa,     ne.id_sucursal,    "
        Sql = Sql & " ne.id_empleado,  ne.rfc,            ne.cve_depto, nd.descripcion ,  ne.cve_DeptoGasto,     "
        Sql = Sql & " ne.tipo,         ne.estatus,        ne.nombre,         ne.id_puesto,              "

        Sql = Sql & " ne.tipo_pago,    ne.banco,          ne.tarjeta,        ne.cuenta,              "
        Sql = Sql & " ne.clabe,        ne.SueldoReal    "

        ' EMPLEADO sorts by employee id, and any other choice sorts by name.
        If Trim(CboOrdenConsulta.Text) = "EMPLEADO" Then
            Sql = Sql & " Order By     ne.id_empleado,       ne.nombre          "
        Else
            Sql = Sql & " Order By     ne.nombre,         ne.id_empleado        "
        End If

        EstableceSql = Sql

    End Function

    ''' <summary>
    ''' Runs the listing query and fills the grid, keeping running totals for the footer row.
    ''' Example: SueldoReal 300, DT 5, percepciones 200, gratificaciones 100, deducciones 150 and
    ''' pension 50 give 300 + 1500 - 150 - 50 = 1600 in the net column.
    ''' </summary>
    Private Sub RellenaGrid()

        On Error GoTo Error_Renamed

        Dim Sql As String
        Dim Rs As SqlClient.SqlDataReader
        Dim Cmp As SqlClient.SqlCommand
        Dim Parametros As New List(Of SqlClient.SqlParameter)
        Dim Var_DiasTrabajados As Integer, Var_Total_Dias_Trabajados As Integer
        Dim Var_SalDiario As Decimal
        Dim Var_Total As Decimal
        Dim Var_Sueldo As Decimal, Var_Sueldo_Totales As Decimal
        Dim Var_Percepciones_Totales As Decimal
        Dim Var_Deducciones_Totales As Decimal
        Dim Var_Pension_Totales As Decimal
        Dim Var_Total_Empleados As Integer
        Dim Var_Total_Empleados_Listados As Integer

        Sql = EstableceSql(Parametros)

        Me.Cursor = Cursors.WaitCursor

        ' The parameters collected by EstableceSql are attached here. A placeholder without its
        ' parameter makes ExecuteReader fail, and the handler below shows the error.
        Cmp = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmp.Parameters.AddRange(Parametros.ToArray())
        Rs = Cmp.ExecuteReader
        glb_contador = 0

        ' Removes the old rows, including the previous totals row, before the new ones are added.
        Grid.Rows.Clear()
        Barra.Value = 0

        If Rs.HasRows = True Then

            Var_Total_Dias_Trabajados = 0
            Var_Sueldo_Totales = 0
            Var_Percepciones_Totales = 0
            Var_Deducciones_Totales = 0
            Var_Total = 0

            Do While Rs.Read

                Var_Total_Empleados = Var_Total_Empleados + 1

                Var_SalDiario = Math.Round(IIf(Var_SalDiario = 0, Rs("SueldoReal") / 8, Var_SalDiario), 2)

                Var_DiasTrabajados = Rs("DT")

                ' Net pay per row is perceptions plus gratificaciones plus days times SueldoReal,
                ' minus deductions and pension, rounded to 2 decimals.
                Var_Sueldo = Math.Round(((Rs("percepciones") + Rs("gratificaciones")) + (Var_DiasTrabajados * Rs("SueldoReal"))) - Rs("deducciones") - Rs("pension"), 2)

                Var_Total_Dias_Trabajados = Var_Total_Dias_Trabajados + Var_DiasTrabajados

                Var_Sueldo_Totales = Var_Sueldo_Totales + (Var_DiasTrabajados * Rs("SueldoReal"))

                Var_Percepciones_Totales = Var_Percepciones_Totales + (Rs("percepciones") + Rs("gratificaciones"))

                Var_Deducciones_Totales = Var_Deducciones_Totales + Rs("deducciones")

                Var_Pension_Totales = Var_Pension_Totales + Rs("pension")

                ' The grand total adds the unrounded per-row amounts, so it can differ by cents
                ' from the sum of the displayed row values.
                Var_Total = Var_Total + (((Rs("percepciones") + Rs("gratificaciones")) + (Var_DiasTrabajados * Rs("SueldoReal"))) - Rs("deducciones") - Rs("pension"))

                ' Values are added by position, so their order must match the grid's column order.
                ' The literals Asist, Percep and Deducc fill three text columns.
                Grid.Rows.Add(Trim(Rs("id_empleado")), Trim(Rs("nombre")), Trim(Rs("nombre_departamento")), Trim(Rs("nombre_departamentoGasto")), Trim(Rs("puesto")), _
                    Var_DiasTrabajados, FormatNumber(Rs("SueldoReal"), 2), _
                   FormatNumber(Var_DiasTrabajados * Rs("SueldoReal"), 2), FormatNumber(Rs("percepciones") + Rs("gratificaciones"), 2), FormatNumber(Rs("deducciones"), 2), FormatNumber(Var_Sueldo, 2), _
                   "Asist", "Percep", "Deducc", _
                   Trim(Rs("tipo")), Trim(Rs("tipo_pago")), _
                   Trim(Rs("banco")), Trim(Rs("estatus")), Trim(Rs("id_empresa")), Trim(Rs("id_sucursal")))

                ' Rows with no net pay or no worked days are flagged in pink.
                If Var_Sueldo <= 0 Or Var_DiasTrabajados = 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If

                ' A row is also flagged when earned wages are below the non-pension deductions.
                ' For example, 2 days at 300 = 600 against 650 in deductions turns the row pink.
                If (Var_DiasTrabajados * Rs("SueldoReal")) < Rs("deducciones") Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If

                ' Maximum is raised before Value, which keeps Value within range; a ProgressBar
                ' throws when Value exceeds Maximum.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

                Var_Total_Empleados_Listados = Var_Total_Empleados_Listados + 1
                glb_contador = glb_contador + 1

            Loop

        End If

        ' Closes the reader before the footer is built, so the connection is free once the rows
        ' are in.
        Rs.Close()
        Cmp.Dispose()

        Barra.Value = Barra.Maximum

        Call Crear_filtro_nominas_departamentos(LstDeptos)

        'Si hay registros
        '--------------------------------------------------------------------------------------
        LblActivos.Text = Var_Total_Empleados
        LblListados.Text = Var_Total_Empleados_Listados

        'Totales
        Grid.Rows.Add("", "", "", "TOTALES:", "", Var_Total_Dias_Trabajados, "", _
                      FormatNumber(Var_Sueldo_Totales, 2), _
                      FormatNumber(Var_Percepciones_Totales, 2), _
                      FormatNumber(Var_Deducciones_Totales, 2), FormatNumber(Var_Total, 2), _
                      "", "", "", "", "", "", "")

        ' The title shows the number of employee rows, not counting the totals row.
        Me.Text = "(" & Trim(glb_contador) & ") LISTA DE RAYAS"

        Me.Cursor = Cursors.Default

        'Totales
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Exit Sub

Error_Renamed:
        ' Closes the reader and disposes the command only if they were created, so a failure
        ' before ExecuteReader causes no second error here. The cursor is reset before the message
        ' is shown.
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        If Cmp IsNot Nothing Then Cmp.Dispose()
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGrid )")
    End Sub

End Class
