''' <summary>
''' Lists the company's active employees for a chosen date, with markers showing which attendance,
''' advance, holiday and Sunday movements already exist, and records one kind of movement for every
''' ticked row. The filters on the form feed EstableceSql. RellenaGrid runs that text with
''' parameters, fills Grid row by row, and colours and locks the check cells of rows already marked.
''' CmdAceptar_Click reads the ticked rows and, inside one transaction on Glb_cnnServer, calls
''' EliminaAntiEmpleado and then Inserta_nominas_movimientos for each, rolling back if any insert
''' fails, then reloads the grid. BtnActivacionMultiple_Click ticks or clears every editable check
''' cell, and glb_contador is shared as a counter by RellenaGrid and that button.
''' </summary>
Public Class ErpNominas_Registro_Asistencias_Multiple 'Registro de asistencias
    ''' <summary>
    ''' Centres the counter, movement, employee and department columns and sets the font and a khaki
    ''' selection colour; any error is shown in a message box titled with the method name.
    ''' </summary>
    Private Sub FormateaGrid()

        On Error GoTo L0
        Grid.Columns("ColContador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColAsist").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColAnti").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFest").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDomi").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDepartamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub
L0:     MsgBox(Err.Description, vbCritical, "Error ( FormateaGrid )")
    End Sub

    ''' <summary>
    ''' Fills the three filter lists. The position list is limited to positions held by active
    ''' employees linked to Glb_Id_Empresa with Estatus 1, and each single quote in the company id
    ''' is doubled because the id goes straight into that filter text.
    ''' </summary>
    Public Sub muestracbos()
        'Puestos
        Rellenar_lista_tabla_valor(Me.CboPuestoConsulta, "Nom_Puestos", "descripcion", True, "", _
        "id_Puesto in (Select id_puesto from Nom_Empleados E 
        Inner Join Nom_Rel_Emp_Emp R on   E.id_empleado=R.id_empleado  And  r.id_empresa = '" + Replace(Trim(Glb_Id_Empresa), "'", "''") + "' and r.Estatus=1 Where e.estatus = 'ACTIVO' )", "asc", 250, "", True, "")
        CboPuestoConsulta.SelectedIndex = 0
        'Sucursales
        pubRellenarCboSucursales(Me.CmbId_SucursalConsulta, True, Glb_TipoSucursales_RH)
        ' With at least one branch loaded, the default branch is tried first; if that leaves the
        ' text empty, the first item is selected instead.
        If CmbId_SucursalConsulta.Items.Count >= 1 Then
            CmbId_SucursalConsulta.Text = Trim(glb_id_sucursal_default)
            If Trim(CmbId_SucursalConsulta.Text) = "" Then Me.CmbId_SucursalConsulta.SelectedIndex = 0
        End If
        'Departamentos
        Call Rellenar_lista_nominas_departamentos(Me.LstDeptos, "TODOS", "TODOS")
    End Sub

    ''' <summary>
    ''' The grid is styled before ChecaColumnas gets it, and the order and type combos get an index
    ''' before muestracbos fills the rest, so those filters already have a value when the first
    ''' refresh builds its query.
    ''' </summary>
    Private Sub ErpNominas_Registro_Asistencias_Multiple_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L0
        Me.DoubleBuffered = True
        Call FormateaGrid()
        Call ChecaColumnas(Me.Grid, Me.Name)
        Me.CmbOrdenConsulta.SelectedIndex = 0
        Me.CboTipoConsulta.SelectedIndex = 0

        ' Shows a full bar while idle; RellenaGrid advances it per row.
        Me.Barra.Value = Barra.Maximum
        Call muestracbos()
        Exit Sub
