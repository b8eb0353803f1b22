' Backs a vacation-payment form by building queries on nom_pagos_vacaciones and moving their
' results between SQL Server and the form's controls. EstableceSql builds the list query from the
' filter controls, and RellenaGrid runs it with parameters and paints each grid row.
' TraerDatos_nominas_Periodo loads one movement into the edit fields. The insert, update and
' delete functions write those fields back, with update and delete running inside a transaction
' supplied by the caller. The lost-focus handler fills the employee fields and derives seniority
' years and days due. RellenaGrid and RellenaComboAños both reset and reuse the shared counter
' glb_contador.
Imports System.Data.SqlClient

Partial Public Class ErpNominas_Abc_Pagos_Vacaciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the grid query text, whose WHERE part depends on the current filter controls, while
    ''' every value typed by the user travels as a parameter that RellenaGrid supplies.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Sql As String = ""

        Sql = Sql + " Select             "
        Sql = Sql + " npv.movimiento,    "
        Sql = Sql + " npv.id_empleado,      "
        Sql = Sql + " ne.nombre,         "
        Sql = Sql + " ne.cve_depto,   "
        ' A missing department or position description yields the literal SIN_DEPTO or SIN_PUESTO,
        ' so the grid never receives Null for these columns.
        Sql = Sql + " Coalesce((Select descripcion From nom_Departamentos nd where nd.cve_depto=ne.cve_depto),'SIN_DEPTO') departamento,"
        Sql = Sql + " ne.id_puesto,         "
        Sql = Sql + " Coalesce((Select descripcion From nom_Puestos nd where nd.id_puesto=ne.id_puesto),'SIN_PUESTO') puesto,"
        Sql = Sql + " ne.fechaingreso,  "
        Sql = Sql + " npv.fecha,         "
        Sql = Sql + " npv.fecha_inicial, "
        Sql = Sql + " npv.fecha_final,   "
        Sql = Sql + " npv.años,          "
        Sql = Sql + " npv.dias,          "
        Sql = Sql + " npv.observaciones, "
        Sql = Sql + " npv.estatus,       "
        Sql = Sql + " npv.glb_nombre_equipo_pc,  "
        Sql = Sql + " npv.fum,           "
        Sql = Sql + " npv.id_usuario,    "
        ' COALESCE turns "no VACACIONES perceptions for this movement" into 0 instead of Null,
        ' which keeps the subtraction in dias_restantes numeric.
        Sql = Sql + " (Select CoalEsce (Sum (dias_pago), 0)      "
        Sql = Sql + " From   nom_percepciones nmn      "
        Sql = Sql + " Where  nmn.id_empleado     = npv.id_empleado     "
        Sql = Sql + " And    nmn.concepto     ='VACACIONES'      "
        Sql = Sql + " And    nmn.movimiento   = npv.movimiento   "
        Sql = Sql + " And    nmn.id_empresa= npv.id_empresa ) As dias_pagados, "
        Sql = Sql + " (Select CoalEsce(Sum(percepcion),0)        "
        Sql = Sql + " From   nom_percepciones nmn            "
        Sql = Sql + " Where  nmn.id_empleado    = npv.id_empleado      "
        Sql = Sql + " And    nmn.concepto    ='VACACIONES'       "
        Sql = Sql + " And    nmn.movimiento  = npv.movimiento    "
        Sql = Sql + " And    nmn.id_empresa = npv.id_empresa)     "
        Sql = Sql + " As importe_vacaciones_pagadas,             "
        ' Counts nom_movimientos rows of the same movement and company whose hora column equals
        ' 'Vaca'; COUNT gives 0 when there are none.
        Sql = Sql + " (Select COUNT(*) As Dias                   "
        Sql = Sql + " From   nom_movimientos nm              "
        Sql = Sql + " Where  nm.movimiento = npv.movimiento      "
        Sql = Sql + " And    nm.id_empresa = npv.id_empresa "
        Sql = Sql + " And    hora ='Vaca')   As dias_tomados,    "
        ' Remaining days are the granted days minus paid days plus counted days; for example dias
        ' 12, dias_pagados 4 and dias_tomados 3 give 12 - (4 + 3) = 5.
        Sql = Sql + " Dias-((Select CoalEsce(Sum(dias_pago),0)   "
        Sql = Sql + " From  nom_percepciones nmn             "
        Sql = Sql + " Where nmn.id_empleado     = npv.id_empleado      "
        Sql = Sql + " And   nmn.concepto     ='VACACIONES'       "
        Sql = Sql + " And   nmn.id_empresa = npv.id_empresa "
        Sql = Sql + " And   nmn.movimiento   = npv.movimiento) + "
        Sql = Sql + " (Select COUNT(*) As dias                   "
        Sql = Sql + " From  nom_movimientos nm               "
        Sql = Sql + " Where nm.movimiento = npv.movimiento       "
        Sql = Sql + " And   nm.id_empresa = npv.id_empresa "
        Sql = Sql + " And   nm.hora = 'Vaca'))                   "
        Sql = Sql + " As    dias_restantes                       "
        Sql = Sql + " From  nom_pagos_vacaciones npv,        "
        ' The employee-company relation filters rows to the current company; because r is then
        ' tested in WHERE, employees with no relation row drop out even with the left join.
        Sql = Sql + " Nom_Empleados ne     left join Nom_Rel_Emp_Emp AS r on (ne.id_empleado = r.id_empleado)                  "
        Sql = Sql + " Where  npv.id_empleado = ne.id_empleado          "
        Sql = Sql + " And    r.id_empresa = npv.id_empresa"
        Sql = Sql + " And    r.id_empresa= @id_empresa"

        If Trim(CboEstatusConsultaPeriodo.Text) <> "" And Trim(CboEstatusConsultaPeriodo.Text) <> "TODOS" And Trim(CboEstatusConsultaPeriodo.Text) <> "TODAS" Then
            Sql = Sql + " And npv.estatus = @estatus_periodo"
        End If

        ' One filter text matches either part of the employee name or the exact employee id; for
        ' example "LOP" finds any name containing LOP.
        If Len(Trim(TxtFiltro.Text)) >= 1 Then
            Sql = Sql + " And ( ne.nombre Like('%' + @filtro + '%')         "
            Sql = Sql + "       Or ne.id_empleado = @filtro )        "
        End If

        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            Sql = Sql + " And ne.estatus = @estatus_empleado   "
        End If

        If Trim(CboTipoConsulta.Text) <> "" And Trim(CboTipoConsulta.Text) <> "TODOS" And Trim(CboTipoConsulta.Text) <> "TODAS" Then
            Sql = Sql + " And ne.tipo = @tipo"
        End If

        ' Both date limits are inclusive and compare npv.fecha against date-only literals written
        ' as yyyy/MM/dd.
        Sql = Sql + " And npv.fecha >= '" + Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") + "'"
        Sql = Sql + " And npv.fecha <= '" + Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") + "'"


        ' Whatever condition text the department list helper returns for the selected departments
        ' is appended as is.
        Sql = Sql + Erp_Nominas.Crear_filtro_nominas_departamentos(LstDeptos)

        ' The dias_restantes alias cannot be used in WHERE, so the same expression is repeated
        ' here to keep only movements with at least one remaining day.
        If ChkDias.Checked = True Then
            Sql = Sql + " And "
            Sql = Sql + " Dias - ((Select CoalEsce(Sum(dias_pago),0) "
            Sql = Sql + " From  nom_percepciones nmn             "
            Sql = Sql + " Where id_empleado = npv.id_empleado              "
            Sql = Sql + " And   concepto ='VACACIONES'               "
            Sql = Sql + " And   nmn.id_empresa = npv.id_empresa "
            Sql = Sql + " And   movimiento = npv.movimiento) +       "
            Sql = Sql + " (Select Count(*) As dias                   "
            Sql = Sql + " From  nom_movimientos nm               "
            Sql = Sql + " Where nm.movimiento = npv.movimiento       "
            Sql = Sql + " And   nm.id_empresa = npv.id_empresa "
            Sql = Sql + " And   nm.hora = 'Vaca')) >= 1              "
        End If

        ' Sorting by name and then id gives employees with equal names a stable order.
        Sql = Sql + " Order By ne.nombre Asc, ne.id_empleado Asc "

        Return Sql
    End Function


    ''' <summary>
    ''' Loads one movement of the current company into the edit controls and returns True when it is
    ''' found, or False when there is no match or an error occurs.
    ''' </summary>
    Public Function TraerDatos_nominas_Periodo(ByVal VarMovimiento As String) As Boolean

        On Error GoTo ErrorAlTraer

        Dim Sql As String = ""

        Sql = Sql + " Select movimiento,"
        Sql = Sql + " npv.fecha,        "
        Sql = Sql + " npv.id_empleado,     "
        Sql = Sql + " ne.nombre,        "
        Sql = Sql + " ne.cve_depto,  "
        Sql = Sql + " Coalesce((Select descripcion From nom_Departamentos nd where nd.id_empresa=ne.id_empresa"
        Sql = Sql + " and nd.cve_depto=ne.cve_depto),'SIN_DEPTO') departamento,"
        Sql = Sql + " ne.estatus,       "
        Sql = Sql + " ne.tipo,          "
        Sql = Sql + " ne.id_puesto,        "
        Sql = Sql + " Coalesce((Select descripcion From nom_Puestos nd where nd.id_empresa=ne.id_empresa"
        Sql = Sql + " and nd.id_puesto=ne.id_puesto),'SIN_PUESTO') puesto,"
        Sql = Sql + " ne.fechaingreso, "
        Sql = Sql + " npv.fecha_inicial,"
        Sql = Sql + " npv.fecha_final,  "
        Sql = Sql + " npv.años,         "
        Sql = Sql + " npv.dias,         "
        Sql = Sql + " npv.observaciones,"
        Sql = Sql + " npv.estatus,      "
        Sql = Sql + " npv.fum,          "
        Sql = Sql + " npv.id_usuario    "
        Sql = Sql + " From   nom_pagos_vacaciones npv, "
        Sql = Sql + " Nom_Empleados ne left join Nom_Rel_Emp_Emp as r on (ne.id_empleado = r.id_empleado)"
        Sql = Sql + " Where ne.id_empleado = npv.id_empleado "
        Sql = Sql + " And r.id_empresa  = npv.id_empresa "
        Sql = Sql + " And r.id_empresa = @id_empresa   "
        Sql = Sql + " And npv.movimiento           = @movimiento         "

        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@movimiento", Trim(VarMovimiento))
        Dim DrSet As SqlDataReader

        DrSet = Cmd.ExecuteReader()

        ' The result starts as False, so any exit before the final Return reports failure.
        TraerDatos_nominas_Periodo = False

        If DrSet.HasRows = False Then
            DrSet.Close()
            Cmd.Dispose()
            Return False
        End If

        ' Only the first row is read; movement plus company is expected to identify a single
        ' record.
        DrSet.Read()

        TxtMovto.Text = Trim(DrSet!movimiento)
        DpFechaPrestamo.Value = DrSet!fecha
        TxtNombreEmpleado.Text = Trim(DrSet!nombre)
        TxtCodEmpleado.Text = Trim(DrSet!id_empleado)
        TxtTipoEmpleado.Text = Trim(DrSet!tipo)
        TxtEstatus.Text = Trim(DrSet!estatus)
        TxtDepartamento.Text = Trim(DrSet!departamento)
        ' The position description is what this text box receives.
        TxtNombreDepartamento.Text = Trim(DrSet!puesto)
        ' Each combo is reduced to the single stored value so that the shown text is one of its
        ' items, rather than values recalculated from seniority.
        CmbAños.Items.Clear()
        CmbAños.Items.Add(Trim(DrSet!años))
        CmbAños.Text = Trim(DrSet!años)
        CmbDias.Items.Clear()
        CmbDias.Items.Add(Trim(DrSet!dias))
        CmbDias.Text = Trim(DrSet!dias)
        DpFechaIni.Value = DrSet!fecha_inicial
        DpFechaFin.Value = DrSet!fecha_final
        DpFechaIngreso.Value = DrSet!fechaingreso
        TxtObservaciones.Text = Trim(DrSet!observaciones)
        CmbEstatus.Text = Trim(DrSet!estatus)
        TxtFum.Text = Format(DrSet!fum, "dd/MM/yyyy HH:mm")
        TxtId_Usuario.Text = Trim(DrSet!id_usuario)

        DrSet.Close()
        Cmd.Dispose()

        Return True

' On any error the result is False, an open reader is closed and the message is shown; the caller
' only sees the Boolean.
ErrorAlTraer:
        TraerDatos_nominas_Periodo = False
        If DrSet IsNot Nothing AndAlso Not DrSet.IsClosed Then DrSet.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al traer los datos del periodo vacacional")

    End Function


    ''' <summary>
    ''' Inserts a new movement for the current employee and returns rows affected, 0 when no
    ''' movement number was obtained, or -1 after an error message.
    ''' </summary>
    Private Function Inserta_nominas_pagos_vacaciones() As Integer

        On Error GoTo ErrorAlInsertar

        Dim Sql As String = ""

        Sql = Sql + " Insert Into    "
        Sql = Sql + " nom_pagos_vacaciones   "
        Sql = Sql + " ( movimiento,  "
        Sql = Sql + " id_empleado,      "
        Sql = Sql + " fecha,         "
        Sql = Sql + " fecha_inicial, "
        Sql = Sql + " fecha_final,   "
        Sql = Sql + " años,          "
        Sql = Sql + " dias,          "
        Sql = Sql + " observaciones, "
        Sql = Sql + " fecha_alta,    "
        Sql = Sql + " glb_nombre_equipo_pc,      "
        Sql = Sql + " id_empresa,       "
        Sql = Sql + " estatus,       "
        Sql = Sql + " fum,           "
        Sql = Sql + " id_usuario  )  "
        Sql = Sql + " Values      (  "

        ' The next movement number is requested for the current company only; its text is used
        ' both as the key and as the value shown in TxtMovto.
        Vacaciones = DameSiguiente_____("movimiento", "nom_pagos_vacaciones", "id_empresa = '" + Trim(Glb_Id_Empresa) + "'", Nothing)

        ' With an empty number nothing is inserted and 0 is returned, which callers can tell apart
        ' from the -1 of an error.
        If Vacaciones.Trim().Length <= 0 Then
            Return 0
        End If

        TxtMovto.Text = Trim(Vacaciones)

        Sql = Sql + " @movimiento,                        "
        Sql = Sql + " @id_empleado,               "
        ' The three dates come from the pickers as date-only literals, while fecha_alta and fum
        ' receive the current time to the minute.
        Sql = Sql + " '" + Format(DpFechaPrestamo.Value, "yyyy/MM/dd") + "',     "
        Sql = Sql + " '" + Format(DpFechaIni.Value, "yyyy/MM/dd") + "',  "
        Sql = Sql + " '" + Format(DpFechaFin.Value, "yyyy/MM/dd") + "',  "
        Sql = Sql + " @anios,          "
        Sql = Sql + " @dias,          "
        Sql = Sql + " @observaciones, "
        Sql = Sql + " '" + Format(Date.Now, "yyyy/MM/dd HH:mm") + "', "
        Sql = Sql + " @nombre_equipo_pc,"
        Sql = Sql + " @id_empresa,"
        Sql = Sql + " @estatus, "
        Sql = Sql + " '" + Format(Date.Now, "yyyy/MM/dd HH:mm") + "',"
        Sql = Sql + " @id_usuario) "

        ' This command is not given a transaction, unlike the update and delete functions.
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@movimiento", Trim(Vacaciones))
        Cmd.Parameters.AddWithValue("@id_empleado", Trim(TxtCodEmpleado.Text))
        Cmd.Parameters.AddWithValue("@anios", Trim(CmbAños.Text))
        Cmd.Parameters.AddWithValue("@dias", Trim(CmbDias.Text))
        Cmd.Parameters.AddWithValue("@observaciones", Trim(TxtObservaciones.Text))
        Cmd.Parameters.AddWithValue("@nombre_equipo_pc", Trim(glb_nombre_equipo_pc))
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@estatus", Trim(CmbEstatus.Text))
        Cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
        Dim Cont As Integer

        Cont = Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Return Cont

ErrorAlInsertar:
        Inserta_nominas_pagos_vacaciones = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al insertar el pago de nomina")

    End Function


    ''' <summary>
    ''' Rewrites dates, years, days, notes, status, machine name, user and fum of one movement in
    ''' the current company inside the caller's transaction; employee and movement number are left
    ''' unchanged.
    ''' </summary>
    Private Function Modifica_nominas_pagos_vacaciones(ByVal VarMovimiento As String, ByVal TransaSql As SqlTransaction) As Integer

        On Error GoTo ErrorAlModificar

        Dim Sql As String = ""

        Sql = Sql + " Update nom_pagos_vacaciones Set                "
        Sql = Sql + " fecha          = '" + Format(DpFechaPrestamo.Value, "yyyy/MM/dd") + "',"
        Sql = Sql + " fecha_inicial  = '" + Format(DpFechaIni.Value, "yyyy/MM/dd") + "',"
        Sql = Sql + " fecha_final    = '" + Format(DpFechaFin.Value, "yyyy/MM/dd") + "',"
        Sql = Sql + " años           = @anios,"
        Sql = Sql + " dias           = @dias,"
        Sql = Sql + " observaciones  = @observaciones,"
        Sql = Sql + " estatus        = @estatus,"
        Sql = Sql + " glb_nombre_equipo_pc = @nombre_equipo_pc,"
        Sql = Sql + " fum            = '" + Format(Date.Now, "yyyy/MM/dd HH:mm") + "',"
        Sql = Sql + " id_usuario     = @id_usuario"
        Sql = Sql + " Where movimiento = @movimiento"
        Sql = Sql + " And id_empresa = @id_empresa"


        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer, TransaSql)
        Cmd.Parameters.AddWithValue("@anios", Trim(CmbAños.Text))
        Cmd.Parameters.AddWithValue("@dias", Trim(CmbDias.Text))
        Cmd.Parameters.AddWithValue("@observaciones", Trim(TxtObservaciones.Text))
        Cmd.Parameters.AddWithValue("@estatus", Trim(CmbEstatus.Text))
        Cmd.Parameters.AddWithValue("@nombre_equipo_pc", Trim(glb_nombre_equipo_pc))
        Cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
        Cmd.Parameters.AddWithValue("@movimiento", Trim(VarMovimiento))
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Dim Cont As Integer

        ' Returns rows affected, so 0 means no movement matched in this company, and -1 means an
        ' error.
        Cont = Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Return Cont

