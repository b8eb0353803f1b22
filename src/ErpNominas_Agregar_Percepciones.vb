''' <summary>
''' Registers earnings rows in Nom_Percepciones for one employee and date, and lists existing rows
''' in a grid filtered by date range, branch, employee, type, department and concept. On load the
''' grid is formatted and filled, the employee panel is primed and the combo boxes are populated, in
''' that order. Adding a row goes through CmdAceptarPercepciones_Click, which checks the employee,
''' the amount, the vacation days and the department's daily limit (ChecaLimiteDisponible minus
''' ChecaLimiteUsado) before Inserta_nominas_percepciones writes the row and it is appended to the
''' grid. Employee details travel through shared globals such as glb_empleado,
''' glb_departamento_empleado and glb_estatus_empleado, which this form reads right after calling
''' Traer_datos_nominas_empleado or showing Erp_Sel_Empleado. Double-clicking a grid row deletes the
''' matching record and reloads the grid.
''' </summary>
Public Class ErpNominas_Agregar_Percepciones
    '** Grid de percepciones
    Private Sub FormateaGrid()
        ' Columns are looked up by name, so a missing column raises an error that jumps to L0 and
        ' skips every formatting step after it.
        On Error GoTo L0
        GridPercepciones.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridPercepciones.Columns("ColEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridPercepciones.Columns("ColPercepcion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridPercepciones.Columns("ColDeptoPercepciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridPercepciones.Columns("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridPercepciones.Columns("ColDiasPercepciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridPercepciones.Columns("ColSueldoPercepciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Row template styles only apply to rows created afterwards, which is why Load runs this
        ' before RellenaGridPercepciones fills the grid.
        GridPercepciones.RowTemplate.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular)
        GridPercepciones.RowTemplate.DefaultCellStyle.SelectionBackColor = Color.Khaki
        GridPercepciones.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error al formatear grid")
    End Sub
#Region "evento_de form"
    Private Sub ErpNominas_Agregar_Percepciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        ' The order below matters: the grid must be styled before it is filled, and the combos are
        ' filled last.
        Me.DoubleBuffered = True
        'Formatos al grid
        FormateaGrid()
        Me.Opacity = 0.95
        RellenaGridPercepciones()
        ' When the code box does not match an employee with an active relation to the current
        ' company, the lost-focus handler is run; on an empty code it exits at once, otherwise it
        ' tries the lookup and may open the search dialog.
        If ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  And  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoPercepciones.Text) & "' ", Nothing) <= 0 Then
            TxtCodEmpleadoPercepciones_LostFocus(sender, e)
            TxtImportePercepciones.Focus()
        End If
        MuestraCbos()
        ' After loading, the progress bar is shown as complete whatever RellenaGridPercepciones
        ' left it at.
        Barra.Value = Barra.Maximum
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Ocurrio un error al cargar los valores iniciales")
    End Sub
    Private Sub ErpNominas_Agregar_Percepciones_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
    End Sub
