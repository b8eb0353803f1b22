' Lists employee payroll perception movements for the current company over a date range, narrowed
' by branch, employee name, type, status, departments and concept, and lets the user delete a
' movement. On load the grid is styled, the filter controls are filled, and the query runs. The
' refresh button reruns it. EstableceSql builds the statement text with only the conditions the
' filters need, and RellenaGrid binds the values, fills the rows and appends a yellow totals row
' that always stays last. Double-clicking the delete cell either sends a scheduled loan deduction
' to a rescheduling dialog or deletes the movement and updates the totals row in place.
Imports System.Data.SqlClient
Public Class ErpNominas_Percepciones
  ''' <summary>
  ''' Holds the selected row's date rearranged from dd/MM/yyyy to yyyy/MM/dd, so the delete filter
  ''' and CDate can use it.
  ''' </summary>
  Dim FechaIni As String
  Dim FechaIni1 As String
  ''' <summary>
  ''' Amount text of the selected row. It is shown in the loan dialog and subtracted from the totals
  ''' row after a delete.
  ''' </summary>
  Dim Descuento As String

  Private Sub FormateaGrid()
    On Error GoTo L0
    ' Columns are looked up by name, so ChecaColumnas must run first and must keep these names.
    Grid.Columns.Item("ColEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    Grid.Columns.Item("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    Grid.Columns.Item("ColDepartamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    Grid.Columns.Item("ColDias").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    Grid.Columns.Item("ColSueldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    Grid.Columns.Item("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    Grid.Columns.Item("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    ' RowTemplate only affects rows added later, which is why Load calls this before RellenaGrid.
    Grid.RowTemplate.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular)
    Grid.RowTemplate.DefaultCellStyle.SelectionBackColor = Color.Khaki
    Grid.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.Black
    Exit Sub
L0:
    MsgBox(Err.Description, vbCritical, "Error ( FormateaGrid )")
  End Sub

  Sub MuestraCbos()
    pubRellenarCboSucursales(CmbId_SucursalConsulta, True, Glb_TipoSucursales_RH)
    If CmbId_SucursalConsulta.Items.Count >= 1 Then
      ' Applies the default branch. If that leaves the text blank, the first list entry is picked
      ' so the branch filter has a value.
      CmbId_SucursalConsulta.Text = Trim(glb_id_sucursal_default)
      If Trim(CmbId_SucursalConsulta.Text) = "" Then CmbId_SucursalConsulta.SelectedIndex = 0
    End If

    Rellenar_lista_nominas_departamentos(LstDeptos, "TODOS", "TODOS")
    ' Concepts are limited to the current company, with apostrophes in the id doubled by TextoSql.
    Rellenar_lista_tabla_valor(CboConceptoNominaDet, "Nom_Conceptos",
                             "concepto", True, "ACTIVO", "id_empresa = '" + TextoSql(Trim(Glb_Id_Empresa)) + "'",
                              "asc", 250, "", True, "")
    ' Starts with no departments selected, so the department filter text comes from an empty
    ' selection.
    LstDeptos.SelectedItems.Clear()
    CboTipoConsulta.SelectedIndex = 0
    CboConceptoNominaDet.SelectedIndex = 0
    CboEstatusConsulta.SelectedIndex = 1
  End Sub

  Private Sub ErpNominas_Percepciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.DoubleBuffered = True
    ' Column layout is restored before formatting and filling, because both refer to columns by
    ' name.
    ChecaColumnas(Grid, Me.Name)
    FormateaGrid()
    MuestraCbos()
    RellenaGrid()
    Barra.Value = Barra.Maximum
  End Sub

  Private Sub ErpNominas_Percepciones_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
    On Error Resume Next
    ' Keeps the grid above FrameAcciones with a 3-pixel gap. Any error while resizing is ignored.
    Grid.Height = Me.ClientSize.Height - FrameAcciones.Height - 3
  End Sub

  Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
    If MsgBox("Deseas exportar la informacion mostrada en el grid a microsoft excel",
               vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
      Me.Cursor = Cursors.WaitCursor
      Exporta_a_Excel(Grid)
      Me.Cursor = Cursors.Default
    End If
  End Sub

  ''' <summary>
  ''' Has no Handles clause and is reached only through the context-menu item below.
  ''' </summary>
  Private Sub BtnChecarVistaColumnas_Click(sender As Object, e As EventArgs)
    On Error Resume Next
    Erp_Grid_Vistas.TxtFiltroColumnas.Text = CreaFiltroColumnas(Grid)
    Erp_Grid_Vistas.WindowState = FormWindowState.Normal
    Erp_Grid_Vistas.TxtFormularioConsulta.Text = Trim(Me.Name)
    Erp_Grid_Vistas.TxtGridConsulta.Text = Trim(Grid.Name)
    Erp_Grid_Vistas.ShowDialog()
    ' The layout is reloaded only when the dialog leaves this global flag True.
    If glb_actualiza_vista_columnas_todos = True Then
      ChecaColumnas(Grid, Me.Name)
    End If
  End Sub

  Private Sub SubMenuPersonalizarVista_Click(sender As Object, e As EventArgs) Handles SubMenuPersonalizarVista.Click
    BtnChecarVistaColumnas_Click(sender, e)
  End Sub

  Private Sub SubMenuExportarTablaAMicrosoftExcel_Click(sender As Object, e As EventArgs) Handles SubMenuExportarTablaAMicrosoftExcel.Click
    BtnExportarAExcel_Click(sender, e)
  End Sub

  Private Function EstableceSql() As String
    Dim Sql As String = ""
    Sql = Sql + " Select             "
    Sql = Sql + " np.concepto,       "
    Sql = Sql + " np.id_empleado,       "
    Sql = Sql + " np.movimiento,     "
    Sql = Sql + " np.fecha,          "
    Sql = Sql + " np.percepcion,     "
    Sql = Sql + " np.dias_pago,      "
    Sql = Sql + " np.salario_diario, "
    Sql = Sql + " np.observaciones,  "
    Sql = Sql + " ne.nombre,         "
    Sql = Sql + " ne.cve_depto,   "
    ' Departments with no matching description show as SIN_DEPTO instead of dropping the row.
    Sql = Sql + " Coalesce((Select descripcion From nominas_Departamentos nd where nd.id_empresa=ne.id_empresa"
    Sql = Sql + " and nd.cve_depto=ne.cve_depto),'SIN_DEPTO') departamento,"
    Sql = Sql + " ne.tipo,           "
    Sql = Sql + " ne.estatus,        "
    Sql = Sql + " ne.id_empresa,     "
    Sql = Sql + " ne.id_sucursal,    "
    Sql = Sql + " np.glb_nombre_equipo_pc, "
    Sql = Sql + " np.fum, np.id_usuario    "
    Sql = Sql + " From   nominas_percepciones np,    "
    Sql = Sql + "        NomEmpleados ne        "
    Sql = Sql + " Where  np.id_empleado  = ne.id_empleado  "
    Sql = Sql + " And    np.id_empresa = ne.id_empresa "
    Sql = Sql + " And    np.id_empresa = @Id_Empresa            "
    ' Dates are embedded as yyyy/MM/dd literals, and both bounds are inclusive.
    Sql = Sql + " And    np.fecha    >= '" + Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") + "' "
    Sql = Sql + " And    np.fecha    <= '" + Format(dpFechaFinConsulta.Value, "yyyy/MM/dd") + "' "
    If Trim(UCase(CmbId_SucursalConsulta.Text)) <> "TODAS" And
      Trim(UCase(CmbId_SucursalConsulta.Text)) <> "TODOS" And
      Len(Trim(UCase(CmbId_SucursalConsulta.Text))) >= 1 Then
      ' RellenaGrid binds every parameter every time. These conditions only decide which
      ' placeholders the statement uses.
      Sql = Sql + " And ne.id_sucursal = @Id_Sucursal"
    End If

    If Trim(TxtFiltroEmpleado.Text) <> "" Then
      Sql = Sql + " And ne.nombre Like @FiltroEmpleado"
    End If
    If Trim(CboTipoConsulta.Text) <> "" And Trim(CboTipoConsulta.Text) <> "TODOS" Then
      Sql = Sql + " And ne.tipo = @Tipo"
    End If
    If Trim(UCase(CboEstatusConsulta.Text)) <> "" And Trim(UCase(CboEstatusConsulta.Text)) <> "TODOS" And Trim(UCase(CboEstatusConsulta.Text)) <> "TODAS" Then
      Sql = Sql + " And ne.estatus = @Estatus                   "
    End If

    ' The department condition text comes from the list helper, based on the LstDeptos selection.
    Sql = Sql + Crear_filtro_nominas_departamentos(LstDeptos)

    If Trim(CboConceptoNominaDet.Text) <> "TODOS" Then
      Sql = Sql + " And np.concepto Like @Concepto         "
    End If

    ' Sorting by date then name is what the row order and the trailing totals row rely on.
    Sql = Sql + " Order By np.fecha, ne.nombre   "
    Return Sql
  End Function

  Private Sub RellenaGrid()
    On Error GoTo L0
    Dim Sql As String
    Dim Cmd As SqlCommand
    Dim Reader As SqlDataReader
    Dim Total_percepciones As Decimal = 0.0
    Sql = EstableceSql()
    Cmd = New SqlCommand(Sql, Glb_cnnServer())
    ' All six parameters are added whether or not EstableceSql used their placeholders.
    Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
    Cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(CmbId_SucursalConsulta.Text))
    ' The name is wrapped in % so any part of it matches.
    Cmd.Parameters.AddWithValue("@FiltroEmpleado", "%" + Trim(TxtFiltroEmpleado.Text) + "%")
    Cmd.Parameters.AddWithValue("@Tipo", Trim(CboTipoConsulta.Text))
    Cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
    Cmd.Parameters.AddWithValue("@Concepto", "%" + Trim(CboConceptoNominaDet.Text) + "%")
    Reader = Cmd.ExecuteReader
    glb_contador = 0
    Me.Cursor = Cursors.WaitCursor
    ' Rows are cleared only after the query succeeds. If it fails, the previous rows stay on
    ' screen.
    Grid.Rows.Clear()
    Barra.Value = 0
    If Reader.HasRows Then
      While Reader.Read
        ' Values are positional and must follow the grid's column order. Borrar is the text of the
        ' delete cell.
        Grid.Rows.Add(
          Trim(Reader("id_empleado")),
          Trim(Reader("concepto")),
          Trim(Reader("movimiento")),
          Format(Reader("fecha"), "dd/MM/yyyy"),
          Trim(Reader("nombre")),
          Trim(Reader("departamento")),
          Trim(Reader("tipo")),
          Trim(Reader("observaciones")),
          Trim(Reader("dias_pago")),
          FormatNumber(Reader("salario_diario"), 2),
          FormatNumber(Reader("percepcion"), 2),
          "Borrar",
          Trim(Reader("id_empresa")),
          Trim(Reader("id_sucursal")),
          Trim(Reader("glb_nombre_equipo_pc")),
          Format(Reader("fum"), "dd/MM/yyyy HH:mm"),
          Trim(Reader("id_usuario")))
        ' Employees whose status is not ACTIVO are shaded pink.
        If Trim(UCase(Reader("estatus"))) <> "ACTIVO" Then
          Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
        End If
        ' Running total written into the totals row below.
        Total_percepciones += Reader("percepcion")
        glb_contador = glb_contador + 1
        ' The row count is not known in advance, so Maximum is raised one step ahead of Value each
        ' row and the bar stays full.
        Barra.Maximum = Barra.Value + 1
        Barra.Value = Barra.Value + 1
      End While
    End If
    Barra.Value = Barra.Maximum
    Reader.Close()
    Cmd.Dispose()
    ' Title shows the data row count, without the totals row.
    Me.Text = "(" + Trim(glb_contador) + ") PERCEPCIONES"
    Me.Cursor = Cursors.Default
    ' Totals row: the sum goes in the eleventh position (the amount column) and X in the
    ' fourteenth. It must stay last, because the delete logic skips and updates the last row.
    Grid.Rows.Add("", "", "", "", "", "", "", "", "", "",
                  FormatNumber(Total_percepciones, 2), "", "", "X")
    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
    Exit Sub
L0:
    ' Restores the cursor before reporting the error.
    Me.Cursor = Cursors.Default
    MsgBox(Err.Description, vbCritical, "Error ( RellenaGrid )")
  End Sub


  Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
    RellenaGrid()
  End Sub

  Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
    Me.Close()
  End Sub

  Private Sub DpFechaIni_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaIniConsulta.KeyDown
    ' PageDown and PageUp move the date through Funcion_Incrementa_fecha with 1 and -1. The
    ' formatted text is converted back to a date on assignment.
    If e.KeyCode = Keys.PageDown Then
      DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, 1), "dd/MM/yyyy")
    End If
    If e.KeyCode = Keys.PageUp Then
      DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, -1), "dd/MM/yyyy")
    End If
  End Sub

  Private Sub DpFechaFin_KeyDown(sender As Object, e As KeyEventArgs) Handles dpFechaFinConsulta.KeyDown
    If e.KeyCode = Keys.PageDown Then
      dpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaFinConsulta.Value, 1), "dd/MM/yyyy")
    End If
    If e.KeyCode = Keys.PageUp Then
      dpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaFinConsulta.Value, -1), "dd/MM/yyyy")
    End If
  End Sub

  Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
    If Grid.Rows.Count > 0 Then
      ' Row values are copied into the globals on every double-click, before the column is
      ' checked.
      glb_concepto = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColTipoPercepcion").Value.ToString)
      glb_empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColEmpleado").Value.ToString)
      Glb_Nombre_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColNombre").Value.ToString)
      FechaIni1 = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColFecha").Value.ToString)
      ' Characters 7-10 are the year, 4-5 the month and 1-2 the day of the dd/MM/yyyy text.
      FechaIni = Mid(FechaIni1, 7, 4) + "/" + Mid(FechaIni1, 4, 2) + "/" + Mid(FechaIni1, 1, 2)
      glb_movimiento = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColMovimiento").Value.ToString)
      Descuento = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColImporte").Value.ToString)
      If IsNumeric(CDbl(Descuento)) Then
        Descuento = Descuento
      Else
        Descuento = 0
      End If

      ' Acts only on the delete column and never on the last row, which holds the totals.
      If Trim(UCase(Grid.Columns(e.ColumnIndex).Name)) = "COLBORRAR" And
         Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then

        ' A DESCUENTOS PRESTAMOS row with a nonzero movement belongs to a scheduled loan. Instead
        ' of deleting it, the user may reschedule it.
        If Trim(glb_concepto) = "DESCUENTOS PRESTAMOS" And glb_movimiento <> 0 Then
          If MsgBox("El movimiento de tipo : " + Trim(glb_concepto) + ", con codigo # :  " + Trim(glb_movimiento) + Chr(13) +
                    "Forma parte de un prestamo de nomina programado automaticamente" + Chr(13) +
                    "por lo cual no es posible eliminarlo de forma manual, verifica." + Chr(13) +
                    "Deseas realizar reprogramacion de este cobro de prestamo?", vbInformation + vbYesNo, "Reprogramar el cobro del prestamo") = vbYes Then
            ' Both the current and the new fields start with the same values, so the dialog opens
            ' showing no change.
            ErpNominas_Cambiar_Fecha_Prestamo.TxtPrestamo.Text = Trim(glb_movimiento)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtCodEmpleado.Text = Trim(glb_empleado)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtNombreEmpleado.Text = Trim(Glb_Nombre_Empleado)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtDescuento.Text = FormatNumber(Descuento, 0)
            ErpNominas_Cambiar_Fecha_Prestamo.DpFecha.Value = Format(CDate(FechaIni), "dd/MM/yyyy")
            ErpNominas_Cambiar_Fecha_Prestamo.TxtPrestamoNew.Text = Trim(glb_movimiento)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtCodEmpleadoNew.Text = Trim(glb_empleado)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtNombreEmpleadoNew.Text = Trim(Glb_Nombre_Empleado)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtDescuentoNew.Text = FormatNumber(Descuento, 0)
            ErpNominas_Cambiar_Fecha_Prestamo.DpFechaNueva.Value = Format(CDate(FechaIni), "dd/MM/yyyy")
            ErpNominas_Cambiar_Fecha_Prestamo.ShowDialog()
            ' Reloads after the dialog closes, since it may have moved the deduction.
            RellenaGrid()
            Exit Sub
          End If
          ' Declining the reschedule leaves the row untouched.
          Exit Sub
        Else
          If MsgBox("Eliminar movimiento : (" + Trim(glb_concepto) + ") a : " + Trim(Glb_Nombre_Empleado) + Chr(13) +
            "Del dia : " + Trim(FechaIni), vbQuestion + vbYesNo, "Eliminar la percepcion del empleado seleccionado") = vbYes Then
            ' Rows are matched by employee, concept, date, company and movement. The grid row is
            ' removed only when the helper returns 1.
            If Elimina_TablaOFI("nominas_percepciones", "id_empleado = '" & TextoSql(Trim(glb_empleado)) & "' And concepto = '" & TextoSql(Trim(glb_concepto)) & "' And fecha = '" & TextoSql(Trim(FechaIni)) & "' And id_empresa = '" & TextoSql(Trim(Glb_Id_Empresa)) & "' And movimiento = '" & TextoSql(Trim(glb_movimiento)) & "'", Nothing) = 1 Then
              Grid.Rows.RemoveAt(Grid.CurrentCell.RowIndex)
              ' The deleted amount is subtracted from the totals row. For example, a total of
              ' 1,500.00 minus 200.00 becomes 1,300.00.
              Grid.Rows(Grid.Rows.Count - 1).Cells.Item("ColImporte").Value = FormatNumber(CDec(Grid.Rows(Grid.Rows.Count - 1).Cells.Item("ColImporte").Value) - CDec(Descuento), 2)
              ' The title count excludes the totals row.
              Me.Text = "(" + Trim(Grid.Rows.Count - 1) + ") PERCEPCIONES"
            End If
          End If
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Has no Handles clause. Calling it refills all filter lists and resets their selections.
  ''' </summary>
  Private Sub CmbId_EmpresaConsulta_SelectedIndexChanged(sender As Object, e As EventArgs)
    MuestraCbos()
  End Sub

  Private Function TextoSql(ByVal valor As String) As String
    ' Doubles each apostrophe so the value can go inside a quoted literal, e.g. a'b becomes a''b.
    Return Replace(valor, "'", "''")
  End Function
End Class