ErrorAlModificar:
        Modifica_nominas_pagos_vacaciones = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al modificar el periodo de pago de vacaciones")

    End Function

    ''' <summary>
    ''' Deletes one movement of the current company inside the caller's transaction and returns rows
    ''' affected, 0 when nothing matched, or -1 after an error message.
    ''' </summary>
    Private Function Elimina_nominas_pagos_vacaciones(ByVal VarMovimiento As String, ByVal TransaSql As SqlTransaction) As Integer

        On Error GoTo ErrorAlEliminar

        Dim Sql As String = ""

        Sql = Sql + " Delete from nom_pagos_vacaciones "
        Sql = Sql + " Where  movimiento = @movimiento   "
        Sql = Sql + " And    id_empresa = @id_empresa"

        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer, TransaSql)
        Cmd.Parameters.AddWithValue("@movimiento", Trim(VarMovimiento))
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Dim Cont As Integer

        Cont = Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Return Cont

ErrorAlEliminar:
        Elimina_nominas_pagos_vacaciones = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al eliminar el periodo de vacaciones")

    End Function

    ''' <summary>
    ''' Reloads the grid with the current filters.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Fills the grid from EstableceSql, colours each row by status and remaining days, moves the
    ''' progress bar and puts the row count in the window title.
    ''' </summary>
    Private Sub RellenaGrid()

        On Error GoTo ErrorAlIniciar


        Dim Sql As String = EstableceSql()

        Me.Cursor = Cursors.WaitCursor

        ' Clearing first makes glb_contador equal to the index of each newly added row, which the
        ' colouring step relies on.
        Grid.Rows.Clear()

        glb_contador = 0
        Barra.Value = 0

        ' All five parameters are always added; SQL Server ignores any the built text does not
        ' reference when an optional filter is off.
        Dim Cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@estatus_periodo", Trim(CboEstatusConsultaPeriodo.Text))
        Cmd.Parameters.AddWithValue("@filtro", Trim(TxtFiltro.Text))
        Cmd.Parameters.AddWithValue("@estatus_empleado", Trim(CboEstatusConsulta.Text))
        Cmd.Parameters.AddWithValue("@tipo", Trim(CboTipoConsulta.Text))
        Dim Registro As SqlClient.SqlDataReader

        Registro = Cmd.ExecuteReader()

        If Registro.HasRows = True Then
            While Registro.Read
                Grid.Rows.Add(
                              Trim(Registro!movimiento),
                              Trim(Registro!id_empleado),
                              Trim(Registro!nombre),
                              Trim(Registro!fechaingreso),
                              Format(Registro!fecha, "dd/MM/yyyy"),
                              Format(Registro!fecha_inicial, "dd/MM/yyyy"),
                              Format(Registro!fecha_final, "dd/MM/yyyy"),
                              Trim(Registro!años),
                              Trim(Registro!dias),
                              Trim(Registro!observaciones),
                              Trim(Registro!dias_tomados),
                              Trim(Registro!dias_pagados),
                               FormatNumber(Registro!importe_vacaciones_pagadas, 2),
                              Trim(Registro!dias_restantes),
                              Trim(Registro!departamento),
                              Trim(Registro!estatus),
                              Trim(Registro!glb_nombre_equipo_pc),
                              Format(Registro!fum, "dd/MM/yyyy HH:mm"),
                              Trim(Registro!id_usuario))
                ' Cancelled rows are pink whatever their days; otherwise zero remaining days gives
                ' white and any other value, negative ones included, gives green.
                If Trim(Registro!estatus) = "CANCELADO" Then
                    Grid.Rows.Item(glb_contador).DefaultCellStyle.BackColor = Color.LightPink
                    '08 FEBRERO 2019 
                ElseIf Trim(Registro!dias_restantes) = 0 Then
                    'Pinta a color BLANCO a los dias que ya se pagaron                
                    Grid.Rows.Item(glb_contador).DefaultCellStyle.BackColor = Color.White
                Else
                    '08 FEBRERO 2019 'Pinta a color VERDE los días pendientes por pagar 
                    Grid.Rows.Item(glb_contador).DefaultCellStyle.BackColor = Color.LightGreen
                End If

                glb_contador = glb_contador + 1
                ' Raising Maximum one step ahead keeps Value inside range: after the third row
                ' Maximum is 2 + 1 = 3 and Value becomes 3.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = glb_contador


            End While
        End If

        Registro.Close()
        Cmd.Dispose()
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        ' For example 15 rows give the title "(15) PERIODOS VACACIONALES".
        Me.Text = "(" + Trim(glb_contador) + ")" + " PERIODOS VACACIONALES"

        Exit Sub
