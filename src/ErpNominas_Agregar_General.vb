' Records and lists employee attendance movements in the Nom_Movimientos table through a Windows
' form that shares the connection Glb_cnnServer with the module helpers. On load the grid is
' styled, the filter controls are filled, and RellenaGridAsistencias runs the query that
' EstableceSqlAsistencias builds from the date range, branch, type, departments, movement
' checkboxes and text filter. To add a movement, the employee's data is loaded into the detail
' boxes through the glb_ employee globals and a movement type is chosen. The accept handler then
' runs its checks in a fixed order before InsertaMovtoAsistencia writes the row, which is then
' appended to the grid. Double-clicking a grid row deletes every movement of that employee on that
' date.
Imports System.Data.SqlClient
Imports misaNix.Erp_funciones_variables_globales
Imports misaNix.Erp_Nominas
Imports misaNix.Conexiones
Imports misaNix.NetVariables
Imports misaNix.VOficina

Public Class ErpNominas_Agregar_General

#Region "Declaracion de variables"
    ''' <summary>
    ''' These four fields are filled only by the grid double-click handler. Cve_Empleado and
    ''' Nom_Empleado come from the clicked row. Fecha1 holds the grid date as dd/MM/yyyy text, and
    ''' Fecha is the same date rebuilt as yyyy/MM/dd for the delete filter.
    ''' </summary>
    Dim Nom_Empleado As String
    Dim Cve_Empleado As String
    Dim Fecha As String
    Dim Fecha1 As String

#End Region
#Region "Funciones"
    ''' <summary>
    ''' Must run before any rows are added. RowTemplate styles apply only to rows created
    ''' afterwards, which is why the load handler calls this before RellenaGridAsistencias. A
    ''' missing column name raises an error that jumps to L0, so the later style lines are then
    ''' skipped.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo L0
        GridAsistencias.Columns.Item("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridAsistencias.Columns.Item("ColEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridAsistencias.Columns.Item("ColHora").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridAsistencias.Columns.Item("ColDepto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridAsistencias.Columns.Item("ColMovto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        GridAsistencias.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular)
        GridAsistencias.RowTemplate.DefaultCellStyle.SelectionBackColor = Color.Khaki
        GridAsistencias.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al formatear grid")
    End Sub

    ''' <summary>
    ''' Selects the first entry in each filter combo so the first query in the load handler has
    ''' values to read. Only the branch combo, which pubRellenarCboSucursales fills at runtime, is
    ''' guarded by a count check. The two movement-type combos are set to index 0 without one.
    ''' </summary>
    Public Sub MuestraCbos()
        Rellenar_lista_nominas_departamentos(LstDeptos, "TODOS", "TODOS")
        CboTipoConsulta.SelectedIndex = 0

        CmbTipoMovtoAsistencias.SelectedIndex = 0

        pubRellenarCboSucursales(CmbId_SucursalConsulta, True)
        If CmbId_SucursalConsulta.Items.Count >= 1 Then CmbId_SucursalConsulta.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Clears the employee detail boxes and three of the shared glb_ employee globals, hides the
    ''' Friday and Saturday boxes, and returns the vacation controls to their idle state. The period
    ''' combo keeps a single "0" item. That value matters because InsertaMovtoAsistencia stores the
    ''' first five characters of the combo text as movimiento, so a non-vacation entry is saved with
    ''' movimiento "0".
    ''' </summary>
    Private Sub ResetAsistencias()
        TxtNombreEmpleadoAsistencias.Text = ""
        ChkViernes.Checked = False
        ChkSabado.Checked = False
        ChkViernes.Enabled = False
        ChkSabado.Enabled = False
        TxtEstatusAsistencias.Text = ""
        TxtDepartamentoAsistencias.Text = ""
        TxtNombreDepartamentoAsistencias.Text = ""
        TxtTipoEmpleadoAsistencias.Text = ""
        TxtCargoAsistencias.Text = ""
        glb_estatus_empleado = ""
        glb_departamento_empleado = ""
        glb_puesto_empleado = ""
        CmbPeriodosVacacionesAsistencias.Items.Clear()
        CmbPeriodosVacacionesAsistencias.Items.Add("0")
        CmbPeriodosVacacionesAsistencias.Text = "0"
        CmbPeriodosVacacionesAsistencias.Visible = False
        TxtDiasPagAsistencias.Visible = False
        TxtDiasTomAsistencias.Visible = False
        txtDiasRestAsistencias.Visible = False
        TxtDiasPagAsistencias.Text = "0"
        TxtDiasTomAsistencias.Text = "0"
        txtDiasRestAsistencias.Text = "0"
    End Sub

    ''' <summary>
    ''' Builds the listing query as text. The two dates are inlined as yyyy/MM/dd literals, and the
    ''' other filters use @ placeholders. RellenaGridAsistencias always supplies all four
    ''' parameters, whether or not the optional clauses below include their placeholders.
    ''' </summary>
    Private Function EstableceSqlAsistencias() As String
        Dim SQLstring As String = ""

        SQLstring = SQLstring & " Select         "
        SQLstring = SQLstring & " r.id_empresa, "
        SQLstring = SQLstring & " ne.id_sucursal,"
        SQLstring = SQLstring & " nm.fecha,      "
        SQLstring = SQLstring & " nm.id_empleado,   "
        SQLstring = SQLstring & " nm.hora,       "
        SQLstring = SQLstring & " ne.cve_depto,   "
        ' A correlated subquery rather than a join. An employee whose cve_depto has no
        ' Nom_Departamentos row still appears, with the text SIN_DEPTO.
        SQLstring = SQLstring & " Coalesce((Select descripcion From Nom_Departamentos nd where nd.cve_depto=ne.cve_depto),'SIN_DEPTO') Departamento,"
        SQLstring = SQLstring & " ne.nombre,    "
        SQLstring = SQLstring & " nm.movimiento "
        SQLstring = SQLstring & " From  Nom_Empleados ne  "
        ' Only employees with an active (Estatus=1) relation to the current company are listed.
        ' The movements join uses the same company through r.id_empresa.
        SQLstring = SQLstring & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        SQLstring = SQLstring & " and  r.id_empresa = @id_empresa and r.Estatus=1 "
        SQLstring = SQLstring & " Inner Join Nom_Movimientos nm  on nm.id_empleado = ne.id_empleado "
        SQLstring = SQLstring & " And   nm.id_empresa = r.id_empresa"
        SQLstring = SQLstring & " Where  nm.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") & "'"
        SQLstring = SQLstring & " And   nm.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "'"

        If Trim(CmbId_SucursalConsulta.Text) <> "" And _
        Trim(CmbId_SucursalConsulta.Text) <> "TODOS" And _
        Trim(CmbId_SucursalConsulta.Text) <> "TODAS" Then
            SQLstring = SQLstring & " And ne.id_sucursal = @id_sucursal"
        End If

        If Trim(CboTipoConsulta.Text) <> "" And _
        Trim(CboTipoConsulta.Text) <> "TODOS" And _
        Trim(CboTipoConsulta.Text) <> "TODAS" Then
            SQLstring = SQLstring & " And ne.tipo = @tipo"
        End If

        ' Crear_filtro_nominas_departamentos returns the department clause from the selections in
        ' LstDeptos, and it is appended verbatim.
        SQLstring = SQLstring & Crear_filtro_nominas_departamentos(LstDeptos)

        ' Each checked box contributes its movement code, and each unchecked box contributes an
        ' empty string.
        Dim VarAsist As String
        If ChkAsist.Checked = True Then VarAsist = "ASIST" Else VarAsist = ""
        Dim VarFalta As String
        If ChkFalta.Checked = True Then VarFalta = "FALTA" Else VarFalta = ""
        Dim VarVaca As String
        If ChkVaca.Checked = True Then VarVaca = "VACA" Else VarVaca = ""
        Dim VarAnti As String
        If ChkAnti.Checked = True Then VarAnti = "ANTI" Else VarAnti = ""
        Dim VarDomi As String
        If ChkDomi.Checked = True Then VarDomi = "DOMI" Else VarDomi = ""
        Dim VarFest As String
        If ChkFest.Checked = True Then VarFest = "FEST" Else VarFest = ""

        ' The hora filter is added only when at least one box is checked. With none checked, rows
        ' of every code are returned.
        If Len(VarVaca) >= 1 Or _
            Len(VarAsist) >= 1 Or _
            Len(VarFalta) >= 1 Or _
            Len(VarDomi) >= 1 Or _
            Len(VarFest) >= 1 Or _
            Len(VarAnti) >= 1 Then

            ' Unchecked codes stay in the list as ''. For example, with only ASIST and FALTA
            ' checked the clause is In ('','ASIST','FALTA','','',''). The empty entries can match
            ' only rows whose hora is an empty string.
            SQLstring = SQLstring & " And hora In ('" & VarVaca & "','" & VarAsist & "','" & VarFalta & "','" & VarAnti & "','" & VarDomi & "','" & VarFest & "')   "
        End If

        If Trim(TxtCodEmpleadoConsulta.Text) <> "" Then

            ' The code is compared with Like and no added wildcards, so it matches exactly unless
            ' the user types % or _. The same text also matches any name that contains it.
            SQLstring = SQLstring & " And ( ne.id_empleado Like (@filtro)   "
            SQLstring = SQLstring & "Or     ne.nombre Like ('%' + @filtro + '%'))  "

        End If

        ' Sorting by name and then date groups each employee's movements together in date order.
        SQLstring = SQLstring & " Order By ne.nombre Asc, nm.fecha Asc, ne.id_empleado Asc "

        EstableceSqlAsistencias = SQLstring
    End Function

    ''' <summary>
    ''' Clears and refills GridAsistencias from the current filters. The column order in the
    ''' Rows.Add call must match the grid's columns, and the accept handler appends rows in the same
    ''' order. The title bar shows the row count, for example "(3) ASISTENCIAS EMPLEADOS".
    ''' </summary>
    Private Sub RellenaGridAsistencias()
        On Error GoTo L0
        Dim SQLstring As String = ""
        SQLstring = EstableceSqlAsistencias()

        Dim Comando As New SqlClient.SqlCommand(SQLstring, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Comando.Parameters.AddWithValue("@id_sucursal", Trim(CmbId_SucursalConsulta.Text))
        Comando.Parameters.AddWithValue("@tipo", Trim(CboTipoConsulta.Text))
        Comando.Parameters.AddWithValue("@filtro", Trim(TxtCodEmpleadoConsulta.Text))
        ' The reader is opened on the shared connection. It is closed on both the normal path and
        ' the error path, because SqlClient allows only one open reader per connection unless
        ' multiple active result sets are enabled.
        Dim Leer As SqlClient.SqlDataReader = Comando.ExecuteReader

        glb_contador = 0

        Me.Cursor = Cursors.WaitCursor
        GridAsistencias.Rows.Clear()
        Barra.Value = 0

        If Leer.HasRows = True Then
            Do While Leer.Read
                ' The first cell holds the fixed text "Borrar". The date is shown as dd/MM/yyyy,
                ' and the double-click handler relies on that layout when it rebuilds the date for
                ' deletion.
                GridAsistencias.Rows.Add("Borrar", _
                Format(Leer.Item("fecha"), "dd/MM/yyyy"), _
                Trim(Leer.Item("id_empleado")), _
                Trim(Leer.Item("nombre")), _
                Trim(Leer.Item("hora")), _
                Trim(Leer.Item("cve_depto")), _
                Trim(Leer.Item("departamento")), _
                Trim(Leer.Item("movimiento")), _
                Trim(Leer.Item("id_empresa")), _
                Trim(Leer.Item("id_sucursal")))

                glb_contador = glb_contador + 1
                ' The total row count is not known while the reader is streaming, so the maximum
                ' is raised one step ahead of the value and the bar always looks full. After three
                ' rows, Maximum and Value are both 3.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If


        Leer.Close()
        Comando.Dispose()

        Me.Cursor = Cursors.Default
        Me.Text = "(" & Trim(CStr(glb_contador)) & ") ASISTENCIAS EMPLEADOS"

        Exit Sub
L0:
        ' Leer is still Nothing if the error happened before ExecuteReader returned, so it is
        ' closed only when it was opened.
        If Leer IsNot Nothing Then Leer.Close()
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Returns the department's own limite_empleados plus the sum of every
    ''' Nom_Limites_departamentos row for that department and company whose date range covers
    ''' DpFechaAsistencias. For example, a base of 10 plus one covering range of 5 gives 15. The
    ''' department is looked up by the text in TxtDepartamentoAsistencias and by
    ''' glb_usuario_hosting. The function returns 0 when no department row matches or when any step
    ''' fails.
    ''' </summary>
    Private Function ChecaEmpleadosDisponibles() As Integer
        On Error GoTo L0
        Dim SQLstring As String = ""
        SQLstring = SQLstring & " Select  limite_empleados +        "
        ' Coalesce turns a missing sum into 0, so a department with no covering range returns just
        ' its base limit.
        SQLstring = SQLstring & " (Select CoalEsce(Sum(limite_empleados),0)  "
        SQLstring = SQLstring & " From    Nom_Limites_departamentos nld  "
        SQLstring = SQLstring & " Where   nld.cve_depto = nd.cve_depto "
        SQLstring = SQLstring & " And     nld.id_empresa = nd.id_empresa "
        SQLstring = SQLstring & " And     nld.fecha_inicial <= '" & Format(DpFechaAsistencias.Value, "yyyy/MM/dd") & "'  "
        SQLstring = SQLstring & " And     nld.fecha_final   >= '" & Format(DpFechaAsistencias.Value, "yyyy/MM/dd") & "') As limite_empleados "
        SQLstring = SQLstring & " From    Nom_Departamentos nd    "
        SQLstring = SQLstring & " Where   nd.departamento        = @departamento   "
        SQLstring = SQLstring & " And     nd.glb_usuario_hosting = @usuario_hosting               "

        Dim Comando As New SqlClient.SqlCommand(SQLstring, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@departamento", Trim(TxtDepartamentoAsistencias.Text))
        Comando.Parameters.AddWithValue("@usuario_hosting", Trim(CStr(glb_usuario_hosting)))
        Dim Leer As SqlClient.SqlDataReader = Comando.ExecuteReader

        ChecaEmpleadosDisponibles = 0

        If Leer.HasRows = True Then
            Leer.Read()

            ChecaEmpleadosDisponibles = Leer.Item("limite_empleados")
        End If


        Leer.Close()
        Comando.Dispose()
        Exit Function
L0:
        ChecaEmpleadosDisponibles = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al checar limite de empleados disponibles")

    End Function

    ''' <summary>
    ''' Counts the distinct employees of the department in TxtDepartamentoAsistencias who have a
    ''' movement on the DpFechaAsistencias date for the current company. Rows with hora 'Anti' or
    ''' 'Vaca' are excluded. An aggregate query always returns one row, so the result is the count,
    ''' or 0 on error.
    ''' </summary>
    Private Function ChecadasEmpleadosxDia() As Integer
        On Error GoTo L0
        Dim SQLstring As String = ""
        SQLstring = SQLstring & " Select Count(Distinct(nm.id_empleado)) As empleados       "
        SQLstring = SQLstring & " From Nom_Empleados ne     "
        SQLstring = SQLstring & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        SQLstring = SQLstring & " and  r.id_empresa = @id_empresa and r.Estatus=1"
        SQLstring = SQLstring & " Inner Join Nom_Movimientos nm on nm.id_empleado   = ne.id_empleado      "
        SQLstring = SQLstring & " And r.id_empresa = nm.id_empresa "
        SQLstring = SQLstring & " Where  nm.fecha        = '" & Format(DpFechaAsistencias.Value, "yyyy/MM/dd") & "'   "
        SQLstring = SQLstring & " And ne.cve_departamento = @departamento"
        SQLstring = SQLstring & " And nm.hora not in  ('Anti','Vaca')    "

        Dim Comando As New SqlClient.SqlCommand(SQLstring, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Comando.Parameters.AddWithValue("@departamento", Trim(TxtDepartamentoAsistencias.Text))
        Dim Leer As SqlClient.SqlDataReader = Comando.ExecuteReader

        ChecadasEmpleadosxDia = 0

        If Leer.HasRows = True Then
            Leer.Read()

            ChecadasEmpleadosxDia = Leer.Item("empleados")
        End If

        Leer.Close()
        Comando.Dispose()
        Exit Function
L0:
        ChecadasEmpleadosxDia = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al checar limite de empleados disponibles por dia")
    End Function

    ''' <summary>
    ''' Inserts one Nom_Movimientos row and returns True, or returns False after showing the error.
    ''' The accept handler checks the result only for its first call. The later 'Anti' calls ignore
    ''' it, but any failure still shows its message box.
    ''' </summary>
    Private Function InsertaMovtoAsistencia(ByVal VarEmpleado As String, _
                                            ByVal VarFecha As String, _
                                            ByVal VarHora As String) As Boolean
        On Error GoTo L0
        Dim SQLstring As String = ""
        SQLstring = SQLstring & " Insert Into    "
        SQLstring = SQLstring & " Nom_Movimientos "
        SQLstring = SQLstring & " (id_empleado,     "
        SQLstring = SQLstring & " fecha_y_hora,  "
        SQLstring = SQLstring & " fecha,         "
        SQLstring = SQLstring & " hora,          "
        SQLstring = SQLstring & " movimiento,    "
        SQLstring = SQLstring & " glb_nombre_equipo_pc, "
        SQLstring = SQLstring & " id_empresa,  "
        SQLstring = SQLstring & " fum,           "
        SQLstring = SQLstring & " id_usuario )   "
        SQLstring = SQLstring & " Values (       "
        SQLstring = SQLstring & " @id_empleado, "
        SQLstring = SQLstring & " @fecha,    "
        ' Both fecha_y_hora and fecha receive the same yyyy/MM/dd text, so the stored
        ' date-and-time value carries no time of day.
        SQLstring = SQLstring & " @fecha,    "
        SQLstring = SQLstring & " @hora,     "
        SQLstring = SQLstring & " @movimiento,"
        SQLstring = SQLstring & " @nombre_equipo_pc,  "
        SQLstring = SQLstring & " @id_empresa,   "
        SQLstring = SQLstring & " @fum,   "
        SQLstring = SQLstring & " @id_usuario)        "

        Dim Comando As New SqlClient.SqlCommand(SQLstring, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@id_empleado", Trim(VarEmpleado))
        Comando.Parameters.AddWithValue("@fecha", Trim(VarFecha))
        Comando.Parameters.AddWithValue("@hora", Trim(VarHora))
        ' Stores the first five characters of the vacation period text. When the type is not VACA,
        ' the combo holds "0", so "0" is stored.
        Comando.Parameters.AddWithValue("@movimiento", Trim(Mid(CmbPeriodosVacacionesAsistencias.Text, 1, 5)))
        Comando.Parameters.AddWithValue("@nombre_equipo_pc", Trim(glb_nombre_equipo_pc))
        Comando.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        ' fum is the current local time, truncated to the minute.
        Comando.Parameters.AddWithValue("@fum", Format(Date.Now(), "yyyy/MM/dd HH:mm"))
        Comando.Parameters.AddWithValue("@id_usuario", Trim(CStr(Glb_Id_Usuario)))
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        'SI SE AGREGO UN ASISTENCIA ENTONCES SE PROCEDE A BORRAR EL ANTICIPO SI EXISTE
        If Trim(UCase(VarHora)) = "ASIST" Then
            ' Elimina_TablaOFI receives a where clause built as text. The quote doubling protects
            ' only the employee code. The result is compared as a row count, and the message is
            ' shown only when at least one row was removed.
            If Elimina_TablaOFI("Nom_Movimientos", "id_empleado = '" & Replace(Trim(VarEmpleado), "'", "''") & "' And " & _
                                                                "fecha = '" & Trim(VarFecha) & "' And " & _
                                                                "hora = 'Anti' And id_empresa = '" & Trim(Glb_Id_Empresa) & "'", Nothing) >= 1 Then
                MsgBox("El empleado tiene anticipo se va a cambiar por asistencia", MsgBoxStyle.Information, "Anticipo eliminado correctamente")
            End If
        End If

        ' Returning here keeps the normal path from falling through into the L0 error branch.
        Return True
L0:
        InsertaMovtoAsistencia = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( InsertaMovtoAsistencia )")
    End Function
#End Region
#Region "Evento load del formulario"
    ''' <summary>
    ''' Runs the first load in order: style the grid, fill the filters, then query. The query
    ''' depends on the combos that MuestraCbos sets.
    ''' </summary>
    Private Sub ErpNominas_Agregar_General_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Me.DoubleBuffered = True
        FormateaGrid()

        Me.Opacity = 0.95
        MuestraCbos()
        RellenaGridAsistencias()

        ' Forces the bar to full. This covers the case where the query returned no rows and the
        ' loop never moved it.
        Barra.Value = Barra.Maximum
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Ocurrio un error al cargar los valores iniciales")
    End Sub


#End Region
#Region "Evento size changed del formulario"
    ''' <summary>
    ''' Fits the grid between the two panels with a fixed 42-pixel allowance. For example, a form
    ''' 700 high with panels of 100 and 80 gives a grid 478 high. On Error Resume Next suppresses
    ''' any exception from setting the height, so resizing never shows a message.
    ''' </summary>
    Private Sub ErpNominas_Agregar_General_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
        GridAsistencias.Height = Me.Height - Panel_inferior.Height - Panel_superior.Height - 42
    End Sub

#End Region
#Region "Evento got focus del textbox códio de empleado de asistencias "
    Private Sub TxtCodEmpleadoAsistencias_GotFocus(sender As Object, e As EventArgs) Handles TxtCodEmpleadoAsistencias.GotFocus
        pubResalta(TxtCodEmpleadoAsistencias)
    End Sub

#End Region
#Region "Evento key down del textbox códio de empleado de asistencias "
    ''' <summary>
    ''' Enter moves focus to the search button. That move raises LostFocus on the code box, which
    ''' loads the employee.
    ''' </summary>
    Private Sub TxtCodEmpleadoAsistencias_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCodEmpleadoAsistencias.KeyDown
        If e.KeyCode = Keys.Enter Then CmdBuscaEmpleadoAsistencias.Focus()
    End Sub
#End Region
#Region "Evento lost focus del textbox códio de empleado de asistencias "
    ''' <summary>
    ''' Loads the employee named by the typed code into the detail boxes.
    ''' Traer_datos_nominas_empleado returns the name, and the other boxes are then copied from glb_
    ''' globals read right after it.
    ''' </summary>
    Private Sub TxtCodEmpleadoAsistencias_LostFocus(sender As Object, e As EventArgs) Handles TxtCodEmpleadoAsistencias.LostFocus
        If Trim(TxtCodEmpleadoAsistencias.Text) <> "" Then
            TxtNombreEmpleadoAsistencias.Text = Traer_datos_nominas_empleado(Trim(TxtCodEmpleadoAsistencias.Text), True)
            TxtTipoEmpleadoAsistencias.Text = Trim(glb_tipo_empleado)
            TxtEstatusAsistencias.Text = Trim(glb_estatus_empleado)
            TxtDepartamentoAsistencias.Text = Trim(glb_departamento_empleado)
            TxtNombreDepartamentoAsistencias.Text = glb_nombre_departamento_empleado
            TxtCargoAsistencias.Text = Trim(glb_puesto_empleado)

            ' Enters this branch only when no type came back, the box is not empty, and the code
            ' does not match exactly one active relation for the company. Only then is the
            ' selector dialog opened.
            If Len(glb_tipo_empleado) <= 0 And Len(TxtCodEmpleadoAsistencias.Text) >= 1 And ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado " & _
                                                                             " And  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoAsistencias.Text) & "' ", Nothing) <> 1 Then

                'VAMOS A LIMPIAR ESTOS VALORESDE DIAS Y PERIDOS SOLO CUANDO SE VAN A CARGAR LOS PERIDOS
                CmbPeriodosVacacionesAsistencias.Items.Clear()
                CmbPeriodosVacacionesAsistencias.Items.Add("0")
                CmbPeriodosVacacionesAsistencias.Text = "0"
                CmbPeriodosVacacionesAsistencias.Visible = False
                TxtDiasPagAsistencias.Visible = False
                TxtDiasTomAsistencias.Visible = False
                txtDiasRestAsistencias.Visible = False
                TxtDiasPagAsistencias.Text = "0"
                TxtDiasTomAsistencias.Text = "0"
                txtDiasRestAsistencias.Text = "0"

                ' Opens the selector with the typed text as its filter. The code box is then
                ' replaced with the chosen employee.
                CmdBuscaEmpleadoAsistencias_Click(sender, e)

                ' When the chosen code has an active relation, this handler is called again to
                ' reload every detail box, including the department name that the button handler
                ' does not fill. If glb_tipo_empleado comes back filled, the inner call skips this
                ' branch, so the selector is not reopened.
                If ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado " & _
                                                                             " And  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoAsistencias.Text) & "' ", Nothing) <> 0 Then
                    TxtCodEmpleadoAsistencias_LostFocus(sender, e)
                End If


            End If

            DpFechaAsistencias.Focus()
        End If
    End Sub

#End Region
#Region "Evento click del botón buscar empleado de asistencias "
    ''' <summary>
    ''' Presets the filter of the Erp_Sel_Empleado dialog and shows it modally. After the dialog
    ''' closes, the code box takes whatever glb_empleado holds, and the detail boxes are reloaded
    ''' from that code.
    ''' </summary>
    Private Sub CmdBuscaEmpleadoAsistencias_Click(sender As Object, e As EventArgs) Handles CmdBuscaEmpleadoAsistencias.Click
        On Error GoTo L0
        My.Forms.Erp_Sel_Empleado.TxtFiltro.Text = Trim(TxtCodEmpleadoAsistencias.Text)
        My.Forms.Erp_Sel_Empleado.ShowDialog()
        TxtCodEmpleadoAsistencias.Text = Trim(glb_empleado)
        TxtNombreEmpleadoAsistencias.Text = Traer_datos_nominas_empleado(Trim(TxtCodEmpleadoAsistencias.Text), True)
        TxtTipoEmpleadoAsistencias.Text = Trim(glb_tipo_empleado)
        TxtEstatusAsistencias.Text = Trim(glb_estatus_empleado)
        TxtDepartamentoAsistencias.Text = Trim(glb_departamento_empleado)
        TxtCargoAsistencias.Text = Trim(glb_puesto_empleado)

        DpFechaAsistencias.Focus()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar los datos del empleado")
    End Sub

#End Region
#Region "Evento lost focus del combobox Tipo de movimiento de asistencias "
    ''' <summary>
    ''' Runs when focus leaves the movement type. It sets the Friday and Saturday extras and the
    ''' vacation controls, which the accept handler reads later.
    ''' </summary>
    Private Sub CmbTipoMovto_LostFocus(sender As Object, e As EventArgs) Handles CmbTipoMovtoAsistencias.LostFocus

        ' The abbreviated day name depends on the culture, so both the Spanish and English forms
        ' of Thursday are accepted.
        If UCase(Format(DpFechaAsistencias.Value, "ddd")) = "JUE" Or _
           UCase(Format(DpFechaAsistencias.Value, "ddd")) = "THU" Then

            ' The extra days are offered only for an ASIST entry by an EVENTUAL employee whose
            ' department box reads "SI". On a Thursday that misses any condition, the boxes keep
            ' their previous state. Only a non-Thursday date clears them.
            If UCase(Trim(CmbTipoMovtoAsistencias.Text)) = "ASIST" And _
               Trim(TxtTipoEmpleadoAsistencias.Text) = "EVENTUAL" AndAlso _
               Trim(TxtDepartamentoAsistencias.Text) = "SI" Then
                ChkViernes.Checked = True
                ChkSabado.Checked = True
                ChkViernes.Enabled = True
                ChkSabado.Enabled = True
            End If
        Else
            ChkViernes.Checked = False
            ChkSabado.Checked = False
            ChkViernes.Enabled = False
            ChkSabado.Enabled = False
        End If

        If UCase(Trim(CmbTipoMovtoAsistencias.Text)) = "VACA" Then
            ' Fills the period combo and the three day boxes for the employee. The first period is
            ' selected below so that the remaining-days box reflects it.
            Rellenar_lista_periodos_vacacionales_empleado(CmbPeriodosVacacionesAsistencias, TxtDiasPagAsistencias, TxtDiasTomAsistencias, txtDiasRestAsistencias, Trim(TxtCodEmpleadoAsistencias.Text))

            ' With no open period, the controls are hidden and zeroed and focus returns to the
            ' code box. The accept handler's remaining-days check then stops any VACA entry,
            ' because that box holds "0".
            If CmbPeriodosVacacionesAsistencias.Items.Count <= 0 Then
                CmbPeriodosVacacionesAsistencias.Visible = False
                TxtDiasPagAsistencias.Visible = False
                TxtDiasTomAsistencias.Visible = False
                txtDiasRestAsistencias.Visible = False
                TxtDiasPagAsistencias.Text = "0"
                TxtDiasTomAsistencias.Text = "0"
                txtDiasRestAsistencias.Text = "0"
                MsgBox("El empleado no cuenta con un periodo de vacaciones abierto, verifica periodos vacacionales para poder continuar", MsgBoxStyle.Critical, "Periodo de Vacaciones Incorrecto")
                TxtCodEmpleadoAsistencias.Focus()
                Exit Sub
            Else
                CmbPeriodosVacacionesAsistencias.Visible = True
                TxtDiasPagAsistencias.Visible = True
                TxtDiasTomAsistencias.Visible = True
                txtDiasRestAsistencias.Visible = True
                CmbPeriodosVacacionesAsistencias.SelectedIndex = 0
            End If
        Else
            CmbPeriodosVacacionesAsistencias.Items.Clear()
            CmbPeriodosVacacionesAsistencias.Items.Add("0")
            CmbPeriodosVacacionesAsistencias.Text = "0"
            CmbPeriodosVacacionesAsistencias.Visible = False
            TxtDiasPagAsistencias.Visible = False
            TxtDiasTomAsistencias.Visible = False
            txtDiasRestAsistencias.Visible = False
            TxtDiasPagAsistencias.Text = "0"
            TxtDiasTomAsistencias.Text = "0"
            txtDiasRestAsistencias.Text = "0"
        End If
    End Sub

#End Region
#Region "Evento click del botón aceptar asistencias "
    ''' <summary>
    ''' Validates and saves one movement. The checks run in order: the employee exists, the employee
    ''' is not INACTIVO, the same code is not already recorded that day, VACA has remaining days,
    ''' and no other non-Anti movement exists that day. A failed check shows a message, usually
    ''' resets the form, and returns before anything is written.
    ''' </summary>
    Private Sub CmdAceptarAsistencias_Click(sender As Object, e As EventArgs) Handles CmdAceptarAsistencias.Click
        ' Empty day boxes are set to "0" so the CInt conversion in the vacation check below has a
        ' number to read.
        If Len(TxtDiasPagAsistencias.Text) <= 0 Then TxtDiasPagAsistencias.Text = "0"
        If Len(TxtDiasTomAsistencias.Text) <= 0 Then TxtDiasTomAsistencias.Text = "0"
        If Len(txtDiasRestAsistencias.Text) <= 0 Then txtDiasRestAsistencias.Text = "0"

        'CHECAMOS SI EXISTE EL EMPLEADO
        If ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado " & _
                            " And  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoAsistencias.Text) & "' ", Nothing) <= 0 Then
            MsgBox("La clave del empleado no existe en la base de datos", MsgBoxStyle.Information, "El empleado no existe")
            Exit Sub
        End If

        'CHECAMOS ESTATUS DEL EMPLEADO SI ES INACTIVO
        If Trim(TxtEstatusAsistencias.Text) = "INACTIVO" Then
            MsgBox("El empleado seleccionado presenta un estatus Inactivo, imposible continuar", MsgBoxStyle.Critical, "El estatus del empleado es incorrecto")
            Exit Sub
        End If

        'CHECAMOS SI LA ASISTENCIA EXISTE
        If ExisteValorTabla("Nom_Movimientos", "id_empleado = '" & Replace(Trim(TxtCodEmpleadoAsistencias.Text), "'", "''") & "' And " & _
                                                                "hora = '" & Trim(CmbTipoMovtoAsistencias.Text) & "' And " & _
                                                                "fecha = '" & Format(DpFechaAsistencias.Value, "yyyy/MM/dd") & "' And id_empresa = '" & Trim(Glb_Id_Empresa) & "'", Nothing) >= 1 Then
            MsgBox("El empleado : " & TxtCodEmpleadoAsistencias.Text & " - " & TxtNombreEmpleadoAsistencias.Text & Chr(13) & _
                   "ya cuenta con registro de : " & Trim(CmbTipoMovtoAsistencias.Text) & ", el dia : " & _
                   Format(DpFechaAsistencias.Value, "dd/MM/yyyy") & Chr(13) & _
                   "no es posible ingresarle otro movimiento con la misma fecha", MsgBoxStyle.Information, "Registro de empleado existente")

            ResetAsistencias()
            TxtCodEmpleadoAsistencias.Focus()
            Exit Sub
        End If

        'SI ES UN DIA DE VACACIONES Y COMO LIMITE TOMA EL TOTAL DE LOS DIAS DE VACACIONES
        If UCase(Trim(CmbTipoMovtoAsistencias.Text)) = "VACA" And CInt(txtDiasRestAsistencias.Text) <= 0 And IsNumeric(txtDiasRestAsistencias.Text) = True Then
            MsgBox("El Movimiento que deseas agregar no esta permitido," & Chr(13) & _
                   "debido a que el empleado no tiene dias disponibles," & Chr(13) & _
                   "en el periodo seleccionado, verifica que el periodo sea correcto " & Chr(13) & _
                   "o debes asignar un nuevo periodo vacacional al empleado ", MsgBoxStyle.Information, "Sin dias disponibles en el periodo vacacional")

            ResetAsistencias()
            TxtCodEmpleadoAsistencias.Focus()
            Exit Sub
        End If

        'CHECAMOS SI TIENE REGISTRO DE ASISTENCIA PARA ESTA FECHA INDEPENDIENTEMENTE DEL TIPO DE MOVIMIENTO , ESTO NO SE PERMITE
        If ExisteValorTabla("Nom_Movimientos", "id_empleado = '" & Replace(Trim(TxtCodEmpleadoAsistencias.Text), "'", "''") & "' And " & _
                                            "fecha = '" & Format(DpFechaAsistencias.Value, "yyyy/MM/dd") & "' And " & _
                                            "hora not in ('Anti') And id_empresa = '" & Trim(Glb_Id_Empresa) & "' ", Nothing) >= 1 Then
            MsgBox("El empleado : " & Trim(TxtCodEmpleadoAsistencias.Text) & " - " & Trim(TxtNombreEmpleadoAsistencias.Text) & Chr(13) &
                   "ya cuenta con registro de movimiento " & Chr(13) &
                   "registrado en la fecha seleccionada : " & Format(DpFechaAsistencias.Value, "dd/MM/yyyy") & Chr(13) &
                   "" & "", MsgBoxStyle.Critical, "Movimiento de empleado existente")

            ResetAsistencias()
            TxtCodEmpleadoAsistencias.Focus()
            Exit Sub
        End If

        If Not InsertaMovtoAsistencia(Trim(TxtCodEmpleadoAsistencias.Text), _
                               Format(DpFechaAsistencias.Value, "yyyy/MM/dd"), _
                               Trim(CmbTipoMovtoAsistencias.Text)) Then Exit Sub

        ' On a Thursday entry, the Friday box adds an 'Anti' row for the next day and the Saturday
        ' box adds one for the day after. These inserts are not checked against existing movements
        ' on those days.
        If ChkViernes.Checked = True Then
            InsertaMovtoAsistencia(Trim(TxtCodEmpleadoAsistencias.Text), _
                                   Format(DateAdd(DateInterval.Day, 1, DpFechaAsistencias.Value), "yyyy/MM/dd"), _
                                   "Anti")
        End If

        If ChkSabado.Checked = True Then
            InsertaMovtoAsistencia(Trim(TxtCodEmpleadoAsistencias.Text), _
                                   Format(DateAdd(DateInterval.Day, 2, DpFechaAsistencias.Value), "yyyy/MM/dd"), _
                                   "Anti")
        End If

        ' Glb_Id_Sucursal is a shared global. It is overwritten here with the employee's branch so
        ' the new grid row can show it.
        Glb_Id_Sucursal = DameValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado " & _
                                        " and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Replace(Trim(TxtCodEmpleadoAsistencias.Text), "'", "''") & "' ", "ne.id_sucursal", Nothing)

        ' Appends the row in the same column order as RellenaGridAsistencias, so refreshing is not
        ' needed to see it. The movement column repeats the five-character period text that was
        ' inserted.
        GridAsistencias.Rows.Add("Borrar", _
                                 Format(DpFechaAsistencias.Value, "dd/MM/yyy"), _
                                 Trim(TxtCodEmpleadoAsistencias.Text), _
                                 Trim(TxtNombreEmpleadoAsistencias.Text), _
                                 Trim(CmbTipoMovtoAsistencias.Text), _
                                 Trim(TxtDepartamentoAsistencias.Text), _
                                 Trim(TxtNombreDepartamentoAsistencias.Text), _
                                 Trim(Mid(CmbPeriodosVacacionesAsistencias.Text, 1, 5)), _
                                 Trim(Glb_Id_Empresa), _
                                 Trim(Glb_Id_Sucursal))

        ' Advances the date by one day and returns focus to Accept. Pressing Accept again then
        ' records the same employee and type on the following day.
        DpFechaAsistencias.Value = DateAdd(DateInterval.Day, 1, DpFechaAsistencias.Value)
        CmdAceptarAsistencias.Focus()
    End Sub
#End Region
#Region "Eventos click de los botones refrescar "
    ''' <summary>
    ''' Requeries with the filters as they are now, discarding any rows the accept handler appended
    ''' locally.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        RellenaGridAsistencias()
    End Sub

#End Region
#Region "Evento cell content double click del grid asistencias "
    ''' <summary>
    ''' Deletes every Nom_Movimientos row of the clicked row's employee, date and company, not just
    ''' the one movement shown. Other grid rows for that employee and date stay visible until a
    ''' refresh.
    ''' </summary>
    Private Sub GridAsistencias_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridAsistencias.CellContentDoubleClick
        On Error GoTo L0
        Cve_Empleado = Trim(GridAsistencias.Rows(GridAsistencias.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString)
        Nom_Empleado = Trim(GridAsistencias.Rows(GridAsistencias.CurrentCell.RowIndex).Cells("ColNombre").Value.ToString)
        Fecha1 = Trim(GridAsistencias.Rows(GridAsistencias.CurrentCell.RowIndex).Cells("ColFecha").Value.ToString)
        ' Rebuilds the date from the dd/MM/yyyy grid text by position. Characters 7 to 10 are the
        ' year, 4 and 5 the month, and 1 and 2 the day, giving yyyy/MM/dd.
        Fecha = Mid(Fecha1, 7, 4) & "/" & Mid(Fecha1, 4, 2) & "/" & Mid(Fecha1, 1, 2)

        If MsgBox("Deseas eliminar movimientos del dia : (" & Trim(Fecha1) & ") al empleado : " & Chr(13) & _
                  Trim(Nom_Empleado), MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                  "Eliminar movimientos del empleado") = vbYes Then

            ' The grid row is removed only when the delete reports at least one affected row.
            If Elimina_TablaOFI("Nom_Movimientos", "id_empleado = '" & Replace(Trim(Cve_Empleado), "'", "''") & "' And fecha = '" & Replace(Trim(Fecha), "'", "''") & "' And id_empresa= '" & Replace(Trim(Glb_Id_Empresa), "'", "''") & "'", Nothing) < 1 Then Exit Sub
            GridAsistencias.Rows.RemoveAt(GridAsistencias.CurrentCell.RowIndex)
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al eliminar los movimientros del empleado")
    End Sub
#End Region
#Region "Eventos click de botones cancelar y de los controles label de vacaciones "
    Private Sub CmdCancelarAsistencias_Click(sender As Object, e As EventArgs) Handles CmdCancelarAsistencias.Click
        ResetAsistencias()
        TxtCodEmpleadoAsistencias.Focus()
    End Sub

    Private Sub DpFecha_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaAsistencias.KeyDown
        If e.KeyCode = Keys.PageDown Then
            ' PageDown moves one day forward and PageUp one day back, keeping only the date part.
            DpFechaAsistencias.Value = Funcion_Incrementa_fecha(DpFechaAsistencias.Value, 1).Date
        End If

        If e.KeyCode = Keys.PageUp Then
            DpFechaAsistencias.Value = Funcion_Incrementa_fecha(DpFechaAsistencias.Value, -1).Date
        End If
    End Sub

    ''' <summary>
    ''' Clicking any of the three day boxes shows a message explaining what that box holds.
    ''' </summary>
    Private Sub LblDt_Click(sender As Object, e As EventArgs) Handles TxtDiasTomAsistencias.Click
        MsgBox("(DT) Dias Tomados - Indica la cantidad de dias que el empleado Tomo dias a cuenta de vacaciones", MsgBoxStyle.Information, "Dias Tomados")
    End Sub

    Private Sub LblDp_Click(sender As Object, e As EventArgs) Handles TxtDiasPagAsistencias.Click
        MsgBox("(DP) Dias Pagados - Indica la cantidad de dias que el empleado cobro como pago por dias de vacaciones", MsgBoxStyle.Information, "Dias Tomados")
    End Sub

    Private Sub LblDR_Click(sender As Object, e As EventArgs) Handles txtDiasRestAsistencias.Click
        MsgBox("(DR) Dias Restantes - Indica la cantidad de dias que el empleado puede aun disponer en el periodo de vacaciones indicado", MsgBoxStyle.Information, "Dias Tomados")
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
#End Region


    ''' <summary>
    ''' PageDown and PageUp move the start date by one day. The value is formatted as dd/MM/yyyy and
    ''' parsed back with CDate, which leaves it at midnight. The query uses only the yyyy/MM/dd
    ''' part.
    ''' </summary>
    Private Sub DpFechaIniConsulta_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaIniConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            DpFechaIniConsulta.Value = CDate(Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, 1), "dd/MM/yyyy"))
        End If

        If e.KeyCode = Keys.PageUp Then
            DpFechaIniConsulta.Value = CDate(Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, -1), "dd/MM/yyyy"))
        End If
    End Sub

    ''' <summary>
    ''' Same one-day stepping as for the start date, applied to the end of the query range.
    ''' </summary>
    Private Sub DpFechaFinConsulta_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaFinConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            DpFechaFinConsulta.Value = CDate(Format(Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, 1), "dd/MM/yyyy"))
        End If

        If e.KeyCode = Keys.PageUp Then
            DpFechaFinConsulta.Value = CDate(Format(Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, -1), "dd/MM/yyyy"))
        End If
    End Sub
End Class
