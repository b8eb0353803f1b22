' Shows a searchable list of the current company's employees and returns the chosen one through
' shared globals rather than a return value. Load formats the grid, sets the default combo values,
' and loads rows only when a filter is already present. RellenaGrid first calls CuentaRegistros to
' size the progress bar and title, then runs the query from EstableceSql and fills the grid.
' Entering or clicking a cell copies that row into the globals. Enter, double-click or Accept
' close the form keeping the choice, while Escape or Cancel clear the employee key first.
Imports System.Data.SqlClient

Public Class Erp_Sel_Empleado

    Private Sub FormateaGrid()
        ' An error, such as a column name not in the grid, shows a message and skips the remaining
        ' style settings instead of stopping the load.
        On Error GoTo L0
        Grid.Columns.Item("ColCveEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColDepartamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid)")
    End Sub

    Private Sub ErpNominas_Sel_Empleado_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Puts the status combo back on its first entry and empties the filter and rows, so a
        ' later showing does not start with the previous search.
        CmbEstatusConsulta.SelectedIndex = 0
        TxtFiltro.Text = ""
        Grid.Rows.Clear()
    End Sub

    Private Sub ErpNominas_Sel_Empleado_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.DoubleBuffered() = True
        FormateaGrid()
        CmbEstatusConsulta.SelectedIndex = 1
        CmbTipoConsulta.SelectedIndex = 0
        ' Rows load on open only when the filter already holds text; otherwise the user must press
        ' Enter in the filter or click Refresh.
        If Trim(TxtFiltro.Text) <> "" Then
            RellenaGrid()
        End If
    End Sub

    Private Sub Erm_Sel_Empleado_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Errors while resizing the grid are ignored so a resize never interrupts the user.
        On Error Resume Next
        Grid.Height = Me.Height - Panel_Inferior.Height - 40
    End Sub

    ''' <summary>
    ''' Counts the employees linked to the current company that meet the filter, status and type
    ''' conditions; RellenaGrid uses this number for the bar maximum and the title.
    ''' </summary>
    Private Function CuentaRegistros() As Integer
        On Error GoTo L0

        Dim reg As Integer
        Dim Sql As String = ""
        Sql += " Select Coalesce(Count(*),0) As registros "
        Sql += " From   Nom_Empleados ne   left join Nom_Rel_Emp_Emp as r on (ne.id_empleado = r.id_empleado)           "
        Sql += " Where  r.id_empresa = @id_empresa "
        ' The filter matches a substring of either the name or the employee key, e.g. "12" matches
        ' key 0123 as well as any name containing 12.
        If Trim(TxtFiltro.Text) <> "" Then
            Sql += " And (ne.nombre Like '%' + @filtro + '%'           "
            Sql += "  Or  ne.id_empleado Like '%' + @filtro + '%' )       "
        End If
        If Trim(CmbEstatusConsulta.Text) <> "" And Trim(CmbEstatusConsulta.Text) <> "TODOS" And Trim(CmbEstatusConsulta.Text) <> "TODAS" Then
            Sql += " And  ne.estatus = @estatus "
        End If
        If Trim(CmbTipoConsulta.Text) <> "" And Trim(CmbTipoConsulta.Text) <> "TODOS" And Trim(CmbTipoConsulta.Text) <> "TODAS" Then
            Sql += " And  ne.tipo = @tipo "
        End If
        Dim Cmd_Reg As New SqlCommand(Sql, Conexiones.Glb_cnnServer())
        Cmd_Reg.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        ' All four parameters are added every time, even when the SQL text does not use @filtro,
        ' @estatus or @tipo.
        Cmd_Reg.Parameters.AddWithValue("@filtro", Trim(TxtFiltro.Text))
        Cmd_Reg.Parameters.AddWithValue("@estatus", Trim(CmbEstatusConsulta.Text))
        Cmd_Reg.Parameters.AddWithValue("@tipo", Trim(CmbTipoConsulta.Text))
        reg = Cmd_Reg.ExecuteScalar
        Cmd_Reg.Dispose()
        Return reg