' On error the reader is closed, the command disposed and the cursor restored, so the form is not
' left waiting; the grid keeps whatever rows were added.
ErrorAlIniciar:
        If Registro IsNot Nothing AndAlso Not Registro.IsClosed Then Registro.Close()
        If Cmd IsNot Nothing Then Cmd.Dispose()
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar el grid")

    End Sub

    ''' <summary>
    ''' Fills the employee fields when the code box loses focus, then derives seniority years and
    ''' the days due for them.
    ''' </summary>
    Private Sub TxtCodEmpleado_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodEmpleado.LostFocus
        On Error GoTo ErrorAlBuscar

        If Trim(TxtCodEmpleado.Text) = "" Then

            TxtNombreEmpleado.Text = ""

        Else
            ' The returned text becomes the name; the glb_ employee values are read right after
            ' this call to fill the other boxes.
            TxtNombreEmpleado.Text = Traer_datos_nominas_empleado(Trim(TxtCodEmpleado.Text), True)
            TxtTipoEmpleado.Text = Trim(glb_tipo_empleado)
            TxtEstatus.Text = Trim(glb_estatus_empleado)
            TxtDepartamento.Text = Trim(glb_departamento_empleado)
            TxtNombreDepartamento.Text = Trim(glb_nombre_departamento_empleado)
            TxtPuestoInterno.Text = Trim(glb_puesto_empleado)


            ' The round trip through dd/MM/yyyy drops the time of day.
            If IsDate(glb_fecha_ingreso_empleado) Then
                DpFechaIngreso.Value = CDate(Format(CDate(glb_fecha_ingreso_empleado), "dd/MM/yyyy"))
            End If

            ' Seniority is elapsed days divided by 365 with two decimals; 1000 days give 1000 /
            ' 365 = 2.74.
            TxtAñosLaborales.Text = FormatNumber(DateDiff(DateInterval.Day, DpFechaIngreso.Value, System.DateTime.Today) / 365, 2)
            RellenaComboAños(CmbAños)

            If CmbAños.Items.Count >= 1 Then
                ' Fix keeps the completed years only, so 2.74 years selects 2. The same whole
                ' years pick the days due below.
                CmbAños.Text = Fix(TxtAñosLaborales.Text)
            End If

            ' The days combo is rebuilt with a single entry from DiasVacaciones for the whole
            ' years, so the days shown follow the years chosen above.
            If IsNumeric(Fix(TxtAñosLaborales.Text)) = True Then
                CmbDias.Items.Clear()
                CmbDias.Items.Add(DiasVacaciones(Fix(TxtAñosLaborales.Text)))
                CmbDias.Text = DiasVacaciones(Fix(TxtAñosLaborales.Text))
            Else
                CmbDias.Items.Clear()
                CmbDias.Items.Add("0")
            End If

            ' An empty type together with the name NO LOCALIZADO leads to the employee search
            ' instead of leaving an unknown code in place.
            If Len(glb_tipo_empleado) <= 0 And Len(TxtCodEmpleado.Text) >= 1 And Trim(TxtNombreEmpleado.Text) = "NO LOCALIZADO" Then
                CmdBuscaEmpleado_Click(sender, e)
            End If
            DpFechaIngreso.Focus()
        End If

        Exit Sub
ErrorAlBuscar:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar los datos del empleado")
    End Sub


    ''' <summary>
    ''' Fills the given combo with whole years from 0 up to the rounded seniority plus one,
    ''' resetting the shared glb_contador.
    ''' </summary>
    Private Sub RellenaComboAños(ByVal Combo As ComboBox)

        glb_contador = 0

        ' CInt rounds rather than truncates, so 2.74 years gives 3 and the combo lists 0 through
        ' 4.
        Dim AñosMaximo As Integer = CInt(TxtAñosLaborales.Text)

        ' CmbAños is cleared here while items go to Combo; the only caller shown passes CmbAños,
        ' so both refer to the same list.
        CmbAños.Items.Clear()

        Do While glb_contador <= AñosMaximo + 1

            Combo.Items.Add(glb_contador)
            glb_contador = glb_contador + 1

        Loop

    End Sub

End Class
