''' <summary>
''' Lists payroll deductions joined with employee data for the selected company and date range, and
''' lets the user refresh, export, delete or reschedule single movements. On load, the column layout
''' is applied first, then the filter controls are filled, then the grid is queried. EstableceSql
''' turns the filter controls into a parameterized query, and RellenaGrid binds the values from the
''' same controls, fills one row per deduction and appends a yellow totals row. Double-clicking the
''' delete column reads the selected row into form fields and globals. Loan discounts go to a
''' reschedule dialog; other rows are deleted by a key filter.
''' </summary>
Public Class ErpNominas_Deducciones
    Dim FechaIni, FechaIni1 As String
    Dim Descuento As String
    ''' <summary>
    ''' Sets cell alignments on the named columns and the row template's font and selection colours,
    ''' so it must run after ChecaColumnas has built the columns. An error is shown in a message box
    ''' instead of being raised.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo L0
        Grid.Columns("ColEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDepartamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.RowTemplate.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular)
        Grid.RowTemplate.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.Black

        Exit Sub
L0:     MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error ( FormateaGrid )")
    End Sub

    ''' <summary>
    ''' The order matters: MuestraCbos must fill the filters before RellenaGrid, because the query
    ''' reads the combos' text.
    ''' </summary>
    Private Sub ErpNominas_Deducciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.DoubleBuffered = True 'Reduce el parpadeo de la forma MDI-CHILD
        ChecaColumnas(Grid, Me.Name)
        FormateaGrid()
        MuestraCbos()
        RellenaGrid()
        Barra.Value = Barra.Maximum
    End Sub

    ''' <summary>
    ''' Fills every filter control and then sets the starting selections that the first query will
    ''' use.
    ''' </summary>
    Sub MuestraCbos()
        pubRellenarCboSucursales(CmbId_SucursalConsulta, Glb_Id_Empresa, {Glb_GrupoUsuario, True, "Sucursal"})
        If CmbId_SucursalConsulta.Items.Count >= 1 Then
            ' The default branch is assigned as text. If that leaves the combo blank, the first
            ' entry is selected instead.
            CmbId_SucursalConsulta.Text = Trim(glb_id_sucursal_default)
            If Trim(CmbId_SucursalConsulta.Text) = "" Then CmbId_SucursalConsulta.SelectedIndex = 0
        End If

        Rellenar_lista_nominas_departamentos(LstDeptos, "TODOS", "TODOS")
        Rellenar_lista_tabla_valor(CboConceptoNominaDet, "Nom_Conceptos", "concepto", True, "ACTIVO", "id_empresa = '" & Trim(Glb_Id_Empresa) & "'", "asc", 250, "", True, "")

        ' Starts with no department selected, so the department clause is built from an empty
        ' selection.
        LstDeptos.SelectedItems.Clear()
        CboTipoConsulta.SelectedIndex = 0
        CboConceptoNominaDet.SelectedIndex = 0
        CboEstatusConsulta.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Keeps the grid filling the form above the bottom panel. Any error during resizing is
    ''' ignored.
    ''' </summary>
    Private Sub ErpNominas_Deducciones_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
        Grid.Height = Me.Height - Panel_inferior.Height - 3
    End Sub

    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el grid a microsoft excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause and is reached only through the menu handler below. It passes the
    ''' grid's current column filter to the view dialog, shows the dialog modally and reapplies the
    ''' column layout only when the dialog set the global refresh flag.
    ''' </summary>
    Private Sub BtnChecarVistaColumnas_Click(sender As Object, e As EventArgs)
        On Error Resume Next
        Erp_Grid_Vistas.TxtFiltroColumnas.Text = CreaFiltroColumnas(Grid)
        Erp_Grid_Vistas.WindowState = FormWindowState.Normal
        Erp_Grid_Vistas.TxtFormularioConsulta.Text = Trim(Me.Name)
        Erp_Grid_Vistas.TxtGridConsulta.Text = Trim(Grid.Name)
        Erp_Grid_Vistas.ShowDialog()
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

    ''' <summary>
    ''' Builds the query from a fixed join of deductions to employees, limited to one company and an
    ''' inclusive date range. Optional clauses are appended only when their control holds a real
    ''' filter value. Every value is a parameter that RellenaGrid binds whether or not its clause
    ''' was added.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Sql As String = ""

        Sql += " Select             "
        Sql += " np.concepto,       "
        Sql += " np.id_empleado,       "
        Sql += " np.movimiento,     "
        Sql += " np.fecha,          "
        Sql += " np.deduccion,      "
        Sql += " np.observaciones,  "
        Sql += " ne.nombre,         "
        Sql += " ne.cve_depto,   "
        ' A correlated lookup gives the department description, or 'SIN_DEPTO' when the employee's
        ' department code has no match.
        Sql += " Coalesce((Select descripcion From nominas_Departamentos nd where nd.id_empresa=ne.id_empresa"
        Sql += " and nd.cve_depto=ne.cve_depto),'SIN_DEPTO') departamento,"
        Sql += " ne.tipo,           "
        Sql += " ne.estatus,        "
        Sql += " ne.id_empresa,     "
        Sql += " ne.id_sucursal     "
        Sql += " From   nominas_deducciones np,    "
        Sql += "        NomEmpleados ne       "
        Sql += " Where  np.id_empleado  = ne.id_empleado  "
        Sql += " And    np.id_empresa = ne.id_empresa    "
        Sql += " And    np.id_empresa = @IdEmpresa            "
        Sql += " And    np.fecha    >= @FechaIni "
        Sql += " And    np.fecha    <= @FechaFin "

        If Trim(UCase(CmbId_SucursalConsulta.Text)) <> "TODAS" And Trim(UCase(CmbId_SucursalConsulta.Text)) <> "TODOS" And Len(Trim(UCase(CmbId_SucursalConsulta.Text))) >= 1 Then
            Sql += " And ne.id_sucursal = @Sucursal"
        End If

        If Trim(TxtFiltroEmpleado.Text) <> "" Then
            ' Substring match: any employee whose name contains the typed text is included.
            Sql += " And ne.nombre Like ('%' + @Empleado + '%')"
        End If

        If Trim(CboTipoConsulta.Text) <> "" And Trim(CboTipoConsulta.Text) <> "TODOS" Then
            Sql += " And ne.tipo = @Tipo"
        End If

        If Trim(UCase(CboEstatusConsulta.Text)) <> "" And Trim(UCase(CboEstatusConsulta.Text)) <> "TODOS" And Trim(UCase(CboEstatusConsulta.Text)) <> "TODAS" Then
            Sql += " And ne.estatus = @Estatus                   "
        End If

        ' The department clause is built by the helper from the list's selection and is spliced in
        ' as text.
        Sql += Crear_filtro_nominas_departamentos(LstDeptos)

        If Trim(CboConceptoNominaDet.Text) <> "TODOS" Then
            Sql += " And np.concepto Like ('%' + @Concepto + '%')         "
        End If

        Sql += " Order By np.fecha, ne.nombre   "

        Return Sql
    End Function


    ''' <summary>
    ''' Runs the query, adds one grid row per record, counts the rows for the title and sums the
    ''' deduction amounts for the final totals row. On error it closes the reader and command and
    ''' shows the message.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String
        Dim CmdConsulta As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader
        Dim Importe As Decimal = 0
        '-------------------------------------------------------------------
        '
        Sql = EstableceSql()
        '
        '-------------------------------------------------------------------
        CmdConsulta = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        CmdConsulta.Parameters.AddWithValue("@IdEmpresa", Trim(Glb_Id_Empresa))
        ' Both dates are sent as yyyy/MM/dd text and compared with >= and <=, so both ends of the
        ' range are included.
        CmdConsulta.Parameters.AddWithValue("@FechaIni", Format(DpFechaIniConsulta.Value, "yyyy/MM/dd"))
        CmdConsulta.Parameters.AddWithValue("@FechaFin", Format(dpFechaFinConsulta.Value, "yyyy/MM/dd"))
        CmdConsulta.Parameters.AddWithValue("@Sucursal", Trim(CmbId_SucursalConsulta.Text))
        CmdConsulta.Parameters.AddWithValue("@Empleado", Trim(TxtFiltroEmpleado.Text))
        CmdConsulta.Parameters.AddWithValue("@Tipo", Trim(CboTipoConsulta.Text))
        CmdConsulta.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        CmdConsulta.Parameters.AddWithValue("@Concepto", Trim(CboConceptoNominaDet.Text))
        Rs = CmdConsulta.ExecuteReader
        glb_contador = 0
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Grid.Rows.Clear()
        Barra.Value = 0
        '
        '
        If Rs.HasRows Then
            ' Cells are added in grid column order. The last cell, "Borrar", is the text shown in
            ' the delete column.
            Do While Rs.Read
                '
                Grid.Rows.Add(Trim(Rs("id_empleado")), Trim(Rs("concepto")), Trim(Rs("movimiento")), Format(Rs("fecha"), "dd/MM/yyyy"), Trim(Rs("nombre")), Trim(Rs("departamento")), Trim(Rs("tipo")), Trim(Rs("observaciones")), FormatNumber(Rs("deduccion"), 2), Trim(Rs("id_empresa")), Trim(Rs("id_sucursal")), "Borrar")
                'cambia color si el empleado no esta activo
                If Trim(UCase(Rs("estatus"))) <> "ACTIVO" Then
                    ' Rows of employees whose status is not ACTIVO are tinted pink.
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If
                Importe += Rs("deduccion")
                glb_contador += 1
                ' The total row count is not known while reading, so Maximum is kept one step
                ' ahead of Value to keep the bar in range.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
                '

            Loop
        End If
        Barra.Value = Barra.Maximum
        Rs.Close()
        CmdConsulta.Dispose()
        ' The title shows the row count, for example 12 records give "(12) DEDUCCIONES".
        Me.Text = "(" & Trim(glb_contador) & ") DEDUCCIONES"
        Me.Cursor = System.Windows.Forms.Cursors.Default
        '
        '
        Grid.Rows.Add("", "", "", "", "", "", "", "", FormatNumber(Importe, 2), "", "", "X")
        ' The totals row is always last. The delete check in the double-click handler excludes it
        ' by comparing against Rows.Count - 1.
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        '
        Exit Sub
L0:
        ' Cleans up only what was opened before the error.
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        If CmdConsulta IsNot Nothing Then CmdConsulta.Dispose()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error ( RellenaGrid )")
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' PageDown moves the date forward and PageUp moves it back through Funcion_Incrementa_fecha
    ''' with 1 and -1. The result is passed back as dd/MM/yyyy text.
    ''' </summary>
    Private Sub DpFechaIni_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaIniConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Same keys and steps as the start-date picker, applied to the end date.
    ''' </summary>
    Private Sub DpFechaFin_KeyDown(sender As Object, e As KeyEventArgs) Handles dpFechaFinConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            dpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaFinConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            dpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaFinConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Reads the selected row into globals and form fields, which both the delete branch and the
    ''' reschedule dialog use.
    ''' </summary>
    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        If Grid.Rows.Count > 0 Then
            glb_concepto = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColTipoPercepcion").Value.ToString)
            glb_empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString)
            Glb_Nombre_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombre").Value.ToString)
            FechaIni1 = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFecha").Value.ToString)
            ' Reorders the grid's dd/MM/yyyy text to yyyy/MM/dd by taking characters 7–10, then
            ' 4–5, then 1–2. This is the format used in the delete filter and passed to CDate.
            FechaIni = Mid(FechaIni1, 7, 4) & "/" & Mid(FechaIni1, 4, 2) & "/" & Mid(FechaIni1, 1, 2)
            glb_movimiento = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString)
            Descuento = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColImporte").Value.ToString)
            If IsNumeric(CDbl(Descuento)) = True Then
                Descuento = Descuento
            Else
                Descuento = 0
            End If
            ' Acts only on the delete column, and never on the final totals row.
            If Trim(UCase(Grid.Columns(e.ColumnIndex).Name)) = "COLBORRAR" And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
                ' A "DESCUENTOS PRESTAMOS" row with a nonzero movement belongs to a scheduled
                ' loan. Instead of deleting it, the handler offers the reschedule dialog.
                If Trim(glb_concepto) = "DESCUENTOS PRESTAMOS" And glb_movimiento <> 0 Then
                    If MsgBox("El movimiento de tipo : " & Trim(glb_concepto) & ", con codigo # :  " & Trim(glb_movimiento) & vbCr &
                        "Forma parte de un prestamo de nomina programado automaticamente" & vbCr &
                        "por lo cual no es posible eliminarlo de forma manual, verifica." & vbCr &
                        "Deseas realizar reprogramacion de este cobro de prestamo? ", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Reprogramar el cobro del prestamo") = MsgBoxResult.Yes Then
                        ' Both the current fields and the "New" fields of the dialog start with
                        ' the same loan, employee, amount and date, so the user edits only what
                        ' changes.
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
                        ' Reloads the grid after the dialog closes, because the rescheduling may
                        ' have moved or changed rows.
                        RellenaGrid()
                        Exit Sub
                    End If
                Else
                    If MsgBox("Eliminar movimiento : (" & Trim(glb_concepto) & ") a : " & Trim(Glb_Nombre_Empleado) & vbCr & "Del dia : " & Trim(FechaIni), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar la deduccion del empleado seleccionado") = MsgBoxResult.Yes Then
                        ' Rows are matched by employee, concept, date, company and movement.
                        ' Quotes are doubled because the values are spliced into the filter
                        ' text.
                        If Elimina_TablaOFI("nominas_deducciones", "id_empleado = '" & Replace(Trim(glb_empleado), "'", "''") & "' And concepto = '" & Replace(Trim(glb_concepto), "'", "''") & "' And fecha = '" & Replace(Trim(FechaIni), "'", "''") & "' And id_empresa = '" & Replace(Trim(Glb_Id_Empresa), "'", "''") & "' And movimiento = '" & Replace(Trim(glb_movimiento), "'", "''") & "'", Nothing) = 1 Then
                            ' The grid row is removed only when Elimina_TablaOFI returns 1.
                            ' Otherwise the grid is left unchanged.
                            Grid.Rows.RemoveAt(Grid.CurrentCell.RowIndex)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause. It refills all filter controls and resets their selections.
    ''' </summary>
    Private Sub CmbId_EmpresaConsulta_LostFocus(sender As Object, e As EventArgs)
        MuestraCbos()
    End Sub
End Class