L0:
        ' Any failure returns 0 after showing the message.
        reg = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( CuentaRegistros )")
        Return reg
    End Function

    Private Function EstableceSql() As String
        Dim Cadena As String
        Dim Sql As String = ""
        Sql += " Select       "
        Sql += " ne.id_empleado, "
        Sql += " ne.nombre,   "
        Sql += " ne.tipo,     "
        Sql += " ne.id_puesto,   "
        ' Each correlated subquery returns the description, or SIN_PUESTO / SIN_DEPTO when no
        ' matching row exists.
        Sql += " Coalesce((Select descripcion From nom_Puestos np where  np.id_puesto=ne.id_puesto),'SIN_PUESTO') Puesto,"
        Sql += " ne.cve_depto,   "
        Sql += " Coalesce((Select descripcion From nom_Departamentos nd where  nd.cve_depto=ne.cve_depto),'SIN_DEPTO') departamento,"
        Sql += " ne.estatus   "
        Sql += " From Nom_Empleados ne  left join Nom_Rel_Emp_Emp as r on (ne.id_empleado = r.id_empleado) "
        Sql += " Where r.id_empresa = @id_empresa "
        If Trim(TxtFiltro.Text) <> "" Then
            Sql += " And  ( ne.nombre Like '%' + @filtro + '%'         "
            Sql += "   Or   ne.id_empleado Like '%' + @filtro + '%' )     "
        End If
        If Trim(CmbEstatusConsulta.Text) <> "TODOS" Then
            Sql += " And ne.estatus = @estatus       "
        End If
        If Trim(CmbTipoConsulta.Text) <> "TODOS" Then
            Sql += " And ne.tipo = @tipo             "
        End If
        Sql += " Order By ne.nombre Asc "
        Cadena = Sql
        Return Cadena
    End Function

    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String
        Dim Max As Integer
        Sql = EstableceSql()
        Grid.Rows.Clear()
        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        ' The count runs before the reader is opened so Barra.Maximum is set before the loop
        ' advances the bar.
        Max = CuentaRegistros()
        Barra.Maximum = Max
        Barra.Value = 0
        ' glb_contador is both the index of the row just added and the bar position, so it must
        ' start at 0 with the emptied grid.
        glb_contador = 0
        Me.Text = "(" & Trim(CStr(Max)) & ") EMPLEADOS ENCONTRADOS"
        'Instruccion SQL
        Dim Cmd As New SqlCommand(Sql, Conexiones.Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@filtro", Trim(TxtFiltro.Text))
        Cmd.Parameters.AddWithValue("@estatus", Trim(CmbEstatusConsulta.Text))
        Cmd.Parameters.AddWithValue("@tipo", Trim(CmbTipoConsulta.Text))
        'Se obtiene los datos
        Dim Dr As SqlDataReader = Cmd.ExecuteReader()
        'Comprobamos que hay informacion 
        If Dr.HasRows = True Then
            Me.Cursor = Cursors.WaitCursor
            'Se recorre la tabla 
            While Dr.Read()
                Grid.Rows.Add(
                           Trim(Dr("id_empleado")),
                           Trim(Dr("nombre")),
                           Trim(Dr("tipo")),
                           Trim(Dr("puesto")),
                           Trim(Dr("cve_depto")),
                           Trim(Dr("departamento")),
                           Trim(Dr("estatus"))
                           )
                ' Any status other than ACTIVO paints the row light pink, marking inactive
                ' employees.
                If Trim(Dr("estatus")) <> "ACTIVO" Then
                    Grid.Rows(glb_contador).DefaultCellStyle.BackColor = Color.LightPink
                End If
                glb_contador = glb_contador + 1
                ' The bar advances by one per row read, reaching Max when every counted row has
                ' been added.
                Barra.Value = glb_contador
            End While
        End If
        Me.Cursor = Cursors.Default
        Dr.Close()
        'Se libera el Comand 
        Cmd.Dispose()
        Grid.Focus()
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        ' The reader is closed only if it was opened before the error.
        If Dr IsNot Nothing Then Dr.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGrid )")
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
        Grid.Focus()
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        If Grid.Rows.Count >= 1 Then
            ' Copies the current row's employee key, department key, department name and employee
            ' name into the globals the caller reads after the form closes.
            glb_empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCveEmpleado").Value)
            glb_departamento_empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColDepartamento").Value)
            glb_nombre_departamento_empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNomDepto").Value)
            glb_nomEmpleadoSelmodal = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombreEmpleado").Value)
            ' The title shows the choice as "key - name".
            Me.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCveEmpleado").Value) + " - " + Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombreEmpleado").Value)

        Else
            ' With no rows, every selection global is emptied so no previous choice is reported.
            glb_empleado = ""
            glb_departamento_empleado = ""
            glb_nombre_departamento_empleado = ""
            glb_nomEmpleadoSelmodal = ""
        End If
    End Sub

    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        CmdAceptar_Click(sender, e)
    End Sub

    Private Sub Grid_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Entering a cell by keyboard or mouse updates the selection the same way a click does.
        Grid_CellContentClick(sender, e)
    End Sub

    Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs) Handles Grid.KeyDown
        ' Enter accepts and Escape cancels, but only while the grid itself has focus.
        If e.KeyCode = Keys.Enter And Grid.Focused = True Then
            CmdAceptar_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape And Grid.Focused = True Then
            CmdCancelar_Click(sender, e)
        End If
    End Sub

    Private Sub TxtFiltro_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtFiltro.KeyDown
        If e.KeyCode = Keys.Enter Then
            RellenaGrid()
            ' Focus moves to Refresh after the search so a second Enter does not repeat it from
            ' the text box.
            CmdRefrescar.Focus()
        End If
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        ' Accept keeps the last selected employee; a key holding only spaces is stored as an empty
        ' string.
        If Len(Trim(glb_empleado)) = 0 Then
            glb_empleado = ""
        End If
        Me.Close()
    End Sub

    Private Sub CmdCancelar_Click(sender As Object, e As EventArgs) Handles CmdCancelar.Click
        ' Cancel clears only the employee key; the department and name globals keep their last
        ' values.
        glb_empleado = ""
        Grid.Rows.Clear()
        Me.Close()
    End Sub

End Class