#End Region
#Region "procedimientos_funciones"
    ''' <summary>
    ''' Fills the branch, department, type and concept lists used by the query panel and the concept
    ''' list used when adding; the type and consult-concept combos are set to index 0 with no item
    ''' check, so they must already hold items.
    ''' </summary>
    Public Sub MuestraCbos()
        pubRellenarCboSucursales(CmbId_SucursalConsulta, True, New String() {})
        ' Guarded because an empty branch list would make SelectedIndex = 0 throw.
        If CmbId_SucursalConsulta.Items.Count >= 1 Then CmbId_SucursalConsulta.SelectedIndex = 0
        Rellenar_lista_nominas_departamentos(LstDeptos, "TODOS", "TODOS")
        CboTipoConsulta.SelectedIndex = 0
        ' Both concept lists come from Nom_Conceptos rows of tipo PERCEPCION ordered by orden; the
        ' two calls differ only in the fourth argument.
        Rellenar_lista_tabla_valor(CmbConcepto, "Nom_Conceptos", "concepto", False, "ACTIVO", "tipo = 'PERCEPCION' ", "asc", 250, "", False, "orden")
        Rellenar_lista_tabla_valor(CboConceptoConsulta, "Nom_Conceptos", "concepto", True, "ACTIVO", "tipo = 'PERCEPCION'", "asc", 250, "", False, "orden")
        If CmbConcepto.Items.Count >= 1 Then
            ' Tries to preselect GRATIFICACION; on a drop-down list combo without that item the
            ' text stays blank, and the next check then falls back to the first item.
            CmbConcepto.Text = "GRATIFICACION"
            If Trim(CmbConcepto.Text) = "" Then
                CmbConcepto.SelectedIndex = 0
            End If
        End If
        CboConceptoConsulta.SelectedIndex = 0
    End Sub
#End Region
#Region "funcionalidad_del_panel_superiror"
    ''' <summary>
    ''' Fills name, status and department for the typed code; when the lookup leaves no employee
    ''' type and the code is not an active employee of the current company, it hides the vacation
    ''' boxes and opens the search dialog instead.
    ''' </summary>
    Private Sub TxtCodEmpleadoPercepciones_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodEmpleadoPercepciones.LostFocus
        On Error GoTo L0
        'Si el campo viene vacio, ni hago nada
        If Trim(TxtCodEmpleadoPercepciones.Text) = "" Then Exit Sub
        'Rellenamos las cajas del nombre del empleado, su depto, estatus, etc.
        TxtNombreEmpleadoPercepciones.Text = Traer_datos_nominas_empleado((Trim(TxtCodEmpleadoPercepciones.Text)), True)
        ' These globals are read right after Traer_datos_nominas_empleado, which this form relies
        ' on to have set them for the typed code.
        TxtEstatusPercepciones.Text = Trim(glb_estatus_empleado)
        TxtDepartamentoPercepciones.Text = Trim(glb_departamento_empleado)
        ' The department name is read separately from Nom_Departamentos by its key, so an unknown
        ' key gives whatever DameValorTabla returns for no match.
        TxtNombreDepartamentoPercepciones.Text = DameValorTabla("Nom_Departamentos", "cve_depto = '" & Trim(glb_departamento_empleado) & "'", "descripcion", Nothing)
        ' All three conditions must hold: empty employee type, a non-blank code, and an existence
        ' result other than 1 for an active employee of the current company.
        If Len(glb_tipo_empleado) <= 0 And Len(TxtCodEmpleadoPercepciones.Text) >= 1 _
            And ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  And  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoPercepciones.Text) & "' ", Nothing) <> 1 Then
            TxtDias.Items.Clear()
            TxtDias.Items.Add("0")
            TxtDias.Text = "0"
            TxtDias.Visible = False

            TxtDiasPagPercepciones.Visible = False
            TxtDiasTomPercepciones.Visible = False
            TxtDiasRestPercepciones.Visible = False
            TxtDiasRestPercepciones.Visible = False
            TxtDiasPagPercepciones.Text = "0"
            TxtDiasTomPercepciones.Text = "0"
            TxtDiasRestPercepciones.Text = "0"

            ' After the search dialog sets the code, the handler calls itself once the code
            ' resolves; in that nested call the existence result is 1, so the <> 1 test fails and
            ' the recursion stops at one level.
            CmdBuscaEmpleadoPercepciones_Click(sender, e)
            If ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  And  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoPercepciones.Text) & "' ", Nothing) = 1 Then
                TxtCodEmpleadoPercepciones_LostFocus(sender, e)
            End If
        End If
        ' Focus moves to the movement date whether or not the search dialog was shown.
        DpFechaIniPercepciones.Focus()
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error al cargar los datos del empleado")
    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click
        RellenaGridPercepciones()
    End Sub
    ''' <summary>
    ''' Clears the employee details, the shared employee globals and the vacation day fields, and
    ''' hides the days and salary inputs; the employee code, concept and observations are left as
    ''' they were.
    ''' </summary>
    Private Sub ResetPercepciones()
        TxtNombreEmpleadoPercepciones.Text = ""
        TxtDepartamentoPercepciones.Text = ""
        TxtNombreDepartamentoPercepciones.Text = ""
        glb_departamento_empleado = ""
        glb_estatus_empleado = ""
        glb_puesto_empleado = ""
        ' Days, salary and amount go back to 0 so the day checks in CmdAceptarPercepciones_Click
        ' compare 0 with 0 for the next non-vacation movement.
        TxtDiasPercepciones.Text = "0"
        TxtSalarioPercepciones.Text = "0"
        TxtImportePercepciones.Text = "0"
        LblDias.Visible = False
        LblSalario.Visible = False
        TxtDiasPercepciones.Visible = False
        TxtSalarioPercepciones.Visible = False
        '** Controles facultativos, por definir mas adelante
        TxtDias.Items.Clear()
        TxtDias.Items.Add("0")
        TxtDias.Text = "0"
        TxtDias.Visible = False
        TxtDiasPagPercepciones.Visible = False
        TxtDiasTomPercepciones.Visible = False
        TxtDiasRestPercepciones.Visible = False
        TxtDiasPagPercepciones.Text = "0"
        TxtDiasTomPercepciones.Text = "0"
        TxtDiasRestPercepciones.Text = "0"
        lblDPPercepciones.Visible = False
        LblDRPercepciones.Visible = False
        LblDTPercepciones.Visible = False
    End Sub
    ''' <summary>
    ''' Cancels the entry by clearing the panel and returning focus to the employee code for the
    ''' next movement.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelarPercepciones.Click
        ResetPercepciones()
        TxtCodEmpleadoPercepciones.Focus()
    End Sub

    Private Sub TxtCodEmpleado_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodEmpleadoPercepciones.GotFocus
        pubResalta(TxtCodEmpleadoPercepciones)
    End Sub

    ''' <summary>
    ''' Validations run in this order and each one stops the add: active employee of the current
    ''' company, positive amount, vacation days remaining, requested days within remaining days,
    ''' then the department's daily limit.
    ''' </summary>
    Private Sub CmdAceptarPercepciones_Click(sender As Object, e As EventArgs) Handles cmdAceptarPercepciones.Click
        If ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  And  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoPercepciones.Text) & "' ", Nothing) <= 0 Then
            MsgBox("La clave del empleado no existe en la base de datos", vbInformation, "Empleado no existe")
            Exit Sub
        End If
        ' CDbl parses the amount text, so a formatted value such as 1,250.00 from the
        ' recalculation handlers reads back as a number.
        If CDbl(TxtImportePercepciones.Text) <= 0 Then
            MsgBox("El importe no puede ser menor o igual a 0", vbInformation, "Importe Incorrecto")
            Exit Sub
        End If
        ' For VACACIONES the remaining-days box must be above zero; it comes from the selected
        ' vacation period, and on failure the whole panel is reset.
        If UCase(Trim(CmbConcepto.Text)) = "VACACIONES" And Valor_Int(TxtDiasRestPercepciones.Text) <= 0 Then
            MsgBox("El movimiento que deseas agregar no esta permitido, debido" & vbCr &
                   "a que el empleado no tiene dias disponibles, en el periodo" & vbCr &
                   "seleccionado, verifica que el periodo sea correcto o debes" &
                   vbCr & "asignar un nuevo periodo vacacional al empleado ", vbInformation, "Sin dias disponibles en el periodo vacacional")
            ResetPercepciones()
            TxtCodEmpleadoPercepciones.Focus()
            Exit Sub
        End If
        ' Example: 5 requested days with 3 remaining gives sobretiempo 2 and the message below;
        ' for other concepts both boxes hold 0, so 0 > 0 is false and this check passes.
        Dim sobretiempo As Integer = CInt(TxtDiasPercepciones.Text) - CInt(TxtDiasRestPercepciones.Text)
        If CInt(TxtDiasPercepciones.Text) > CInt(TxtDiasRestPercepciones.Text) Then
            MsgBox("El movimiento que deseas agregar no esta permitido," & vbCr &
               "debido a que el empleado no tiene dias vacacionales restantes" & vbCr &
               "suficientes para cubrir los dias a agregar, para continuar" & vbCr &
               "verifica los periodos vacacionales abiertos del empleado." & vbCr &
               "___________________" & vbCr &
               "Dias restantes    :  " & CInt(TxtDiasRestPercepciones.Text) & vbCr &
               "Dias solicitados  :  " & CInt(TxtDiasPercepciones.Text) & vbCr &
               "Te excedes por   :  " & sobretiempo & " dias ", vbInformation, "Excedes de dias permitidos")
            ResetPercepciones()
            TxtCodEmpleadoPercepciones.Focus()
            Exit Sub
        End If
        '*************************05-abril-2007 *************************'
        'Validar que el importe de los movimientos no rebase el limite
        'del aumento que se autorizo para algun departamento o algun empleado
        'Disponibles por departamento = limite de percepciones
        Dim limite_disponible As Double = ChecaLimiteDisponible()
        'Total usuado por departamento = suma de los aumentos por departamento
        Dim limite_usado As Double = ChecaLimiteUsado()
        'Restamos el limite del departamento
        Dim deptoLimite As Double = limite_disponible - limite_usado
        'Restamos este nuevo movimiento al limite restante
        Dim limite_autorizado As Decimal = deptoLimite - CDbl(TxtImportePercepciones.Text)
        If limite_autorizado < 0 Then
            MsgBox("El importe del movimiento rebasa el limite de percepciones" & vbCr &
                   "autorizado al departamento del empleado en el dia." & vbCr &
                   "Limite restante  :  " & FormatNumber(deptoLimite, 2), vbInformation, "Excedes el limite de percepciones")
            Exit Sub
        End If
        ' The grid row is appended only when the insert succeeds; it lands below the yellow total
        ' row, and the total is recomputed only when the grid is refilled.
        If Inserta_nominas_percepciones() = True Then
            '** Se agrega al grid
            GridPercepciones.Rows.Add(Format((DpFechaIniPercepciones.Value), "dd/MM/yyyy"), Trim(TxtCodEmpleadoPercepciones.Text), Trim(TxtNombreEmpleadoPercepciones.Text), Trim(CmbConcepto.Text), Trim(TxtDepartamentoPercepciones.Text), Trim(TxtDiasPercepciones.Text), Trim(TxtSalarioPercepciones.Text), Trim(TxtImportePercepciones.Text), "0", "Borrar")
        End If
        ' The panel is reset whether the insert succeeded or failed.
        ResetPercepciones()
        TxtCodEmpleadoPercepciones.Focus()
    End Sub
    ''' <summary>
    ''' Returns the department's base earnings limit plus the sum of that department's limit rows
    ''' for the current company whose date range contains the movement date, or 0 when the employee
    ''' has no matching department row.
    ''' </summary>
    Private Function ChecaLimiteDisponible() As Double
        On Error GoTo L0
        Dim sql As String = ""
        sql += " Select limite_percepciones As limite_percepciones, "
        sql += " (Select Coalesce(Sum(limite_percepciones),0)       "
        sql += " From Nom_Limites_Departamentos nld             "
        sql += " Where  nld.cve_depto = nd.cve_depto          "
        sql += " And    nld.id_empresa = '" & Glb_Id_Empresa & "'"
        ' The date is sent as yyyy/MM/dd text, and Between includes both the start and end dates
        ' of each range.
        sql += " And '" & Format(DpFechaIniPercepciones.Value, "yyyy/MM/dd") & "'    "
        sql += " Between  fecha_inicial And fecha_final) As percepciones_aumentos    "
        sql += " From   Nom_Departamentos nd       "
        ' The department is taken from the employee only through an active relation to the current
        ' company, so an employee without one yields no row and a limit of 0.
        sql += " Where  nd.cve_depto = (Select cve_depto From Nom_Empleados ne    "
        sql += " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        sql += " and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1"
        sql += " Where  ne.id_empleado  = @id_empleado)     "
        Dim cmd As New SqlClient.SqlCommand(sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empleado", Trim(TxtCodEmpleadoPercepciones.Text))
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        ChecaLimiteDisponible = 0
        If dr.HasRows = True Then
            dr.Read()
            ' Example: a base limit of 500 with two open ranges of 200 and 100 gives 800; Coalesce
            ' turns no ranges into 0 rather than null.
            ChecaLimiteDisponible = CDbl(dr!limite_percepciones) + dr!percepciones_aumentos
        End If
        dr.Close()
        cmd.Dispose()
        Exit Function
L0:
        ChecaLimiteDisponible = 0
        ' Closes the reader on error so the shared connection is not left with an open reader.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        MsgBox(Err.Description, vbCritical, "Error ( ChecaLimiteDisponible )")
    End Function
    ''' <summary>
    ''' Sums percepcion over every active employee of the current company in the same department as
    ''' the selected employee, for rows dated exactly on the movement date.
    ''' </summary>
    Private Function ChecaLimiteUsado() As Double
        On Error GoTo L0
        Dim sql As String = ""
        sql += " Select CoalEsce(sum(percepcion),0) As usado "
        sql += " From Nom_Empleados ne     "
        sql += " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        sql += " and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1"
        sql += " Inner Join Nom_Percepciones np on ne.id_empleado = np.id_empleado "
        sql += " And np.id_empresa = r.id_empresa "
        sql += " Where np.fecha = '" & Format(DpFechaIniPercepciones.Value, "yyyy/MM/dd") & "'"
        ' Here the employee's department is read from Nom_Empleados directly, without the company
        ' relation used in ChecaLimiteDisponible.
        sql += " And ne.cve_depto = (Select cve_depto From Nom_Empleados Where id_empleado = @id_empleado)"
        Dim cmd As New SqlClient.SqlCommand(sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empleado", Trim(TxtCodEmpleadoPercepciones.Text))
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        ChecaLimiteUsado = 0
        If dr.HasRows = True Then
            dr.Read()
            ' Coalesce makes the sum 0 when the department has no rows that day, so dr!usado is
            ' never null.
            ChecaLimiteUsado = dr!usado
        End If
        dr.Close()
        cmd.Dispose()
        Exit Function

L0:
        ChecaLimiteUsado = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al checar el limite de percepciones usado")

    End Function
    ''' <summary>
    ''' Writes one Nom_Percepciones row from the panel and returns True only when ExecuteNonQuery
    ''' completes without error; any error shows a message and returns False.
    ''' </summary>
    Private Function Inserta_nominas_percepciones() As Boolean
        On Error GoTo L0
        Dim sSql As String
        sSql = ""
        sSql = sSql & " Insert into    "
        sSql = sSql & " Nom_Percepciones   "
        sSql = sSql & " ( id_empleado,    "
        sSql = sSql & " concepto,      "
        sSql = sSql & " fecha,         "
        sSql = sSql & " percepcion,    "
        sSql = sSql & " dias_pago,     "
        sSql = sSql & " salario_diario,"
        sSql = sSql & " movimiento,    "
        sSql = sSql & " observaciones, "
        sSql = sSql & " fecha_alta,    "
        sSql = sSql & " glb_nombre_equipo_pc,  "
        sSql = sSql & " id_empresa,   "
        sSql = sSql & " fum,           "
        sSql = sSql & " id_usuario )   "
        sSql = sSql & " Values     (   "
        sSql = sSql & "@id_empleado,    "
        sSql = sSql & "@concepto,                   "
        sSql = sSql & "@fecha, "
        sSql = sSql & "@percepcion,       "
        sSql = sSql & "@dias_pago,     "
        sSql = sSql & "@salario_diario,      "
        '** Agregado el 12-julio-2007 *'
        sSql = sSql & "'" & "0" & "', "
        '** Agregado el 12-julio-2007 *'
        sSql = sSql & "@observaciones,              "
        sSql = sSql & "@fecha_alta,     "
        sSql = sSql & "@nombre_equipo_pc,               "
        sSql = sSql & "@id_empresa,                "
        sSql = sSql & "@fum,     "
        sSql = sSql & "@id_usuario)                     "

        Dim cmd As New SqlClient.SqlCommand(sSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empleado", Trim(TxtCodEmpleadoPercepciones.Text))
        cmd.Parameters.AddWithValue("@concepto", Trim(CmbConcepto.Text))
        ' The movement date is stored as yyyy/MM/dd text, the same format the limit queries and
        ' the delete filter compare against.
        cmd.Parameters.AddWithValue("@fecha", Format((DpFechaIniPercepciones.Value), "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@percepcion", Trim(TxtImportePercepciones.Value))
        cmd.Parameters.AddWithValue("@dias_pago", CStr(Valor_Int(TxtDiasPercepciones.Value)))
        cmd.Parameters.AddWithValue("@salario_diario", CStr(Valor(TxtSalarioPercepciones.Value)))
        cmd.Parameters.AddWithValue("@observaciones", Trim(TxtObservaciones.Text))
        ' fecha_alta and fum both take the current time to the minute, so a new row starts with
        ' equal creation and update stamps.
        cmd.Parameters.AddWithValue("@fecha_alta", Format((Date.Now), "yyyy/MM/dd HH:mm"))
        cmd.Parameters.AddWithValue("@nombre_equipo_pc", Trim(glb_nombre_equipo_pc))
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@fum", Format((Date.Now), "yyyy/MM/dd HH:mm"))
        cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Inserta_nominas_percepciones = True
        Exit Function
L0:
        Inserta_nominas_percepciones = False
        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Critical, "Error al insertae el movimiento de nomina")
    End Function
    ''' <summary>
    ''' Normalises the day count and recalculates the amount as days times daily salary, so editing
    ''' the days overwrites any amount typed earlier.
    ''' </summary>
    Private Sub TxtDiasPercepciones_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiasPercepciones.LostFocus
        If IsNumeric(TxtDiasPercepciones.Text) = False Then
            TxtDiasPercepciones.Text = "0"
        Else
            ' CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
            TxtDiasPercepciones.Text = CInt(TxtDiasPercepciones.Text)
        End If
        ' Only VACACIONES keeps a day count; other concepts force 0, which makes the amount below
        ' 0.00.
        If Trim(CmbConcepto.Text) <> "VACACIONES" Then
            TxtDiasPercepciones.Text = "0"
        End If
        ' Example: 3 days at 250.50 gives 751.50, shown with two decimals and group separators by
        ' FormatNumber.
        TxtImportePercepciones.Text = FormatNumber(CInt(TxtDiasPercepciones.Text) * CDbl(TxtSalarioPercepciones.Text), 2)
    End Sub
    ''' <summary>
    ''' Same recalculation as the days handler, but the salary keeps its decimals and is only reset
    ''' to 0.00 when non-numeric or for concepts other than VACACIONES.
    ''' </summary>
    Private Sub TxtSalarioPercepciones_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSalarioPercepciones.LostFocus
        If IsNumeric(TxtSalarioPercepciones.Text) = False Then TxtSalarioPercepciones.Text = "0.00"
        If Trim(CmbConcepto.Text) <> "VACACIONES" Then TxtSalarioPercepciones.Text = "0.00"
        TxtImportePercepciones.Text = FormatNumber(CInt(TxtDiasPercepciones.Text) * CDbl(TxtSalarioPercepciones.Text), 2)
    End Sub
    ''' <summary>
    ''' Builds the grid query: rows of active employees of the current company dated within the
    ''' consult range, inclusive at both ends, narrowed by each filter only when that filter has a
    ''' specific value.
    ''' </summary>
    Private Function EstableceSqlPercepciones() As String
        Dim sql As String = ""
        sql += " Select             "
        sql += " np.concepto,       "
        sql += " np.id_empleado,       "
        sql += " np.fecha,          "
        sql += " np.percepcion,     "
        sql += " np.dias_pago,      "
        sql += " np.salario_diario, "
        sql += " ne.nombre,         "
        sql += " ne.cve_depto,   "
        ' Employees whose department key has no Nom_Departamentos row show SIN_DEPTO instead of an
        ' empty name.
        sql += " Coalesce((Select descripcion From Nom_Departamentos nd where nd.cve_depto=ne.cve_depto),'SIN_DEPTO') Departamento,"
        sql += " np.movimiento      "
        sql += " From   Nom_Empleados ne    "
        sql += " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        sql += " and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1"
        sql += " Inner Join Nom_Percepciones np on np.id_empleado = ne.id_empleado    "
        sql += " And np.id_empresa = r.id_empresa "
        sql += " Where np.fecha >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "'   "
        sql += " And np.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "'   "
        If Trim(CmbId_SucursalConsulta.Text) <> "" And Trim(CmbId_SucursalConsulta.Text) <> "TODOS" And Trim(CmbId_SucursalConsulta.Text) <> "TODAS" Then
            sql += " And ne.id_sucursal = '" & Trim(CmbId_SucursalConsulta.Text) & "'"
        End If

        'Filtro por la clave del empleado o por el nombre
        If Trim(TxtCodEmpleadoConsulta.Text) <> "" Then
            ' The same parameter is matched against the id as a Like pattern with no wildcards
            ' added, so the id must match exactly unless the user types %, and against the name as
            ' a substring; RellenaGridPercepciones always supplies the parameter, even when this
            ' filter is left out.
            sql += " And (ne.id_empleado Like (@filtro_empleado)    "
            sql += " Or   ne.nombre Like ('%' + @filtro_empleado + '%'))   "
        End If
        'Filtro por el tipo de empleado
        If Trim(CboTipoConsulta.Text) <> "" And Trim(CboTipoConsulta.Text) <> "TODOS" Then
            sql += " And ne.tipo = '" & Trim(CboTipoConsulta.Text) & "'"
        End If
        'Filtro por el departamento
        sql += Crear_filtro_nominas_departamentos(LstDeptos)
        'Filtro por el concepto de percepcion
        If Trim(CboConceptoConsulta.Text) <> "" And Trim(CboConceptoConsulta.Text) <> "TODOS" Then
            sql += " And np.concepto = '" & Trim(CboConceptoConsulta.Text) & "'"
        End If
        ' Ordered by company, branch, date and name so each day's rows appear together within a
        ' branch.
        sql += " Order By r.id_empresa, ne.id_sucursal, np.fecha, ne.nombre                "
        EstableceSqlPercepciones = sql
    End Function
    ''' <summary>
    ''' Runs the query, replaces all grid rows, counts the rows in glb_contador, sums the amounts
    ''' and appends a yellow total row, then shows the count in the form title.
    ''' </summary>
    Private Sub RellenaGridPercepciones()
        On Error GoTo L0
        Dim sql As String = EstableceSqlPercepciones()
        'creamos el objeto de comando
        Dim cmd As New SqlClient.SqlCommand(sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@filtro_empleado", Trim(TxtCodEmpleadoConsulta.Text))
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        Cursor = Cursors.WaitCursor
        GridPercepciones.Rows.Clear()
        Barra.Value = 0
        glb_contador = 0
        Dim total_acumulado As Decimal = CDec(0)
        If dr.HasRows = True Then
            Do While dr.Read
                ' Cell values follow the column order of the grid; the movement value goes ninth
                ' and the text Borrar tenth.
                GridPercepciones.Rows.Add(Format(dr!fecha, "dd/MM/yyyy"), Trim(dr!id_empleado), Trim(dr!nombre), Trim(dr!concepto), Trim(dr!departamento), Trim(dr!dias_pago), FormatNumber(dr!salario_diario, 2), FormatNumber(dr!percepcion, 2), Trim(dr!movimiento), "Borrar")
                glb_contador = glb_contador + 1
                ' Example: rows of 100, 250.50 and 49.50 give a total of 400.00 and the title (3)
                ' REGISTRAR MOVIMIENTOS.
                total_acumulado = total_acumulado + dr!percepcion
                '** Ajusta la barra de progreso
                Barra.Maximum = Barra.Maximum + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If
        dr.Close()
        cmd.Dispose()
        Barra.Value = Barra.Maximum
        Cursor = Cursors.Default
        ' The total row supplies only eight values, leaving its remaining cells empty; the
        ' double-click handler skips rows whose ColMovimiento value is Nothing.
        GridPercepciones.Rows.Add("", "", "", "", "", "", "", FormatNumber(total_acumulado, 2))
        GridPercepciones.Rows(GridPercepciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Me.Text = "(" & Trim(glb_contador) & ") REGISTRAR MOVIMIENTOS"
        Exit Sub
L0:
        Cursor = Cursors.Default
        ' Restores the cursor and closes the reader so a later query on the shared connection can
        ' run after an error.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar el grid de percepciones")
    End Sub
    ''' <summary>
    ''' Hold the selected row's employee name and dates between the steps of the double-click
    ''' delete.
    ''' </summary>
    Dim Nom_Empleado As String
    Dim FechaIni, FechaIni1, Descuento As String
    ''' <summary>
    ''' Deletes the Nom_Percepciones row shown in the current row after a Yes confirmation; the row
    ''' is read from CurrentCell, not from the event's row index.
    ''' </summary>
    Private Sub GridPercepciones_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridPercepciones.CellContentDoubleClick
        If GridPercepciones.Rows.Count > 0 AndAlso GridPercepciones.Rows(GridPercepciones.CurrentCell.RowIndex).Cells("ColMovimiento").Value IsNot Nothing Then
            glb_concepto = Trim(GridPercepciones.Rows(GridPercepciones.CurrentCell.RowIndex).Cells("ColConcepto").Value.ToString)
            glb_empleado = Trim(GridPercepciones.Rows(GridPercepciones.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString)
            Nom_Empleado = Trim(GridPercepciones.Rows(GridPercepciones.CurrentCell.RowIndex).Cells("ColNombre").Value.ToString)
            FechaIni1 = Trim(GridPercepciones.Rows(GridPercepciones.CurrentCell.RowIndex).Cells("ColFecha").Value.ToString)
            ' Turns the grid's dd/MM/yyyy text into yyyy/MM/dd by taking characters 7 to 10 as the
            ' year, 4 to 5 as the month and 1 to 2 as the day, the stored format the filter
            ' compares against.
            FechaIni = Mid(FechaIni1, 7, 4) + "/" + Mid(FechaIni1, 4, 2) + "/" + Mid(FechaIni1, 1, 2)
            glb_movimiento = Trim(GridPercepciones.Rows(GridPercepciones.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString)
            Descuento = Trim(GridPercepciones.Rows(GridPercepciones.CurrentCell.RowIndex).Cells("ColPercepcion").Value.ToString)
            If IsNumeric(CDbl(Descuento)) = True Then
                Descuento = Descuento
            Else
                Descuento = 0
            End If
            If MsgBox("Eliminar movimiento : ( " & Trim(glb_concepto) & " ) a : " & Nom_Empleado & vbCr & "Del dia : " & Trim(FechaIni1), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Movimiento") = vbYes Then
                ' The filter uses employee, company, concept, date and movement together, and the
                ' grid is refilled only when Elimina_TablaOFI returns 1.
                If Elimina_TablaOFI("Nom_Percepciones", "id_empleado = '" & Trim(glb_empleado) & "' and id_empresa='" & Glb_Id_Empresa & "'" & "And concepto = '" & Trim(glb_concepto) & "' And fecha = '" & Trim(FechaIni) & "' And movimiento = '" & Trim(glb_movimiento) & "'", Nothing) = 1 Then
                    RellenaGridPercepciones()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the employee selector modally with the typed code as its filter, then reads the chosen
    ''' employee from glb_empleado once the dialog closes.
    ''' </summary>
    Private Sub CmdBuscaEmpleadoPercepciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBuscaEmpleadoPercepciones.Click
        On Error GoTo L0
        Erp_Sel_Empleado.TxtFiltro.Text = Trim(TxtCodEmpleadoPercepciones.Text)
        Erp_Sel_Empleado.ShowDialog()
        TxtCodEmpleadoPercepciones.Text = Trim(glb_empleado)
        TxtNombreEmpleadoPercepciones.Text = Traer_datos_nominas_empleado((Trim(TxtCodEmpleadoPercepciones.Text)), True)
        TxtDepartamentoPercepciones.Text = Trim(glb_departamento_empleado)
        ' The department name comes from the global here, whereas the lost-focus handler queries
        ' Nom_Departamentos for it.
        TxtNombreDepartamentoPercepciones.Text = Trim(glb_nombre_departamento_empleado)
        CmbConcepto.Focus()
        Exit Sub
L0:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar el grid de percepciones")
    End Sub
    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' PageDown moves the date one day forward and PageUp one day back; the formatted dd/MM/yyyy
    ''' text is converted back to a Date when assigned.
    ''' </summary>
    Private Sub DpFechaIniPercepciones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DpFechaIniPercepciones.KeyDown
        If e.KeyCode = Keys.PageDown Then
            DpFechaIniPercepciones.Value = Format((Funcion_Incrementa_fecha(DpFechaIniPercepciones.Value, 1)), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            DpFechaIniPercepciones.Value = Format((Funcion_Incrementa_fecha(DpFechaIniPercepciones.Value, -1)), "dd/MM/yyyy")
        End If
    End Sub
    ''' <summary>
    ''' Same PageDown and PageUp day stepping for the start of the consult range.
    ''' </summary>
    Private Sub DpFechaIniConsulta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dpFechaIniConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            dpFechaIniConsulta.Value = Format((Funcion_Incrementa_fecha(dpFechaIniConsulta.Value, 1)), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            dpFechaIniConsulta.Value = Format((Funcion_Incrementa_fecha(dpFechaIniConsulta.Value, -1)), "dd/MM/yyyy")
        End If
    End Sub
    ''' <summary>
    ''' Same day stepping for the end of the consult range.
    ''' </summary>
    Private Sub DpFechaFinConsulta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DpFechaFinConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            DpFechaFinConsulta.Value = Format((Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, 1)), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            DpFechaFinConsulta.Value = Format((Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, -1)), "dd/MM/yyyy")
        End If
    End Sub
    ''' <summary>
    ''' Runs only when an employee code is present; VACACIONES loads the employee's vacation periods
    ''' and shows the days and salary inputs, while any other concept hides and zeroes them.
    ''' </summary>
    Private Sub CmbConcepto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbConcepto.LostFocus
        If Len(Trim(TxtCodEmpleadoPercepciones.Text)) > 0 Then
            If UCase(Trim(CmbConcepto.Text)) = "VACACIONES" Then
                ' Fills the period list and the paid, taken and remaining day boxes that the add
                ' checks later read.
                Rellenar_lista_periodos_vacacionales_empleado(TxtDias, TxtDiasPagPercepciones, TxtDiasTomPercepciones, TxtDiasRestPercepciones, Trim(TxtCodEmpleadoPercepciones.Text))
                ' With no open vacation period the employee code is cleared, so the add cannot go
                ' ahead with this employee until one is entered again.
                If TxtDias.Items.Count <= 0 Then
                    TxtDias.Visible = False
                    LblDias.Visible = False
                    LblSalario.Visible = False
                    TxtDiasPercepciones.Visible = False
                    lblDPPercepciones.Visible = False
                    LblDRPercepciones.Visible = False
                    LblDTPercepciones.Visible = False
                    TxtSalarioPercepciones.Visible = False
                    TxtDiasPagPercepciones.Visible = False
                    TxtDiasTomPercepciones.Visible = False
                    TxtDiasRestPercepciones.Visible = False
                    TxtDiasPagPercepciones.Text = "0"
                    TxtDiasTomPercepciones.Text = "0"
                    TxtDiasRestPercepciones.Text = "0"
                    TxtSalarioPercepciones.Text = "0"
                    MsgBox("El empleado no cuenta con un periodo de vacaciones abierto, verifica periodos vacacionales para poder continuar", vbCritical, "Periodo de Vacaciones Incorrecto")
                    TxtCodEmpleadoPercepciones.Text = ""
                    TxtCodEmpleadoPercepciones.Focus()
                    Exit Sub
                Else
                    TxtDias.Visible = True
                    LblDias.Visible = True
                    LblSalario.Visible = True
                    TxtDiasPercepciones.Visible = True
                    TxtSalarioPercepciones.Visible = True
                    TxtDiasPagPercepciones.Visible = True
                    TxtDiasTomPercepciones.Visible = True
                    TxtDiasRestPercepciones.Visible = True
                    ' Selecting the first period assumes it is the one to charge; the day boxes
                    ' come from Rellenar_lista_periodos_vacacionales_empleado.
                    TxtDias.SelectedIndex = 0
                    ' The daily salary for vacations is read from ne.sueldoreal of the active
                    ' employee in the current company.
                    TxtSalarioPercepciones.Text = DameValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoPercepciones.Text) & "' ", "ne.sueldoreal", Nothing)
                End If
            Else
                ' Leaves the period list holding a single 0 with zeroed, hidden day boxes, so the
                ' day checks in CmdAceptarPercepciones_Click pass for concepts other than
                ' vacations.
                TxtDias.Items.Clear()
                TxtDias.Items.Add("0")
                TxtDias.Text = "0"
                TxtDias.Visible = False
                LblDias.Visible = False
                LblSalario.Visible = False
                TxtDiasPercepciones.Visible = False
                TxtSalarioPercepciones.Visible = False
                TxtDiasPagPercepciones.Visible = False
                TxtDiasTomPercepciones.Visible = False
                TxtDiasRestPercepciones.Visible = False
                TxtDiasPagPercepciones.Text = "0"
                TxtDiasTomPercepciones.Text = "0"
                TxtDiasRestPercepciones.Text = "0"
                TxtSalarioPercepciones.Text = "0"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selects the whole text of the days, salary or amount box on entry so typing replaces the
    ''' value instead of appending to it.
    ''' </summary>
    Private Sub Numero_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiasPercepciones.Enter, TxtSalarioPercepciones.Enter, TxtImportePercepciones.Enter
        NombreNumero = sender
        NombreNumero.Select(0, NombreNumero.Text.Length)
    End Sub


    Private Sub TxtImportePercepciones_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtImportePercepciones.KeyUp
        ' Enter in the amount box runs the full add with all its validations, the same as clicking
        ' the accept button.
        If e.KeyCode = Keys.Enter Then
            CmdAceptarPercepciones_Click(sender, e)
        End If
    End Sub
#End Region

End Class
