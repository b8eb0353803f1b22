' Screen for recording vacation payments per employee, with a grid listing movement, department,
' days, base, start, end and hire dates, years, days taken, paid and remaining, money paid and
' last change. Loading formats the grid, fills the department list and resets the query combos,
' while resizing keeps the tab area and grid fitted to the window. Two button groups are toggled
' as pairs: add/modify/query/delete and accept/cancel, alongside a set of editable fields. Menu
' items reuse the button handlers for Excel export and column views, and switch grid selection
' between single cells and full rows.
Partial Public Class ErpNominas_Abc_Pagos_Vacaciones
    Inherits System.Windows.Forms.Form

    Public WithEvents Barra As ProgressBar
    Public WithEvents Label16 As Label
    Public WithEvents TxtPuestoInterno As TextBox

   ''' <summary>
   ''' Looks up columns by name, so every listed column must exist; a missing one jumps to M1 and
   ''' skips the remaining alignments plus the font and selection colors. Money paid is
   ''' right-aligned and every other listed column is centered.
   ''' </summary>
   Private Sub FormateaGrid()
      On Error GoTo M1
      Me.Grid.Columns("ColClave").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColMovto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColDepto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColDias").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColFecha_Base").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColFechaIni").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColFechaFin").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColFechaIng").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColAños").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColDiasTom").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColDiasPag").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColDiasRest").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.Grid.Columns("ColDIneroPagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      Me.Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

      Me.Grid.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
      Me.Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
      Me.Grid.DefaultCellStyle.SelectionForeColor = Color.Black

      Exit Sub
M1:
      MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid )")
   End Sub

   Private Sub ErpNominas_Abc_Pagos_Vacaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      ' Compares the trimmed, upper-cased profile type, so " incluyente " also matches. It runs
      ' before On Error is set, so errors here do not reach Err_Load.
      If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then VOficina.EvaluarAcciones(Me.Name, Me.CmdAgregar, Me.CmdModificar, Me.CmdConsultar, Me.CmdEliminar)

      On Error GoTo Err_Load

      Me.DoubleBuffered = True

      FormateaGrid()

      Call Muestracbos()

      ' Index 0 picks the first entry, so each combo needs at least one item or the assignment
      ' raises an error and Err_Load shows its message.
      CboTipoConsulta.SelectedIndex = 0
      CboEstatusConsulta.SelectedIndex = 0
      CboEstatusConsultaPeriodo.SelectedIndex = 0


      ' Filling the bar to its maximum marks the end of a load that had no error.
      Me.Barra.Value = Barra.Maximum

      Exit Sub

Err_Load:
      MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar los valores iniciales")
   End Sub

   Public Sub Muestracbos()
      Call Rellenar_lista_nominas_departamentos(LstDeptos, "TODOS", "TODOS")
      ' Selections are cleared after filling so no department starts out chosen.
      LstDeptos.SelectedItems.Clear()
   End Sub

   Private Sub ErpNominas_Abc_Pagos_Vacaciones_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
      ' Any failed height assignment while resizing is ignored rather than interrupting the
      ' resize.
      On Error Resume Next

      ' The tab takes the height left after the actions frame, and the grid takes the tab height
      ' minus the query frame and a 35 pixel margin. For example, a 600 form with an 80 frame
      ' gives a 520 tab, and a 120 query frame then leaves a 365 grid.
      Me.SSTab.Height = Me.Height - Me.FrameAcciones.Height
      Me.Grid.Height = Me.SSTab.Height - Me.FrameConsultas.Height - 35
   End Sub

   Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
      If MsgBox("Deseas exportar la informacion mostrada en el grid a microsoft excel",
                MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
         Cursor = Cursors.WaitCursor
         Call Exporta_a_Excel(Grid)
         Cursor = Cursors.Default
      End If
   End Sub

   ''' <summary>
   ''' Has no Handles clause and is reached through SubMenuPersonalizarVista. It passes the column
   ''' filter plus the form and grid names to the Erp_Grid_Vistas dialog. The global flag is read
   ''' only after the modal dialog closes, to decide whether to reapply the column layout.
   ''' </summary>
   Private Sub BtnChecarVistaColumnas_Click(sender As Object, e As EventArgs)
      On Error Resume Next

      Erp_Grid_Vistas.TxtFiltroColumnas.Text = CreaFiltroColumnas(Me.Grid)
      Erp_Grid_Vistas.WindowState = FormWindowState.Normal
      Erp_Grid_Vistas.TxtFormularioConsulta.Text = Trim(Me.Name)
      Erp_Grid_Vistas.TxtGridConsulta.Text = Trim(Me.Grid.Name)
      Erp_Grid_Vistas.ShowDialog()

      If glb_actualiza_vista_columnas_todos = True Then
         Call ChecaColumnas(Me.Grid, Me.Name)
      End If
   End Sub

   Private Sub SubMenuPersonalizarVista_Click(sender As Object, e As EventArgs) Handles SubMenuPersonalizarVista.Click
      Call BtnChecarVistaColumnas_Click(sender, e)
   End Sub

   Private Sub SubMenuExportarTablaAMicrosoftExcel_Click(sender As Object, e As EventArgs) Handles SubMenuExportarTablaAMicrosoftExcel.Click
      Call BtnExportarAExcel_Click(sender, e)
   End Sub

   Private Sub SubMenuSeleccionPorCelda_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionPorCelda.Click
      ' The selection mode and the two menu checks stay mutually exclusive.
      Grid.SelectionMode = DataGridViewSelectionMode.CellSelect
      SubMenuSeleccionarPorFilaCompleta.Checked = False
      SubMenuSeleccionPorCelda.Checked = True
   End Sub

   Private Sub SubMenuSeleccionarPorFilaCompleta_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionarPorFilaCompleta.Click
      Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
      SubMenuSeleccionarPorFilaCompleta.Checked = True
      SubMenuSeleccionPorCelda.Checked = False
   End Sub

   ''' <summary>
   ''' Unlike DesActivaControles, this leaves DpFechaIngreso in whatever state it already has.
   ''' </summary>
   Private Sub ActivaControles()
      Me.TxtCodEmpleado.Enabled = True
      Me.BtnBuscaEmpleado.Enabled = True
      Me.DpFechaPrestamo.Enabled = True
      Me.DpFechaIni.Enabled = True
      Me.DpFechaFin.Enabled = True
      Me.CmbEstatus.Enabled = True
      Me.TxtObservaciones.Enabled = True
      Me.CmbAños.Enabled = True
      Me.CmbDias.Enabled = True
   End Sub

   Private Sub DesActivaControles()
      Me.TxtCodEmpleado.Enabled = False
      Me.BtnBuscaEmpleado.Enabled = False
      Me.DpFechaPrestamo.Enabled = False
      Me.DpFechaIngreso.Enabled = False
      Me.DpFechaIni.Enabled = False
      Me.DpFechaFin.Enabled = False
      Me.CmbEstatus.Enabled = False
      Me.TxtObservaciones.Enabled = False
      Me.CmbAños.Enabled = False
      Me.CmbDias.Enabled = False
   End Sub

   ''' <summary>
   ''' Add, modify, query and delete are enabled together, while accept and cancel are handled by
   ''' the Opciones pair.
   ''' </summary>
   Private Sub ActivaAcciones()
      Me.CmdAgregar.Enabled = True
      Me.CmdModificar.Enabled = True
      Me.CmdConsultar.Enabled = True
      Me.CmdEliminar.Enabled = True
   End Sub

   Private Sub ActivaOpciones()
      Me.CmdAceptar.Enabled = True
      Me.CmdCancela.Enabled = True
   End Sub


   Private Sub DesActivaAcciones()
      Me.CmdAgregar.Enabled = False
      Me.CmdModificar.Enabled = False
      Me.CmdConsultar.Enabled = False
      Me.CmdEliminar.Enabled = False
   End Sub

   Private Sub DesActivaOpciones()
      Me.CmdAceptar.Enabled = False
      Me.CmdCancela.Enabled = False
   End Sub

   ''' <summary>
   ''' Resets the entry fields for a new movement and stamps the current user id and the time in
   ''' dd/MM/yyyy HH:mm format.
   ''' </summary>
   Private Sub Limpiar_valores()
      Me.TxtMovto.Text = ""
      Me.TxtCodEmpleado.Text = ""
      Me.TxtNombreEmpleado.Text = ""
      Me.TxtEstatus.Text = ""
      Me.TxtDepartamento.Text = ""
      Me.TxtTipoEmpleado.Text = ""
      Me.TxtNombreDepartamento.Text = ""
      ' Items are removed, not just deselected, so both combos must be refilled before the next
      ' entry.
      CmbDias.Items.Clear()
      CmbAños.Items.Clear()
      Me.DpFechaIngreso.Value = Date.Today
      Me.DpFechaIni.Value = Date.Today
      Me.DpFechaFin.Value = Date.Today
      Me.TxtObservaciones.Text = ""
      Me.TxtId_Usuario.Text = Trim(CStr(Glb_Id_Usuario))
      Me.TxtFum.Text = Format(Date.Now, "dd/MM/yyyy HH:mm")
   End Sub

End Class