L0:     MsgBox(Err.Description, vbCritical, "Error al cargar los valores iniciales")
    End Sub

    Private Sub ErpNominas_Registro_Asistencias_Multiple_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        On Error Resume Next
        ' The grid fills the form height minus the bottom panel and a 5-pixel gap; Resume Next
        ' ignores any error from this resize.
        Grid.Height = Me.Height - Panel_inferior.Height - 5
    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click

        Call RellenaGrid()
    End Sub

    Private Function EstableceSql() As String

        Dim SQLQuery As String : SQLQuery = vbNullString
        SQLQuery = SQLQuery + " Select         "
        SQLQuery = SQLQuery + " r.id_empresa, "
        SQLQuery = SQLQuery + " ne.id_sucursal,"
        SQLQuery = SQLQuery + " ne.id_empleado,   "
        SQLQuery = SQLQuery + " ne.nombre,     "
        SQLQuery = SQLQuery + " ne.cve_depto,   "
        SQLQuery = SQLQuery + " ne.tipo,       "
        SQLQuery = SQLQuery + " ne.id_puesto,     "
        ' Each of the four subqueries looks for a movement whose hora is exactly the given word on
        ' the chosen date for this company, so it yields that word or, through coalesce, an empty
        ' string. Example: an employee with an 'Anti' row on the date gets anti = 'Anti' and asist
        ' = ''.
        SQLQuery = SQLQuery + " (Select coalesce(max(hora),'') from Nom_Movimientos nm             "
        SQLQuery = SQLQuery + " Where  nm.id_empleado = ne.id_empleado   "
        SQLQuery = SQLQuery + " And    nm.hora     = 'Asist'       "
        SQLQuery = SQLQuery + " And    nm.fecha    = '" + (Format(Me.DpFecha.Value, "yyyy/MM/dd")) + "'     "
        SQLQuery = SQLQuery + " And    nm.id_empresa = r.id_empresa) as asist,     "
        SQLQuery = SQLQuery + " (Select coalesce(max(hora),'') from Nom_Movimientos nm             "
        SQLQuery = SQLQuery + " Where  nm.id_empleado = ne.id_empleado   "
        SQLQuery = SQLQuery + " And    nm.hora     = 'Anti'        "
        SQLQuery = SQLQuery + " And    nm.fecha    = '" + (Format(Me.DpFecha.Value, "yyyy/MM/dd")) + "'     "
        SQLQuery = SQLQuery + " And    nm.id_empresa = r.id_empresa) as anti,      "
        SQLQuery = SQLQuery + " (Select coalesce(max(hora),'') from Nom_Movimientos nm             "
        SQLQuery = SQLQuery + " Where  nm.id_empleado = ne.id_empleado   "
        SQLQuery = SQLQuery + " And    nm.hora     = 'Fest'        "
        SQLQuery = SQLQuery + " And    nm.fecha    = '" + (Format(Me.DpFecha.Value, "yyyy/MM/dd")) + "'     "
        SQLQuery = SQLQuery + " And    nm.id_empresa = r.id_empresa) as fest,      "
        SQLQuery = SQLQuery + " (Select coalesce(max(hora),'') from Nom_Movimientos nm             "
        SQLQuery = SQLQuery + " Where  nm.id_empleado = ne.id_empleado   "
        SQLQuery = SQLQuery + " And    nm.hora     = 'Domi'        "
        SQLQuery = SQLQuery + " And    nm.fecha    = '" + (Format(Me.DpFecha.Value, "yyyy/MM/dd")) + "'     "
        SQLQuery = SQLQuery + " And    nm.id_empresa = r.id_empresa) as domi,      "
        ' A missing position or department yields SIN_PUESTO or SIN_DEPTO, so these two columns
        ' never come back null.
        SQLQuery = SQLQuery + " Coalesce((Select descripcion From Nom_Puestos nd where  nd.id_puesto=ne.id_puesto),'SIN_PUESTO') puesto,"
        SQLQuery = SQLQuery + " Coalesce((Select descripcion From Nom_Departamentos nd where nd.cve_depto=ne.cve_depto),'SIN_DEPTO') nombre_departamento "
        SQLQuery = SQLQuery + " From   Nom_Empleados ne    "
        SQLQuery = SQLQuery + " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        SQLQuery = SQLQuery + " and  r.id_empresa = @Id_Empresa and r.Estatus=1 "
        SQLQuery = SQLQuery + " Where  ne.estatus              = 'ACTIVO'"

        If Trim(Me.CmbId_SucursalConsulta.Text) <> "" And Trim(Me.CmbId_SucursalConsulta.Text) <> "TODOS" And Trim(Me.CmbId_SucursalConsulta.Text) <> "TODAS" Then
            SQLQuery = SQLQuery + " And ne.id_sucursal = @Id_Sucursal"
        End If

        ' The search text is matched as a substring of name, RFC, CURP or employee id, because
        ' RellenaGrid wraps it in % signs.
        If Trim(Me.TxtNombreConsulta.Text) <> "" Then
            SQLQuery = SQLQuery + " And ( ne.nombre       like @Busqueda  "
            SQLQuery = SQLQuery + "       or ne.rfc       like @Busqueda  "
            SQLQuery = SQLQuery + "       or ne.curp      like @Busqueda  "
            SQLQuery = SQLQuery + "       or ne.id_empleado  like @Busqueda) "
        End If

        ' Crear_filtro_nominas_departamentos adds the clause built from the departments in
        ' LstDeptos. The check after it keeps only employees whose department row has estatus
        ' ACTIVO; an employee with no department row gets SIN_DEPTO and is dropped.
        SQLQuery = SQLQuery + Crear_filtro_nominas_departamentos(LstDeptos)
        SQLQuery = SQLQuery + " And (Select coalesce(max(estatus),'SIN_DEPTO') from Nom_Departamentos nd    "
        SQLQuery = SQLQuery + " Where  nd.cve_depto= ne.cve_depto ) = 'ACTIVO'                    "
        ' With this option on, only employees without an 'Asist' movement on the chosen date
        ' remain.
        If Me.ChkSoloEmpleadosSinAsistencias.Checked = True Then
            SQLQuery = SQLQuery + " And (Select coalesce(max(hora),'') from Nom_Movimientos nm     "
            SQLQuery = SQLQuery + " Where  nm.id_empleado = ne.id_empleado"
            SQLQuery = SQLQuery + " And    nm.hora  = 'Asist'          "
            SQLQuery = SQLQuery + " And    nm.fecha = '" + Format(Me.DpFecha.Value, "yyyy/MM/dd") + "') = ''      "
        End If
        If Trim(Me.CboTipoConsulta.Text) <> "" And Trim(Me.CboTipoConsulta.Text) <> "TODOS" And Trim(Me.CboTipoConsulta.Text) <> "TODAS" Then
            SQLQuery = SQLQuery + " And ne.tipo = @Tipo"
        End If

        If Trim(Me.CboPuestoConsulta.Text) <> "" And Trim(Me.CboPuestoConsulta.Text) <> "TODOS" And Trim(Me.CboPuestoConsulta.Text) <> "TODAS" Then
            SQLQuery = SQLQuery + " And ne.id_puesto = @Id_Puesto"
        End If
        'Orden de la consulta
        If Trim(Me.CmbOrdenConsulta.Text) = "NOMBRE" Then
            ' NOMBRE sorts by name within company and branch; any other order choice sorts by
            ' employee id.
            SQLQuery = SQLQuery + " Order By r.id_empresa, ne.id_sucursal, ne.nombre Asc, ne.id_empleado Asc     "
        Else
            SQLQuery = SQLQuery + " Order By r.id_empresa, ne.id_sucursal, ne.id_empleado Asc, ne.nombre Asc     "
        End If
        Return SQLQuery
    End Function

    ''' <summary>
    ''' Runs EstableceSql with its parameters and rebuilds the grid, one row per reader record,
    ''' numbering rows through glb_contador and advancing Barra. On an error the cursor is restored,
    ''' an open reader is closed and the message is shown; rows added before the error stay in the
    ''' grid.
    ''' </summary>
    Private Sub RellenaGrid()

        On Error GoTo L0
        Dim SQLQuery As String
        SQLQuery = EstableceSql()
        'Ejecuta la consulta
        Dim Comando As New SqlClient.SqlCommand(SQLQuery, Glb_cnnServer)
        ' All five parameters are always added; SQL Server ignores the ones the built text does
        ' not use.
        Comando.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        Comando.Parameters.AddWithValue("@Id_Sucursal", Trim(CmbId_SucursalConsulta.Text))
        ' Example: typing PER sends %PER%, which matches any of the four searched columns
        ' containing PER.
        Comando.Parameters.AddWithValue("@Busqueda", "%" & Trim(TxtNombreConsulta.Text) & "%")
        Comando.Parameters.AddWithValue("@Tipo", Trim(CboTipoConsulta.Text))
        ' The position filter is tested on the combo's Text, but the value sent is its
        ' SelectedValue.
        Comando.Parameters.AddWithValue("@Id_Puesto", Trim(CType(CboPuestoConsulta.SelectedValue, String)))
        Dim Lector As SqlClient.SqlDataReader = Comando.ExecuteReader()
        Me.Cursor = Cursors.WaitCursor
        'Limpiamos el grid
        Grid.Rows.Clear()
        ' Clearing the rows and the counter first makes the numbering start at 1 on each refresh.
        glb_contador = 0

        If Lector.HasRows = True Then
            While Lector.Read
                glb_contador = glb_contador + 1

                ' Values go in the grid's column order: counter, unticked check, company, branch,
                ' employee, name, department key and name, type, position, then the asist, anti,
                ' fest and domi markers.
                Grid.Rows.Add( _
                                glb_contador, _
                                 False, _
                                 Trim(Lector("id_empresa")), _
                                 Trim(Lector("id_sucursal")), _
                                 Trim(Lector("id_empleado")), _
                                 Trim(Lector("nombre")), _
                                 Trim(Lector("cve_depto")), _
                                 Trim(Lector("nombre_departamento")), _
                                 Trim(Lector("tipo")), _
                                 Trim(Lector("puesto")), _
                                 Trim(Lector("asist")), _
                                 Trim(Lector("anti")), _
                                 Trim(Lector("fest")), _
                                 Trim(Lector("domi")))
                ' These checks run in this order. A row with an attendance gets a read-only check
                ' cell, and the later blocks for an advance, Sunday or holiday keep it read-only.
                If Trim(LCase(Lector("asist"))) = "asist" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColChkAsistencia").Style.BackColor = Color.LightPink
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColChkAsistencia").ReadOnly = True
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColAsist").Style.BackColor = Color.LightGreen
                End If
                If Trim(LCase(Lector("anti"))) = "anti" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColChkAsistencia").Style.BackColor = Color.LightPink
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColChkAsistencia").ReadOnly = (Trim(LCase(Lector("asist"))) = "asist")
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColAnti").Style.BackColor = Color.LightGreen
                End If
                If Trim(LCase(Lector("domi"))) = "domi" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColChkAsistencia").Style.BackColor = Color.LightPink
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColChkAsistencia").ReadOnly = (Trim(LCase(Lector("asist"))) = "asist")
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColDomi").Style.BackColor = Color.LightGreen
                End If
                If Trim(LCase(Lector("fest"))) = "fest" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColChkAsistencia").Style.BackColor = Color.LightPink
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColChkAsistencia").ReadOnly = (Trim(LCase(Lector("asist"))) = "asist")
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFest").Style.BackColor = Color.LightGreen
                End If

                ' Maximum is raised to one above the old Value before Value is set to the count,
                ' so the assignment never exceeds Maximum. From the second row on both equal the
                ' row count; for example, after row 3 both are 3.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = glb_contador
            End While
        End If
        Lector.Close()
        Comando.Dispose()
        ' With no rows and a zero maximum, Maximum becomes 1 so the bar still shows full.
        If Barra.Maximum = 0 Then
            Barra.Maximum = 1
            Barra.Value = Barra.Maximum
        Else
            Barra.Value = Barra.Maximum
        End If
        Me.Text = "(" & Trim(glb_contador) & ") EMPLEADOS ENCONTRADOS"
        ' The activate-all button is reset because every check cell on the new rows starts False.
        Me.BtnActivacionMultiple.Text = "Activar todos"
        Me.BtnActivacionMultiple.BackColor = Color.LightGreen
        Me.Cursor = Cursors.Default
        Exit Sub
