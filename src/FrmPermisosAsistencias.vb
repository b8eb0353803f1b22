Public Class FrmPermisosAsistencias

    ''' <summary>
    ''' Every stored procedure call in this form goes through GetConsultaSP on this object. Each
    ''' call passes a dictionary whose "nameProcedure" entry holds the procedure name and whose "@"
    ''' entries hold its parameters, and gets a DataTable back.
    ''' </summary>
    Dim _consultasGenericasRH As New consultasGenericasPermisosRH
    Dim miBackWorker As New miBackWorker

    Dim selectOperation As Integer = 0 '0=SELECT 1=INSERT 2=UPDATE 3=CONSULTA
    ''' <summary>
    ''' Id of the permission loaded by cmdModificar. ModificarDatos reads it and refuses to run
    ''' while it is 0, and CmdAceptar and CmdCancela reset it to 0.
    ''' </summary>
    Dim idPermisoModificar As Integer = 0

    Private Sub FrmPermisosAsistencias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list filter starts on the first day of the current month, so on the 17th it starts
        ' on the 1st. The end filter keeps its designer value.
        dtp_InicioFiltro.Value = New DateTime(Date.Now.Year, Date.Now.Month, 1)
        ModificaBotones(True)
        ' The type combos must be bound before their SelectedIndex is set on the next lines.
        CargarComboboxTipos()
        cmbTipoPermiso.SelectedIndex = 0
        cmb_TiposFiltros.SelectedIndex = 0
    End Sub
    Private Sub chkTodosEmpleados_CheckedChanged(sender As Object, e As EventArgs) Handles chkTodosEmpleados.CheckedChanged
        If chkTodosEmpleados.Checked = True Then
            txtIdempleado.Enabled = False
            btnBuscarEmpleado.Enabled = False
            Button1.Enabled = False
            Me.Grid.Rows.Clear()
            Me.Grid.Rows.Add(0, "TODOS", 0, "X")
        Else
            txtIdempleado.Enabled = True
            btnBuscarEmpleado.Enabled = True
            Button1.Enabled = True
            Me.Grid.Rows.Clear()
        End If
    End Sub
    ''' <summary>
    ''' The end date applies only to a range. When the box is unchecked, NuevoRegistro and
    ''' ModificarDatos send the start date as the end date.
    ''' </summary>
    Private Sub chkRangoDias_CheckedChanged(sender As Object, e As EventArgs) Handles chkRangoDias.CheckedChanged
        If chkRangoDias.Checked = True Then
            dtpFechaFin.Enabled = True
        Else
            dtpFechaFin.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Checked means the permission covers the whole day, so the hour pickers are ignored and the
    ''' saved hours become 00:00:00 to 23:59:59.
    ''' </summary>
    Private Sub chkHoras_CheckedChanged(sender As Object, e As EventArgs) Handles chkHoras.CheckedChanged
        If chkHoras.Checked = True Then
            dtpHoraInicio.Enabled = False
            dtpHoraFin.Enabled = False
        Else
            dtpHoraInicio.Enabled = True
            dtpHoraFin.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Resets the detail tab to an empty permission for one day and all day.
    ''' </summary>
    Private Sub LimpiarInfo()
        Me.txtIdempleado.Clear()
        Me.txtNombreEmpleado.Clear()
        Me.chkTodosEmpleados.Checked = False
        Me.Grid.Rows.Clear()
        ' The box is set to True and then to False so CheckedChanged fires even when the box was
        ' already unchecked. That way the handler always disables dtpFechaFin.
        Me.chkRangoDias.Checked = True
        Me.chkRangoDias.Checked = False
        ' Same trick in reverse: chkHoras ends up checked and its handler has just disabled both
        ' hour pickers.
        Me.chkHoras.Checked = False
        Me.chkHoras.Checked = True
        Me.txtObservaciones.Clear()
        Me.cmbTipoPermiso.SelectedIndex = 0
        Me.txtNombreEmpleado.Clear()
    End Sub
    ''' <summary>
    ''' True enables every detail input and False disables them, as in view mode. pnlBaseData is
    ''' left alone here because ModificaBotones controls it.
    ''' </summary>
    Private Sub bloquearData(opc As Boolean)
        If opc Then
            chkTodosEmpleados.Enabled = True
            txtIdempleado.Enabled = True
            btnBuscarEmpleado.Enabled = True
            Button1.Enabled = True
            Grid.Enabled = True
            chkRangoDias.Enabled = True
            chkHoras.Enabled = True
            dtpFechaInicio.Enabled = True
            dtpFechaFin.Enabled = True
            dtpHoraInicio.Enabled = True
            dtpHoraFin.Enabled = True
            txtObservaciones.Enabled = True
            cmbTipoPermiso.Enabled = True
        Else
            chkTodosEmpleados.Enabled = False
            txtIdempleado.Enabled = False
            btnBuscarEmpleado.Enabled = False
            Button1.Enabled = False
            Grid.Enabled = False
            chkRangoDias.Enabled = False
            chkHoras.Enabled = False
            dtpFechaInicio.Enabled = False
            dtpFechaFin.Enabled = False
            dtpHoraInicio.Enabled = False
            dtpHoraFin.Enabled = False
            txtObservaciones.Enabled = False
            cmbTipoPermiso.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Chooses the employee for the list filter. Erp_Sel_Empleado hands its choice back through
    ''' glb_empleado and glb_nomEmpleadoSelmodal, and an empty glb_empleado means nothing was
    ''' picked. cmdRefrescar reads TxtIdClienteSE as the employee filter.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim selectempleados As New Erp_Sel_Empleado
        Call selectempleados.ShowDialog()

        If glb_empleado = "" Then
            TxtIdClienteSE.Clear()
            TxtNomClienteSE.Clear()
        Else
            TxtIdClienteSE.Text = glb_empleado
            TxtNomClienteSE.Text = glb_nomEmpleadoSelmodal
        End If
    End Sub
    ''' <summary>
    ''' Same picker as Button3_Click, but it fills the boxes Button1 reads to add an employee row to
    ''' the permission grid. The id is set before the name, so txtIdempleado_TextChanged sees a
    ''' non-empty id and leaves the name alone.
    ''' </summary>
    Private Sub btnBuscarEmpleado_Click(sender As Object, e As EventArgs) Handles btnBuscarEmpleado.Click
        Dim selectempleados As New Erp_Sel_Empleado
        Call selectempleados.ShowDialog()

        If glb_empleado = "" Then
            txtIdempleado.Clear()
            txtNombreEmpleado.Clear()
        Else
            txtIdempleado.Text = glb_empleado
            txtNombreEmpleado.Text = glb_nomEmpleadoSelmodal
        End If
    End Sub
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' The duplicate check and the added row use the id and name text boxes, which hold either
        ' the last search result or what the user typed.
        If Not String.IsNullOrWhiteSpace(txtIdempleado.Text.Trim()) Or Not String.IsNullOrWhiteSpace(txtNombreEmpleado.Text.Trim()) Then
            Dim empleadoYaExiste As Boolean = False
            For Each fila As DataGridViewRow In Me.Grid.Rows
                If Not fila.IsNewRow AndAlso fila.Cells(0).Value IsNot Nothing Then
                    If fila.Cells(0).Value.ToString() = txtIdempleado.Text.Trim() Then
                        empleadoYaExiste = True
                        Exit For
                    End If
                End If
            Next
            If Not empleadoYaExiste Then
                ' Columns are id, name, a value 0 and "X". Both boxes are cleared whether or not
                ' the id was already in the grid.
                Me.Grid.Rows.Add(txtIdempleado.Text.Trim(), txtNombreEmpleado.Text.Trim(), 0, "X")
                Me.txtIdempleado.Clear()
                Me.txtNombreEmpleado.Clear()
            Else
                Me.txtIdempleado.Clear()
                Me.txtNombreEmpleado.Clear()
            End If
        End If
    End Sub
    Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        ' Column 3 holds the "X" mark, so clicking it removes that employee. A RowIndex of -1 is
        ' the header row and is ignored.
        If e.ColumnIndex = 3 AndAlso e.RowIndex >= 0 Then
            Grid.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub
    ''' <summary>
    ''' Emptying the filter id also empties its name, so the pair never shows a name without an id.
    ''' </summary>
    Private Sub TxtIdClienteSE_TextChanged(sender As Object, e As EventArgs) Handles TxtIdClienteSE.TextChanged
        If String.IsNullOrWhiteSpace(Me.TxtIdClienteSE.Text.Trim()) Or String.IsNullOrWhiteSpace(Me.TxtIdClienteSE.Text.Trim()) Then
            Me.TxtNomClienteSE.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the name box tied to the id box. Clearing the id, by hand or through LimpiarInfo or
    ''' Button1, clears the name.
    ''' </summary>
    Private Sub txtIdempleado_TextChanged(sender As Object, e As EventArgs) Handles txtIdempleado.TextChanged
        If String.IsNullOrWhiteSpace(Me.txtIdempleado.Text.Trim()) Or String.IsNullOrWhiteSpace(Me.txtIdempleado.Text.Trim()) Then
            Me.txtNombreEmpleado.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Opens FrmModalSabados as a modal dialog, and nothing is read back from it here.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim calendarioSab As New FrmModalSabados
        Call calendarioSab.ShowDialog()
    End Sub
    ''' <summary>
    ''' The id comes from column 0 of the selected list row. Assigning its string to an Integer
    ''' converts it, and text that is not a number throws into the Catch below.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdModificar.Click
        selectOperation = 2
        idPermisoModificar = 0
        Try
            If DGV_Permisos.SelectedRows.Count > 0 Then
                Dim id As Integer = DGV_Permisos.SelectedRows(0).Cells(0).Value.ToString()
                idPermisoModificar = id
                ' Order matters here. The inputs are unlocked and cleared first, and only then
                ' does ObtenerDatos load the stored values. ModificaBotones(0) passes 0, which
                ' converts to False and switches to detail mode on tab 1.
                bloquearData(True)
                LimpiarInfo()
                ObtenerDatos(id)
                ModificaBotones(0)
            Else
                MsgBox("Por favor, selecciona una fila primero.", vbExclamation, "Sin selección")
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Error: " & ex.Message, vbCritical, "Error en cmdModificar_Click")
        End Try
    End Sub
    ''' <summary>
    ''' View-only path: the inputs are locked before the data is loaded, and CmdAceptar with
    ''' selectOperation 3 only returns to the list. idPermisoModificar is not set, so this path
    ''' cannot save.
    ''' </summary>
    Private Sub cmdConsultar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConsultar.Click
        selectOperation = 3
        Try
            If DGV_Permisos.SelectedRows.Count > 0 Then
                Dim id As Integer = DGV_Permisos.SelectedRows(0).Cells(0).Value.ToString()
                bloquearData(False)
                ObtenerDatos(id)
                ModificaBotones(0)
            Else
                MsgBox("Por favor, selecciona una fila primero.", vbExclamation, "Sin selección")
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Error: " & ex.Message, vbCritical, "Error en cmdConsultar_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Cancels the selected permission and then reloads the list. The reload also runs when the
    ''' user answers No in the confirmation inside EliminarPermisos.
    ''' </summary>
    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        Try
            If DGV_Permisos.SelectedRows.Count > 0 Then
                Dim id As Integer = DGV_Permisos.SelectedRows(0).Cells(0).Value.ToString()
                EliminarPermisos(id)
                cmdRefrescar_Click(Nothing, Nothing)
            Else
                MsgBox("Por favor, selecciona una fila primero.", vbExclamation, "Sin selección")
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Error: " & ex.Message, vbCritical, "Error en cmdConsultar_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new permission: selectOperation 1 makes CmdAceptar call NuevoRegistro. The form is
    ''' cleared to one day, all day, with no employees.
    ''' </summary>
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNuevo.Click
        selectOperation = 1
        bloquearData(True)
        LimpiarInfo()
        ModificaBotones(0)
    End Sub
    ''' <summary>
    ''' The three If blocks run in sequence, not as ElseIf. Each block sets selectOperation back to
    ''' 0, so once one block has run, the later checks fail. The form goes back to the list whether
    ''' the save worked or not, and the save routines report their own result in a message box.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdAceptar.Click
        If selectOperation = 1 Then 'INSERT
            NuevoRegistro()
            SSTab.SelectedIndex = 0
            LimpiarInfo()
            bloquearData(False)
            cmdRefrescar_Click(Nothing, Nothing)
            selectOperation = 0 '0=SELECT 1=INSERT 2=UPDATE 3=CONSULTA
            ModificaBotones(True)
        End If
        If selectOperation = 2 Then 'UPDATE
            ModificarDatos()
            SSTab.SelectedIndex = 0
            LimpiarInfo()
            bloquearData(False)
            cmdRefrescar_Click(Nothing, Nothing)
            selectOperation = 0 '0=SELECT 1=INSERT 2=UPDATE 3=CONSULTA
            ModificaBotones(True)
        End If
        If selectOperation = 3 Then 'CONSULTAR DEL GRID
            SSTab.SelectedIndex = 0
            LimpiarInfo()
            bloquearData(False)
            cmdRefrescar_Click(Nothing, Nothing)
            selectOperation = 0 '0=SELECT 1=INSERT 2=UPDATE 3=CONSULTA
            ModificaBotones(True)
        End If
        idPermisoModificar = 0
    End Sub
    ''' <summary>
    ''' Drops whatever the detail tab holds, without saving, and returns to list mode with a
    ''' refreshed list.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdCancela.Click
        ModificaBotones(True)
        SSTab.SelectedIndex = 0
        LimpiarInfo()
        bloquearData(False)
        cmdRefrescar_Click(Nothing, Nothing)
        selectOperation = 0 '0=SELECT 1=INSERT 2=UPDATE 3=CONSULTA
        idPermisoModificar = 0
    End Sub
    ''' <summary>
    ''' True is list mode: tab 0, the action buttons on, Accept and Cancel off, and the detail panel
    ''' disabled. False is the reverse, for editing or viewing on tab 1.
    ''' </summary>
    Private Sub ModificaBotones(opc As Boolean)
        If opc Then
            SSTab.SelectedIndex = 0
            cmdNuevo.Enabled = True
            cmdModificar.Enabled = True
            cmdConsultar.Enabled = True
            cmdEliminar.Enabled = True
            cmdEnviarEmailContactos.Enabled = True
            CmdAceptar.Enabled = False
            CmdCancela.Enabled = False
            pnlBaseData.Enabled = False
        Else
            SSTab.SelectedIndex = 1
            cmdNuevo.Enabled = False
            cmdModificar.Enabled = False
            cmdConsultar.Enabled = False
            cmdEliminar.Enabled = False
            cmdEnviarEmailContactos.Enabled = False
            CmdAceptar.Enabled = True
            CmdCancela.Enabled = True
            pnlBaseData.Enabled = True
        End If
    End Sub
    Private Sub NuevoRegistro()
            Try
                If Grid.Rows.Count <= 0 Then
                MsgBox("No se seleccionaron empleados para este permiso.")
                Exit Sub
            End If
            Dim dtDatos As New DataTable()
            dtDatos.Columns.Add("IdPermiso", GetType(Integer))
            dtDatos.Columns.Add("DiaInicio", GetType(Date))
            dtDatos.Columns.Add("DiaFin", GetType(Date))
            dtDatos.Columns.Add("HoraInicio", GetType(TimeSpan))
            dtDatos.Columns.Add("HoraFin", GetType(TimeSpan))
            dtDatos.Columns.Add("RangoFechas", GetType(Boolean))
            dtDatos.Columns.Add("TodoElDia", GetType(Boolean))
            dtDatos.Columns.Add("TipoPermiso", GetType(Integer))
            dtDatos.Columns.Add("Observaciones", GetType(String))
            dtDatos.Columns.Add("Estatus", GetType(boolean))
            dtDatos.Columns.Add("UsuarioFum", GetType(String))
            dtDatos.Columns.Add("Fum", GetType(Date))
            ' IdPermiso is 0 because the permission is new. Without a range, DiaFin repeats
            ' DiaInicio: a start of March 5 gives DiaFin March 5. For all day, only TimeOfDay is
            ' kept from the parsed values, so the date in them does not matter and the hours
            ' become 00:00:00 and 23:59:59. Estatus is always True and Fum is the current time.
            dtDatos.Rows.Add(0,
                                dtpFechaInicio.Value,
                                IIf(chkRangoDias.Checked = True, dtpFechaFin.Value, dtpFechaInicio.Value),
                             IIf(chkHoras.Checked = True, DateTime.Parse("01/01/2001 00:00:00").TimeOfDay, dtpHoraInicio.Value.TimeOfDay),
                             IIf(chkHoras.Checked = True, DateTime.Parse("01/01/2001 23:59:59").TimeOfDay, dtpHoraFin.Value.TimeOfDay),
                              IIf(chkRangoDias.Checked = True, True, False),
                              IIf(chkHoras.Checked = True, True, False),
                                cmbTipoPermiso.SelectedValue,
                                txtObservaciones.Text.ToString.Trim,
                                True,
                                Glb_Usuario,
                                Date.Now)
            Dim dtEmpleados As New DataTable()
            dtEmpleados.Columns.Add("Valor", GetType(Integer))
            For Each row As DataGridViewRow In Grid.Rows
                If Not row.IsNewRow Then
                    Dim cellValue As Object = row.Cells(0).Value
                    If cellValue IsNot Nothing AndAlso IsNumeric(cellValue) Then
                        dtEmpleados.Rows.Add(CInt(cellValue))
                    End If
                End If
            Next
            Dim consultaarmada As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
                                                {"nameProcedure", "rh.ABC_Permisos_Asistencias"},
                                                {"@opc", 1},
                                                {"@IdPermiso", 0},
                                                {"@Usuario", Glb_Usuario},
                                                {"@Data", dtDatos},
                                                {"@Empleados", dtEmpleados},
                                                {"@iError", 0},
                                                {"@msg", ""}}
            ' The first column of the result must be an Integer. Success needs exactly one row
            ' with the value 1: one row of 1 succeeds, while two rows of 1 or none show the error.
            ' An empty result shows no message at all.
            Dim dt As DataTable = _consultasGenericasRH.GetConsultaSP(consultaarmada)
            If dt.Rows.Count > 0 Then
                If dt.AsEnumerable().Count(Function(row) row.Field(Of Integer)(0) = 1) = 1 Then
                    MsgBox("Registro ingresado correctamente")
                Else
                    MsgBox("Error en el registro del permiso")
                End If
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
    Private Sub ModificarDatos()
        Try
            If Grid.Rows.Count <= 0 Then
                MsgBox("No se seleccionaron empleados para este permiso.")
                Exit Sub
            End If
            ' idPermisoModificar is only non-zero after cmdModificar has loaded a row, so this
            ' blocks an update that did not come from that button.
            If idPermisoModificar = 0 Then
                MsgBox("Error en el permiso seleccionado para modificar.")
                Exit Sub
            End If
            Dim dtDatos As New DataTable()
            dtDatos.Columns.Add("IdPermiso", GetType(Integer))
            dtDatos.Columns.Add("DiaInicio", GetType(Date))
            dtDatos.Columns.Add("DiaFin", GetType(Date))
            dtDatos.Columns.Add("HoraInicio", GetType(TimeSpan))
            dtDatos.Columns.Add("HoraFin", GetType(TimeSpan))
            dtDatos.Columns.Add("RangoFechas", GetType(Boolean))
            dtDatos.Columns.Add("TodoElDia", GetType(Boolean))
            dtDatos.Columns.Add("TipoPermiso", GetType(Integer))
            dtDatos.Columns.Add("Observaciones", GetType(String))
            dtDatos.Columns.Add("Estatus", GetType(Boolean))
            dtDatos.Columns.Add("UsuarioFum", GetType(String))
            dtDatos.Columns.Add("Fum", GetType(Date))
            ' IdPermiso inside the table stays 0. The procedure gets the id from the @IdPermiso
            ' parameter below.
            dtDatos.Rows.Add(0,
                             dtpFechaInicio.Value,
                            IIf(chkRangoDias.Checked = True, dtpFechaFin.Value, dtpFechaInicio.Value),
                            IIf(chkHoras.Checked = True, DateTime.Parse("01/01/2001 00:00:00").TimeOfDay, dtpHoraInicio.Value.TimeOfDay),
                            IIf(chkHoras.Checked = True, DateTime.Parse("01/01/2001 23:59:59").TimeOfDay, dtpHoraFin.Value.TimeOfDay),
                            IIf(chkRangoDias.Checked = True, True, False),
                            IIf(chkHoras.Checked = True, True, False),
                            cmbTipoPermiso.SelectedValue,
                            txtObservaciones.Text.ToString.Trim,
                            True,
                            Glb_Usuario,
                             Date.Now)
            Dim dtEmpleados As New DataTable()
            dtEmpleados.Columns.Add("Valor", GetType(Integer))
            For Each row As DataGridViewRow In Grid.Rows
                If Not row.IsNewRow Then
                    Dim cellValue As Object = row.Cells(0).Value
                    If cellValue IsNot Nothing AndAlso IsNumeric(cellValue) Then
                        dtEmpleados.Rows.Add(CInt(cellValue))
                    End If
                End If
            Next
            Dim consultaarmada As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
                                        {"nameProcedure", "rh.ABC_Permisos_Asistencias"},
                                        {"@opc", 2},
                                        {"@IdPermiso", idPermisoModificar},
                                        {"@Usuario", Glb_Usuario},
                                        {"@Data", dtDatos},
                                        {"@Empleados", dtEmpleados},
                                        {"@iError", 0},
                                        {"@msg", ""}}
            Dim dt As DataTable = _consultasGenericasRH.GetConsultaSP(consultaarmada)
            ' Unlike NuevoRegistro, an empty result also shows the error message. Success still
            ' needs exactly one row whose first column is 1.
            If dt.Rows.Count > 0 AndAlso dt.AsEnumerable().Count(Function(row) row.Field(Of Integer)(0) = 1) = 1 Then
                MsgBox("Registro modificado correctamente")
            Else
                MsgBox("Error en el registro del permiso")
            End If

        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
    Private Sub EliminarPermisos(idPermisoSel As Integer)
        Dim resultado As DialogResult = MessageBox.Show("¿Estás seguro de que deseas cancelar este permiso?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If resultado = DialogResult.Yes Then
            Try
                Dim dtDatos As New DataTable()
                dtDatos.Columns.Add("IdPermiso", GetType(Integer))
                dtDatos.Columns.Add("DiaInicio", GetType(Date))
                dtDatos.Columns.Add("DiaFin", GetType(Date))
                dtDatos.Columns.Add("HoraInicio", GetType(TimeSpan))
                dtDatos.Columns.Add("HoraFin", GetType(TimeSpan))
                dtDatos.Columns.Add("RangoFechas", GetType(Boolean))
                dtDatos.Columns.Add("TodoElDia", GetType(Boolean))
                dtDatos.Columns.Add("TipoPermiso", GetType(Integer))
                dtDatos.Columns.Add("Observaciones", GetType(String))
                dtDatos.Columns.Add("Estatus", GetType(Boolean))
                dtDatos.Columns.Add("UsuarioFum", GetType(String))
                dtDatos.Columns.Add("Fum", GetType(Date))
                Dim dtEmpleados As New DataTable()
                dtEmpleados.Columns.Add("Valor", GetType(Integer))
                Dim consultaarmada As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
                                                                  {"nameProcedure", "rh.ABC_Permisos_Asistencias"},
                                                                  {"@opc", 3},
                                                                  {"@IdPermiso", idPermisoSel},
                                                                  {"@Usuario", Glb_Usuario},
                                                                  {"@Data", dtDatos},
                                                                  {"@Empleados", dtEmpleados},
                                                                  {"@iError", 0},
                                                                  {"@msg", ""}}
                Dim dt As DataTable = _consultasGenericasRH.GetConsultaSP(consultaarmada)
                ' Cancel treats any returned row as success, unlike insert and update, which check
                ' the first column.
                If dt.Rows.Count > 0 Then
                    MessageBox.Show("El permiso ha sido cancelado exitosamente.", "Permiso Cancelado", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Error al intentar cancelar el permiso.", "Error permiso Cancelado", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MsgBox("Error: " & ex.Message)
            End Try
        Else
            Exit Sub
        End If
    End Sub
    Private Sub CargarComboboxTipos()
        Try
            Dim consultaarmada As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
                                                                  {"nameProcedure", "rh.Parametros_Permisos"},
                                                                  {"@opc", 1},
                                                                  {"@iError", 0},
                                                                  {"@msg", ""}}
            Dim dt As DataTable = _consultasGenericasRH.GetConsultaSP(consultaarmada)
            If dt.Rows.Count > 0 Then
                cmbTipoPermiso.DataSource = dt
                cmbTipoPermiso.ValueMember = "IdTipoPermiso"
                cmbTipoPermiso.DisplayMember = "Descripcion"
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
        Try
            Dim consultaarmada As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
                                                                  {"nameProcedure", "rh.Parametros_Permisos"},
                                                                  {"@opc", 2},
                                                                  {"@iError", 0},
                                                                  {"@msg", ""}}
            Dim dt As DataTable = _consultasGenericasRH.GetConsultaSP(consultaarmada)
            If dt.Rows.Count > 0 Then
                cmb_TiposFiltros.DataSource = dt
                cmb_TiposFiltros.ValueMember = "IdTipoPermiso"
                cmb_TiposFiltros.DisplayMember = "Descripcion"
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the permission list from the filters: a date range without its time part, the filter
    ''' type, and an employee id, where 0 means any employee. A query with no rows or no columns
    ''' leaves the grid empty.
    ''' </summary>
    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        miBackWorker.IniciarModal(2)
        ' The DataSource must be cleared first, because clearing the rows of a grid that is still
        ' bound throws.
        Me.DGV_Permisos.DataSource = Nothing
        Me.DGV_Permisos.Rows.Clear()
        Try
            Dim idSelEmpleado As Integer = 0
            If Not String.IsNullOrWhiteSpace(TxtIdClienteSE.Text.Trim()) Or Not String.IsNullOrWhiteSpace(TxtIdClienteSE.Text.Trim()) Then
                ' Any filter text that is not a number makes CInt throw, and the Catch reports it.
                idSelEmpleado = CInt(TxtIdClienteSE.Text)
            End If
            Dim consultaarmada As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
                                                                  {"nameProcedure", "rh.consultaPermisos"},
                                                                  {"@opc", 1},
                                                                  {"@FechaIni", dtp_InicioFiltro.Value.Date},
                                                                  {"@FechaFin", dtp_FinFiltro.Value.Date},
                                                                  {"@TipoPermiso", CInt(cmb_TiposFiltros.SelectedValue)},
                                                                  {"@idEmpleadoSel", CInt(idSelEmpleado)},
                                                                  {"@idPermiso", 0},
                                                                  {"@iError", 0},
                                                                  {"@msg", ""}}
            Dim dt As DataTable = _consultasGenericasRH.GetConsultaSP(consultaarmada)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    If dt.Columns.Count > 0 Then
                        Me.DGV_Permisos.DataSource = dt
                    End If
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description, vbCritical, "Error ( cmdRefrescar_Click )" & ex.Message)
        End Try
        ' CancelarModal sits after the Try, so it runs on the error path too, because the Catch
        ' does not rethrow.
        miBackWorker.CancelarModal()
    End Sub
    Private Sub DGV_Permisos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Permisos.CellDoubleClick
        If e.RowIndex >= 0 Then
            Dim idPermiso = CInt(DGV_Permisos.Rows(e.RowIndex).Cells(0).Value.ToString())
            Try
                Dim consultaarmada As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
                                                                  {"nameProcedure", "rh.consultaPermisos"},
                                                                  {"@opc", 2},
                                                                  {"@FechaIni", dtp_InicioFiltro.Value.Date},
                                                                  {"@FechaFin", dtp_FinFiltro.Value.Date},
                                                                  {"@TipoPermiso", 0},
                                                                  {"@idEmpleadoSel", 0},
                                                                  {"@idPermiso", CInt(idPermiso)},
                                                                  {"@iError", 0},
                                                                  {"@msg", ""}}
                Dim dt As DataTable = _consultasGenericasRH.GetConsultaSP(consultaarmada)
                Dim empleadosXpermiso As New FrmEmpleadosConPermisos
                empleadosXpermiso.DT = dt
                Call empleadosXpermiso.ShowDialog()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox(Err.Description, vbCritical, "Error ( cmdRefrescar_Click )" & ex.Message)
            End Try
        End If
    End Sub
    Private Sub ObtenerDatos(idPermiso As Integer)
        Try
            Dim dtDatos As New DataTable()
            dtDatos.Columns.Add("IdPermiso", GetType(Integer))
            dtDatos.Columns.Add("DiaInicio", GetType(Date))
            dtDatos.Columns.Add("DiaFin", GetType(Date))
            dtDatos.Columns.Add("HoraInicio", GetType(TimeSpan))
            dtDatos.Columns.Add("HoraFin", GetType(TimeSpan))
            dtDatos.Columns.Add("RangoFechas", GetType(Boolean))
            dtDatos.Columns.Add("TodoElDia", GetType(Boolean))
            dtDatos.Columns.Add("TipoPermiso", GetType(Integer))
            dtDatos.Columns.Add("Observaciones", GetType(String))
            dtDatos.Columns.Add("Estatus", GetType(boolean))
            dtDatos.Columns.Add("UsuarioFum", GetType(String))
            dtDatos.Columns.Add("Fum", GetType(Date))
            Dim dtEmpleados As New DataTable()
            dtEmpleados.Columns.Add("Valor", GetType(Integer))
            Dim consultaarmada As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
                                                                                      {"nameProcedure", "rh.ABC_Permisos_Asistencias"},
                                                                                      {"@opc", 4},
                                                                                      {"@IdPermiso", idPermiso},
                                                                                      {"@Usuario", Glb_Usuario},
                                                                                      {"@Data", dtDatos},
                                                                                      {"@Empleados", dtEmpleados},
                                                                                      {"@iError", 0},
                                                                                      {"@msg", ""}}
            Dim dt As DataTable = _consultasGenericasRH.GetConsultaSP(consultaarmada)
            If dt.Rows.Count > 0 Then
                For Each fila As DataRow In dt.Rows
                    Dim val0 As Integer = Convert.ToInt32(fila("IdEmpleado"))
                    If val0 = 0 Then
                        chkTodosEmpleados.Checked = True
                        Exit For
                    End If
                Next
                If Not chkTodosEmpleados.Checked Then
                    For Each fila As DataRow In dt.Rows
                        Dim idEmp As Integer = Convert.ToInt32(fila("IdEmpleado")) 'Valor IdEmpleado
                        Dim nomEmp As String = fila("Nombre").ToString()
                        Dim vac As String = fila("Vacaciones").ToString()
                        Dim eli As String = fila("Eliminar").ToString()
                        Me.Grid.Rows.Add(idEmp, nomEmp, vac, eli)
                    Next
                End If
                ' The permission fields are read by position from the first row, columns 5 to 12,
                ' so the column order the procedure returns must not change. A "True" or "False"
                ' string converts to the Boolean Checked value.
                chkRangoDias.Checked = dt.Rows(0)(5).ToString()
                chkHoras.Checked = dt.Rows(0)(6).ToString()
                dtpFechaInicio.Value = dt.Rows(0)(7)
                dtpFechaFin.Value = dt.Rows(0)(8)
                ' The pickers hold DateTime values, so the stored TimeSpan is added to today:
                ' 08:30 becomes today at 08:30, and only the time part matters later.
                dtpHoraInicio.Value = Date.Today.Add(dt.Rows(0)(9))
                dtpHoraFin.Value = Date.Today.Add(dt.Rows(0)(10))
                txtObservaciones.Text = dt.Rows(0)(11).ToString()
                cmbTipoPermiso.SelectedValue = CInt(dt.Rows(0)(12).ToString())
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
End Class