' Lector is Nothing here if ExecuteReader itself failed, hence the check before closing.
L0:     Me.Cursor = Cursors.Default
        If Lector IsNot Nothing AndAlso Not Lector.IsClosed Then Lector.Close()
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaGrid)")
    End Sub

    ''' <summary>
    ''' Asks for confirmation for each ticked option among attendance, advance and holiday; a No to
    ''' any of them cancels before the transaction opens. Every ticked row is then written inside
    ''' one transaction.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        On Error GoTo L2
        Dim Fila As Integer = 0
        If Me.ChkAsistencia.Checked = True Then
            If MsgBox("Deseas registrar las asistencias de los empleados seleccionados", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar el registro de las asistencias") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If Me.ChkAnticipos.Checked = True Then
            If MsgBox("Deseas registrar las anticipos de los empleados seleccionados", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar el registro de los anticipos") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If Me.ChkFestivo.Checked = True Then
            If MsgBox("Deseas registrar el dia festivo de los empleados seleccionados", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar el registro del dia festivo") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Me.Cursor = Cursors.WaitCursor

        On Error GoTo L1
        ' Errors from here on go to L1, which rolls the transaction back before the shared L2
        ' message; errors before this point only reach L2.
        Dim cmd = Glb_cnnServer.BeginTransaction()
        Dim Id_empleado, NombreCompleto, cve_depto, Actividad, Hora As String
        While Fila < Grid.Rows.Count
            ' The check cell value becomes a Boolean through its trimmed text, so True becomes
            ' "True" and then True.
            Dim BandChecked As Boolean = Trim(Grid.Rows(Fila).Cells("ColChkAsistencia").Value)
            Id_empleado = Trim(Grid.Rows(Fila).Cells("ColEmpleado").Value.ToString)
            cve_depto = Trim(Grid.Rows(Fila).Cells("ColDepartamento").Value.ToString)
            Actividad = Trim(Grid.Rows(Fila).Cells("ColPuesto").Value.ToString)
            ' Later options override earlier ones, so when several are ticked the last wins in the
            ' order Asist, Anti, Domi, Fest; with none ticked, Asist is used. Example: advance and
            ' holiday both ticked give "Fest".
            Hora = "Asist"
            If Me.ChkAsistencia.Checked = True Then
                Hora = "Asist"
            End If
            If Me.ChkAnticipos.Checked = True Then
                Hora = "Anti"
            End If
            If Me.ChkDomingo.Checked = True Then
                Hora = "Domi"
            End If
            If Me.ChkFestivo.Checked = True Then
                Hora = "Fest"
            End If
            If BandChecked = True Then
                ' Any existing 'Anti' movement for the employee and date is deleted first, so the
                ' insert replaces an advance, and registering an advance twice leaves a single
                ' row.
                Call EliminaAntiEmpleado(Id_empleado, Format(Me.DpFecha.Value, "yyyy/MM/dd"), cmd)
                ' A failed insert has already shown its own message; jumping to L1 then rolls back
                ' every row written so far.
                If Inserta_nominas_movimientos(Id_empleado, Format(Me.DpFecha.Value, "yyyy/MM/dd"), Hora, cve_depto, cmd) = False Then GoTo L1
            End If
            Fila = Fila + 1
        End While

        Me.Cursor = Cursors.Default
        ' The commit comes after all rows are written; the reload then shows the new markers and
        ' locks.
        cmd.Commit()
        MsgBox("los movimientos se registraron correctamente en la base de datos", MsgBoxStyle.Information, "Movimientos registrados correctamente")
        Call RellenaGrid()
        Exit Sub
' Falls through into L2, which restores the cursor and shows one general message.
L1:     cmd.Rollback()
L2:     Me.Cursor = Cursors.Default
        MsgBox("Error al registrar los movimientos", MsgBoxStyle.Critical, "Error al insertar el movimiento de nomina")

    End Sub

    ''' <summary>
    ''' Deletes the employee's 'Anti' movements for one date and company inside the caller's
    ''' transaction. It returns True on success; on an error it shows the message and returns False
    ''' without throwing, so the transaction stays open for the caller.
    ''' </summary>
    Private Function EliminaAntiEmpleado(ByVal VarEmpleado As String, ByVal VarFecha As String, ByVal TransaSql As SqlClient.SqlTransaction) As Boolean

        On Error GoTo L0
        Dim SqlStr As String : SqlStr = vbNullString
        SqlStr = SqlStr + " Delete from Nom_movimientos "
        SqlStr = SqlStr + " Where  fecha    = @Fecha     "
        SqlStr = SqlStr + " And    id_empleado = @Id_Empleado  "
        SqlStr = SqlStr + " And    hora In ('Anti')         "
        SqlStr = SqlStr + " And    id_empresa = @Id_Empresa"
        Dim Comando As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer, TransaSql)
        Comando.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Comando.Parameters.AddWithValue("@Id_Empleado", Trim(VarEmpleado))
        Comando.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        Return True
L0:     EliminaAntiEmpleado = False
        MsgBox(Err.Description, vbCritical, "Error al eliminar el anticipo")
    End Function

    ''' <summary>
    ''' Inserts one movement row inside the caller's transaction, using the employee, date and kind
    ''' passed in, and returns False after showing the message on any error.
    ''' </summary>
    Private Function Inserta_nominas_movimientos(ByVal VarEmpleado As String, ByVal VarFecha As String, ByVal VarHora As String, ByVal VarDepartamento As String, ByVal TransaSql As SqlClient.SqlTransaction) As Boolean
        On Error GoTo L0
        Dim SQLstring As String
        SQLstring = ""
        SQLstring = SQLstring + " Insert Into    "
        SQLstring = SQLstring + " Nom_Movimientos    "
        SQLstring = SQLstring + " ( id_empleado,    "
        SQLstring = SQLstring + " fecha,         "
        SQLstring = SQLstring + " hora,          "
        SQLstring = SQLstring + " movimiento,    "
        SQLstring = SQLstring + " checador,      "
        SQLstring = SQLstring + " glb_nombre_equipo_pc,  "
        SQLstring = SQLstring + " id_empresa,   "
        SQLstring = SQLstring + " fum,           "
        SQLstring = SQLstring + " id_usuario )   "
        SQLstring = SQLstring + " Values     (   "
        SQLstring = SQLstring + " @Id_Empleado,   "
        SQLstring = SQLstring + " @Fecha,      "
        SQLstring = SQLstring + " @Hora,       "
        ' movimiento and checador are stored as a fixed '0'; the machine, company and user come
        ' from the globals.
        SQLstring = SQLstring + " '0',           "
        SQLstring = SQLstring + " '0',           "
        SQLstring = SQLstring + " @Equipo,  "
        SQLstring = SQLstring + " @Id_Empresa,   "
        SQLstring = SQLstring + " @Fum,"
        SQLstring = SQLstring + " @Id_Usuario)        "
        Dim Comando As New SqlClient.SqlCommand(SQLstring, Glb_cnnServer, TransaSql)
        Comando.Parameters.AddWithValue("@Id_Empleado", Trim(VarEmpleado))
        Comando.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Comando.Parameters.AddWithValue("@Hora", Trim(VarHora))
        Comando.Parameters.AddWithValue("@Equipo", Trim(glb_nombre_equipo_pc))
        Comando.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        ' The modification stamp is the current local time as a yyyy/MM/dd HH:mm string.
        Comando.Parameters.AddWithValue("@Fum", Format(Date.Now(), "yyyy/MM/dd HH:mm"))
        Comando.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Id_Usuario))
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        Return True
L0:     Inserta_nominas_movimientos = False
        MsgBox(Err.Description, vbCritical, "Error al insertar el movimiento")
    End Function

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the branch shown when the combo gains focus into the global Glb_Id_Sucursal, before
    ''' the user picks another.
    ''' </summary>
    Private Sub CmbId_SucursalConsulta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbId_SucursalConsulta.GotFocus

        Glb_Id_Sucursal = Trim(CmbId_SucursalConsulta.Text)
    End Sub

    Private Sub BtnActivacionMultiple_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnActivacionMultiple.Click
        If Trim(UCase(Me.BtnActivacionMultiple.Text)) = "ACTIVAR TODOS" Then
            glb_contador = 0
            ' glb_contador is reused here as the row index and ends equal to the row count.
            While glb_contador <= Grid.Rows.Count - 1
                If Grid.Rows(glb_contador).Cells("ColChkAsistencia").ReadOnly = False Then Grid.Rows(glb_contador).Cells("ColChkAsistencia").Value = True
                glb_contador = glb_contador + 1
            End While
            Me.BtnActivacionMultiple.Text = "Desactivar todos"
            Me.BtnActivacionMultiple.BackColor = Color.LightPink
            Exit Sub
        Else
            glb_contador = 0
            While glb_contador <= Grid.Rows.Count - 1
                If Grid.Rows(glb_contador).Cells("ColChkAsistencia").ReadOnly = False Then Grid.Rows(glb_contador).Cells("ColChkAsistencia").Value = False
                glb_contador = glb_contador + 1
            End While
            Me.BtnActivacionMultiple.Text = "Activar todos"
            Me.BtnActivacionMultiple.BackColor = Color.LightGreen
        End If
    End Sub
End Class
