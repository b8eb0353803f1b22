''' <summary>
''' Loads, edits and submits expense budget rows for one fiscal year, grouped either by branch
''' (agrupacion 2) or by employee (agrupacion 3). btnBuscar_Click fills the upper grid dgv_Filtros
''' with one row per group. Double-clicking a group loads its monthly rows into dgv_detalle, with an
''' unbound "Autorizar" checkbox column and a totals row in dgv_totales. CmdRevisar rebuilds those
''' rows into a fixed-schema DataTable and sends it to a stored procedure. The agrupacion field, the
''' year control and the chk_Reporte switch are shared by every query, and most actions end by
''' calling btnBuscar_Click, which clears the detail so the user must pick a group again.
''' </summary>
Public Class frmCargaPrespuestosGts
    Dim agrupacion As Integer = 3

    ''' <summary>
    ''' Single query helper shared by every call. Each call passes a dictionary whose
    ''' "nameProcedure" entry names the stored procedure, and whose "@" entries are its parameters.
    ''' The result comes back as a DataTable.
    ''' </summary>
    Dim consultaGenerica As New consultaGeneralGastos
    ''' <summary>
    ''' The year is set and permissions are applied before the first search, because that search
    ''' reads nud_Ejercicio and the current agrupacion.
    ''' </summary>
    Private Sub frmCargaPrespuestosGts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        nud_Ejercicio.Value = Date.Now.Year
        txt_Nombre.Text() = Glb_NombreUsuario
        HabilitarExportar()
        btnBuscar_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Highlights the chosen grouping button in the same pink used for "C" rows and stores the
    ''' choice. It then reloads, because the filter and detail grids were built for the previous
    ''' grouping. Values other than 2 or 3 change nothing but still trigger the reload.
    ''' </summary>
    Private Sub ValidarAgrupacion(opc As Integer)
        Select Case opc
            Case 2
                btn_sucursal.BackColor = Color.FromArgb(255, 192, 192)
                btn_empelado.BackColor = Color.White
                agrupacion = 2
            Case 3
                btn_sucursal.BackColor = Color.White
                btn_empelado.BackColor = Color.FromArgb(255, 192, 192)
                agrupacion = 3
        End Select
        ' Reloading clears dgv_detalle as well, so edits not yet submitted are discarded.
        btnBuscar_Click(Nothing, Nothing)
    End Sub


    Private Sub btn_sucursal_Click(sender As Object, e As EventArgs) Handles btn_sucursal.Click
        ValidarAgrupacion(2) 'sucursal
    End Sub

    Private Sub btn_empelado_Click(sender As Object, e As EventArgs) Handles btn_empelado.Click
        ValidarAgrupacion(3) 'empleado
    End Sub

    ' Evento que valida el texto introducido en el TextBox
    Private Sub txtCuenta_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Permitir solo números y punto decimal
        If Char.IsDigit(e.KeyChar) Then
            'Permite digitos
            e.Handled = False
        ElseIf e.KeyChar = "." Then
            ' Permite solo un punto decimal
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            'Permite uso de teclas especiales 
            e.Handled = False
        Else
            'Los demas caracteres no son permitidos
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Central refresh, also called with Nothing arguments after grouping, mode or checkbox changes
    ''' and after the modal dialogs close. It empties the detail and totals grids and then rebuilds
    ''' the filter grid in normal or report mode.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            ' The grid is unbound first because Rows.Clear on a data-bound DataGridView throws. If
            ' anything in this sequence fails, the Catch repeats the clearing steps.
            dgv_detalle.DataSource = Nothing
            dgv_detalle.Rows.Clear()
            dgv_totales.Rows.Clear()
            dgv_detalle.Columns.Clear()
        Catch ex As Exception
            dgv_detalle.Rows.Clear()
            dgv_totales.Rows.Clear()
            dgv_detalle.Columns.Clear()
        End Try

        ' Normal mode queries the editable template. Report mode queries the read-only report
        ' procedure.
        If chk_Reporte.Checked = False Then
            ConsultaNormal()
        Else

            ConsultaReport()
        End If
    End Sub
    ''' <summary>
    ''' Shows the loading image, resets dgv_Filtros and queries the group list for the year. It
    ''' binds the result and, when grouping by employee, turns the second column into buttons. The
    ''' loading image is hidden on both the success and the error path.
    ''' </summary>
    Private Sub ConsultaNormal()
        Try
            CargaImagen(1)
            dgv_Filtros.DataSource = Nothing
            dgv_Filtros.Rows.Clear()
            dgv_Filtros.Columns.Clear()

            ' @Opc and @Agrupa both carry agrupacion here. @Detalle is empty because no group has
            ' been chosen yet. The detail query uses the same procedure with @Opc 4.
            Dim parameters As New Dictionary(Of String, Object) From {
                {"nameProcedure", "[gto].[ConsultaPlantillaCarga_v2]"},
                {"@Usuario", Glb_Usuario},
                {"@Ejercicio", Convert.ToInt32(nud_Ejercicio.Value)},
                {"@Opc", agrupacion},
                {"@Agrupa", agrupacion},
                {"@EmpSuc", txtEmpSuc.Text.Trim},
                {"@Concepto", txt_concepto.Text.Trim},
                {"@Detalle", ""}
            }

            'ConsultaFiltros
            Dim dtFiltros As DataTable = consultaGenerica.GetConsultaSP(parameters)


            ' An empty result leaves dgv_Filtros unbound with no columns, so nothing can be
            ' double-clicked.
            If dtFiltros.Rows.Count > 0 Then
                dgv_Filtros.DataSource = dtFiltros
                'Si agrupamos por empleado, cambiamos las columnas que deben ser botones
                If agrupacion = 3 AndAlso dgv_Filtros.Columns.Count > 1 Then
                    Dim colTextoVisible As String = dgv_Filtros.Columns(1).HeaderText
                    Dim colName As String = dgv_Filtros.Columns(1).DataPropertyName
                    ' The text column is removed and a button column is inserted at the same index
                    ' 1, so column 0, whose value double-click and button-click read as the group
                    ' key, stays in place.
                    dgv_Filtros.Columns.RemoveAt(1)
                    Dim btnCol As New DataGridViewButtonColumn()
                    btnCol.HeaderText = colTextoVisible
                    btnCol.DataPropertyName = colName
                    btnCol.Name = "colBotonAccion"
                    ' With UseColumnTextForButtonValue False, each button shows its bound cell
                    ' value; the "+" Text would only appear if this were True.
                    btnCol.UseColumnTextForButtonValue = False
                    btnCol.Text = "+"

                    ' Insertarla en la posición deseada, por ejemplo, segunda columna
                    dgv_Filtros.Columns.Insert(1, btnCol)
                End If
            Else
                ' Clearing in this order (unbind, then rows, then columns) avoids the bound-grid
                ' exception on Rows.Clear.
                dgv_Filtros.DataSource = Nothing
                dgv_Filtros.Rows.Clear()
                dgv_Filtros.Columns.Clear()
            End If
            CargaImagen(0)

        Catch ex As Exception
            ' On failure the grid is left empty rather than half-built, and the message is shown
            ' after the loading image is hidden.
            CargaImagen(0)
            dgv_Filtros.DataSource = Nothing
            dgv_Filtros.Rows.Clear()
            dgv_Filtros.Columns.Clear()
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
    Private Sub ConsultaReport()
        Try
            CargaImagen(1)
            dgv_Filtros.DataSource = Nothing
            dgv_Filtros.Rows.Clear()
            dgv_Filtros.Columns.Clear()

            ' Only the year, user and grouping reach the report procedure; @Detalle stays empty
            ' for the group list.
            Dim parameters As New Dictionary(Of String, Object) From {
                {"nameProcedure", "[gto].[ConsultaPlantillaCarga_Reporte]"},
                {"@Usuario", Glb_Usuario},
                {"@Ejercicio", Convert.ToInt32(nud_Ejercicio.Value)},
                {"@Opc", agrupacion},
                {"@Agrupa", agrupacion},
                {"@Detalle", ""}
            }

            'ConsultaFiltros
            Dim dtFiltros As DataTable = consultaGenerica.GetConsultaSP(parameters)

            If dtFiltros.Rows.Count > 0 Then
                dgv_Filtros.DataSource = dtFiltros
                'Si agrupamos por empleado, cambiamos las columnas que deben ser botones
                If agrupacion = 3 AndAlso dgv_Filtros.Columns.Count > 1 Then
                    ' Report mode gets the same button column. A click on it still opens the
                    ' liters dialog, because CellContentClick does not check chk_Reporte.
                    Dim colTextoVisible As String = dgv_Filtros.Columns(1).HeaderText
                    Dim colName As String = dgv_Filtros.Columns(1).DataPropertyName
                    dgv_Filtros.Columns.RemoveAt(1)
                    Dim btnCol As New DataGridViewButtonColumn()
                    btnCol.HeaderText = colTextoVisible
                    btnCol.DataPropertyName = colName
                    btnCol.Name = "colBotonAccion"
                    btnCol.UseColumnTextForButtonValue = False
                    btnCol.Text = "+"

                    ' Insertarla en la posición deseada, por ejemplo, segunda columna
                    dgv_Filtros.Columns.Insert(1, btnCol)
                End If
            Else
                dgv_Filtros.DataSource = Nothing
                dgv_Filtros.Rows.Clear()
                dgv_Filtros.Columns.Clear()
            End If
            CargaImagen(0)

        Catch ex As Exception
            CargaImagen(0)
            dgv_Filtros.DataSource = Nothing
            dgv_Filtros.Rows.Clear()
            dgv_Filtros.Columns.Clear()
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Takes the group key from column 0 of the double-clicked row and tags the click "B" for a
    ''' button column or "N" otherwise. Both detail loaders act only on "N", so double-clicking a
    ''' button cell loads nothing; that cell is handled by CellContentClick.
    ''' </summary>
    Private Sub dgv_Filtros_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Filtros.CellDoubleClick
        dgv_detalle.ReadOnly = False
        ' Index -1 means a header cell was double-clicked, so those clicks are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            If e.RowIndex >= 0 Then
                Dim valC As String = dgv_Filtros.Rows(e.RowIndex).Cells(0).Value.ToString()
                If chk_Reporte.Checked = False Then
                    dgv_detalle.ReadOnly = False
                    ' IIf evaluates both branches, which is harmless here because both are string
                    ' literals.
                    CargaNormalDetalle(valC, IIf(TypeOf dgv_Filtros.Columns(e.ColumnIndex) Is DataGridViewButtonColumn, "B", "N"))
                Else

                    CargaReporteDetalle(valC, IIf(TypeOf dgv_Filtros.Columns(e.ColumnIndex) Is DataGridViewButtonColumn, "B", "N"))
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the editable detail for one group. An unbound "Autorizar" checkbox column is added
    ''' first, so it is column 0. The group's rows are queried, their own Autorizar flags are moved
    ''' into that checkbox, and the grid is locked except for the checkbox and the monthly amount
    ''' columns. Leading columns are frozen, Color is hidden and the totals row is computed. Nothing
    ''' happens unless T is "N".
    ''' </summary>
    Private Sub CargaNormalDetalle(valC As String, T As String)
        Try
            If T = "N" Then
                CargaImagen(1)
                dgv_detalle.DataSource = Nothing
                dgv_detalle.Rows.Clear()
                dgv_totales.Rows.Clear()
                dgv_detalle.Columns.Clear()

                'Insertamos la columna de selección múltiple
                Dim chkCol As New DataGridViewCheckBoxColumn()
                ' This name must match the procedure column removed below and the lookups by name
                ' further down. RellenarDt* and btn_selAll rely on this column being index 0.
                chkCol.Name = "Autorizar"
                chkCol.HeaderText = "Autorizar"
                chkCol.DisplayIndex = 0
                chkCol.TrueValue = True 'Valor cuando esté marcado
                chkCol.FalseValue = False 'Valor cuando no esté marcado
                dgv_detalle.Columns.Add(chkCol)

                ' @Opc 4 asks for the detail rows of the group whose key is passed in @Detalle,
                ' under the same year, grouping and text filters as the group list.
                Dim parameters As New Dictionary(Of String, Object) From {
                        {"nameProcedure", "[gto].[ConsultaPlantillaCarga_v2]"},
                        {"@Usuario", Glb_Usuario},
                        {"@Ejercicio", Convert.ToInt32(nud_Ejercicio.Value)},
                        {"@Opc", 4},
                        {"@Agrupa", agrupacion},
                        {"@EmpSuc", txtEmpSuc.Text.Trim},
                        {"@Concepto", txt_concepto.Text.Trim},
                        {"@Detalle", valC.ToString}
                    }
                'ConsultaFiltros
                Dim dtDetalle As DataTable = consultaGenerica.GetConsultaSP(parameters).Copy()


                ' No detail rows clears both grids and leaves no checkbox column behind.
                If dtDetalle.Rows.Count > 0 Then
                    ' One flag per DataRow, in table order. It is applied to grid rows by index,
                    ' which relies on the grid showing rows in the same order as the table.
                    Dim autorizacion As New List(Of Boolean)
                    ' Guardar los estados de la columna "Autorizar" antes de eliminarla
                    If dtDetalle.Columns.Contains("Autorizar") Then
                        For Each row As DataRow In dtDetalle.Rows
                            If row("Autorizar") IsNot DBNull.Value Then
                                ' A stored 1 becomes checked; any other number becomes unchecked,
                                ' and so does DBNull. For example, 1 gives True, and 0 or 2 gives
                                ' False.
                                autorizacion.Add(Convert.ToInt32(row("Autorizar")) = 1)
                            Else
                                autorizacion.Add(False)
                            End If
                        Next
                        ' Removing the procedure's column leaves the unbound checkbox as the only
                        ' "Autorizar" column. It also keeps the column counts tested below (30 or
                        ' 17) inclusive of that single checkbox.
                        dtDetalle.Columns.Remove("Autorizar")
                    End If
                    ' The grid is bound to a separate copy, so edits made in the grid land in
                    ' NuevoDt, not in dtDetalle.
                    Dim NuevoDt As DataTable = dtDetalle.Copy()
                    'Cargamos el dataGridView
                    dgv_detalle.DataSource = NuevoDt

                    ' Verificar que los índices de fila sean correctos
                    For j As Integer = 0 To dgv_detalle.Rows.Count - 1
                        ' The placeholder row for new entries has no data and no flag, so it is
                        ' skipped.
                        If Not dgv_detalle.Rows(j).IsNewRow Then ' Verificar que no sea una fila nueva vacía
                            If j < autorizacion.Count Then
                                ' Unbound cell values must be set after binding; a later rebind of
                                ' DataSource would lose them.
                                dgv_detalle.Rows(j).Cells("Autorizar").Value = autorizacion(j)
                            Else
                                ' Rows beyond the list of saved flags default to unchecked.
                                dgv_detalle.Rows(j).Cells("Autorizar").Value = False ' Si hay filas nuevas, asigna un valor por defecto
                            End If
                        End If
                    Next

                    'Los ponemos en modo solo lectura
                    For Each columna As DataGridViewColumn In dgv_detalle.Columns
                        ' Everything is locked first; only the checkbox and the month amount
                        ' columns are reopened below.
                        columna.ReadOnly = True
                    Next
                    'Ponemos la columna "Autorizar" como editable
                    If dgv_detalle.Columns.Contains("Autorizar") Then
                        dgv_detalle.Columns("Autorizar").ReadOnly = False ' Permitir que se edite
                    End If

                    ' The count includes the checkbox column. A count of 30 is the layout with
                    ' liters, where amount and liters columns alternate; 17 is the layout without
                    ' liters. Any other count leaves only the checkbox editable, and
                    ' TotalesConcepto and CellValidating then do nothing.
                    Dim totalColumnas As Integer = dgv_detalle.Columns.Count

                    'Vintage-2025
                    If totalColumnas = 30 Then
                        Dim cantC As Integer = 0
                        'Con informacion en Litros
                        'Con informacion en Litros
                        ' Cálculo inverso: contamos hacia atrás en pares
                        For i As Integer = totalColumnas - 3 To 0 Step -2

                            ' Validación del nombre de la columna antes de modificar
                            If dgv_detalle.Columns(i).Name.Equals("Concepto", StringComparison.OrdinalIgnoreCase) Then
                                Exit For ' Salir del ciclo si encontramos la nueva columna
                            End If

                            ' Worked example with 30 columns: i runs 27, 25, … 5, 3, 1. Odd
                            ' columns 27 down to 5 are the twelve monthly amounts read by
                            ' RellenarDtEmpleado and summed by TotalesConcepto. The walk stops
                            ' early at the first column named Concepto, compared
                            ' case-insensitively.
                            dgv_detalle.Columns(i).ReadOnly = False
                            cantC += 1
                        Next

                        ' Hides the twelve even columns 6 through 28, which sit between the
                        ' editable amount columns. Toggling chkLitros reloads and clears the
                        ' detail, so the setting applies on the next double-click.
                        If chkLitros.Checked Then
                            dgv_detalle.Columns(6).Visible = False
                            dgv_detalle.Columns(8).Visible = False
                            dgv_detalle.Columns(10).Visible = False
                            dgv_detalle.Columns(12).Visible = False
                            dgv_detalle.Columns(14).Visible = False
                            dgv_detalle.Columns(16).Visible = False
                            dgv_detalle.Columns(18).Visible = False
                            dgv_detalle.Columns(20).Visible = False
                            dgv_detalle.Columns(22).Visible = False
                            dgv_detalle.Columns(24).Visible = False
                            dgv_detalle.Columns(26).Visible = False
                            dgv_detalle.Columns(28).Visible = False
                        End If

                    ElseIf totalColumnas = 17 Then
                        ' Sin información en Litros: permitimos edición en las últimas 13 columnas
                        Dim inicioEdicion As Integer = Math.Max(0, totalColumnas - 13)

                        ' Permitimos la edición de las últimas 13 columnas, incluyendo la nueva
                        For i As Integer = inicioEdicion To totalColumnas - 2
                            ' Worked example with 17 columns: inicioEdicion is 17 − 13 = 4 and the
                            ' loop ends at 15. Twelve columns, 4 through 15, become editable, and
                            ' the last column, 16, stays locked.
                            dgv_detalle.Columns(i).ReadOnly = False
                        Next

                    End If


                    'Bloqueamos ciertas columas par que no se muevan
                    If agrupacion = 2 Then
                        ' Branch grouping freezes the checkbox plus three data columns; employee
                        ' grouping freezes one more. Frozen columns stay visible while scrolling
                        ' horizontally through the months.
                        dgv_detalle.Columns(0).Frozen = True
                        dgv_detalle.Columns(1).Frozen = True
                        dgv_detalle.Columns(2).Frozen = True
                        dgv_detalle.Columns(3).Frozen = True
                    Else
                        dgv_detalle.Columns(0).Frozen = True
                        dgv_detalle.Columns(1).Frozen = True
                        dgv_detalle.Columns(2).Frozen = True
                        dgv_detalle.Columns(3).Frozen = True
                        dgv_detalle.Columns(4).Frozen = True
                    End If

                    ' Ocultar la columna "Color" si existe
                    If dgv_detalle.Columns.Contains("Color") Then
                        ' Color is only hidden, not removed, because RowPrePaint still reads it to
                        ' tint each row.
                        dgv_detalle.Columns("Color").Visible = False
                    End If
                    ' Totals are computed after binding and column setup, since TotalesConcepto
                    ' reads column count and positions from dgv_detalle.
                    TotalesConcepto()
                Else
                    dgv_detalle.DataSource = Nothing
                    dgv_detalle.Rows.Clear()
                    dgv_totales.Rows.Clear()
                    dgv_detalle.Columns.Clear()
                End If
                CargaImagen(0)
            End If
        Catch ex As Exception
            CargaImagen(0)
            dgv_detalle.DataSource = Nothing
            dgv_detalle.Rows.Clear()
            dgv_totales.Rows.Clear()
            dgv_detalle.Columns.Clear()
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Read-only variant for report mode. It adds no checkbox column and makes the whole grid
    ''' read-only. It freezes one column fewer than the normal detail because there is no checkbox
    ''' in front. No totals are computed; dgv_totales is hidden while chk_Reporte is checked.
    ''' Nothing happens unless T is "N".
    ''' </summary>
    Private Sub CargaReporteDetalle(valC As String, T As String)
        Try
            If T = "N" Then
                CargaImagen(1)
                dgv_detalle.DataSource = Nothing
                dgv_detalle.Rows.Clear()
                dgv_totales.Rows.Clear()
                dgv_detalle.Columns.Clear()

                ' Unlike the normal detail query, the text filters are not sent here; only year,
                ' grouping and the group key select the rows.
                Dim parameters As New Dictionary(Of String, Object) From {
                        {"nameProcedure", "[gto].[ConsultaPlantillaCarga_Reporte]"},
                        {"@Usuario", Glb_Usuario},
                        {"@Ejercicio", Convert.ToInt32(nud_Ejercicio.Value)},
                        {"@Opc", 4},
                        {"@Agrupa", agrupacion},
                        {"@Detalle", valC.ToString}
                    }
                'ConsultaFiltros
                Dim dtDetalle As DataTable = consultaGenerica.GetConsultaSP(parameters)

                ' An empty result leaves the detail grid unbound and empty.
                If dtDetalle.Rows.Count > 0 Then
                        'Cargamos el dataGridView
                        dgv_detalle.DataSource = dtDetalle

                        'Los ponemos en modo solo lectura
                        dgv_detalle.ReadOnly = True

                        'Bloqueamos ciertas columas par que no se muevan
                        If agrupacion = 2 Then
                            ' Branch grouping freezes three columns and employee grouping four,
                            ' since column 0 is already data here.
                            dgv_detalle.Columns(0).Frozen = True
                            dgv_detalle.Columns(1).Frozen = True
                            dgv_detalle.Columns(2).Frozen = True
                        Else
                            dgv_detalle.Columns(0).Frozen = True
                            dgv_detalle.Columns(1).Frozen = True
                            dgv_detalle.Columns(2).Frozen = True
                            dgv_detalle.Columns(3).Frozen = True
                        End If
                    Else
                        dgv_detalle.DataSource = Nothing
                        dgv_detalle.Rows.Clear()
                        dgv_totales.Rows.Clear()
                        dgv_detalle.Columns.Clear()
                    End If
                CargaImagen(0)
            End If
        Catch ex As Exception
            CargaImagen(0)
            dgv_detalle.DataSource = Nothing
            dgv_detalle.Rows.Clear()
            dgv_totales.Rows.Clear()
            dgv_detalle.Columns.Clear()
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A click on a button cell in dgv_Filtros (employee grouping) opens the liters dialog for the
    ''' employee key in column 0. After the dialog closes, the whole form is refreshed. Clicks in
    ''' other columns do nothing here.
    ''' </summary>
    Private Sub dgv_Filtros_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Filtros.CellContentClick
        ' Validamos si la fila es válida (no es la fila de encabezado y tiene datos)
        If e.RowIndex >= 0 Then
            ' Verificamos si la columna clickeada es de tipo botón
            If e.RowIndex >= 0 Then
                Try
                    ' Verificamos si la columna clickeada es de tipo botón
                    If TypeOf dgv_Filtros.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
                        ' Obtenemos el valor de la celda clickeada
                        Dim valC As String = dgv_Filtros.Rows(e.RowIndex).Cells(0).Value.ToString()
                        Dim cell As String = dgv_Filtros.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString()

                        ' The dialog receives the employee key and the selected year. ShowDialog
                        ' blocks, so the refresh below runs only after it closes.
                        Dim frmL As New FrmLitrosPrespuestosGts
                        frmL.EmpleadoSelLtr = valC
                        frmL.Ejercicio = Convert.ToInt32(nud_Ejercicio.Value)
                        frmL.ShowDialog()

                        ' The refresh clears dgv_detalle, so the user double-clicks the group
                        ' again to see any changes made in the dialog.
                        btnBuscar_Click(Nothing, Nothing)

                    End If
                Catch ex As Exception
                    MsgBox("Error: " & ex.Message)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports whatever dgv_detalle currently holds, in normal or report mode. Visibility of this
    ''' button is set by HabilitarExportar.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            CargaImagen(1)
            'Exportamos a Excel lo que hay en el detalle
            consultaGenerica.ExportarGridAExcelConFormaTablaFixDecimales(dgv_detalle)
            CargaImagen(0)
        Catch ex As Exception
            CargaImagen(0)
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' 1 shows the loading image; any other value hides it.
    ''' </summary>
    Private Sub CargaImagen(opc As Integer)
        If opc = 1 Then
            PictureBoxLoading.Visible = True
        Else
            PictureBoxLoading.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Rejects non-numeric text in the editable amount area of the normal detail, for the 30- and
    ''' 17-column layouts only. An empty entry is accepted. A rejected value cancels leaving the
    ''' cell and shows the message on the row.
    ''' </summary>
    Private Sub dgv_detalle_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgv_detalle.CellValidating
        Dim totalColumnas As Integer = dgv_detalle.Columns.Count

        If Not chk_Reporte.Checked And (totalColumnas = 30 Or totalColumnas = 17) Then
            Dim grid As DataGridView = CType(sender, DataGridView)
            Dim colIndex As Integer = e.ColumnIndex
            Dim colCount As Integer = grid.Columns.Count
            ' Worked example: with 30 columns, 30 − 25 = 5, so columns 5 through 29 are checked;
            ' with 17 columns, 17 − 13 = 4, so columns 4 through 16 are checked. The checkbox at
            ' column 0 is outside both ranges.
            Dim columnasAValidar As Integer = 0

            ' Definimos la cantidad de columnas a validar según el total
            If totalColumnas = 30 Then
                columnasAValidar = 25
            End If

            'Otro caso (Sin informacion en Litros): se validan solo las últimas 13 columnas
            If totalColumnas = 17 Then
                columnasAValidar = 13
            End If

            ' Determinar el primer índice de columna a validar
            Dim primerColumnaValida As Integer = Math.Max(0, colCount - columnasAValidar)

            ' Solo validamos si la columna está dentro del rango a evaluar (excluyendo "#")
            If colIndex >= primerColumnaValida AndAlso colIndex <> 0 Then
                ' The formatted text is parsed with Double.TryParse under the current culture. For
                ' example, "12.5" passes, while "12a" cancels the edit.
                Dim value As String = e.FormattedValue.ToString()

                ' Verificamos si el valor es numérico
                Dim numericValue As Double
                If Not Double.TryParse(value, numericValue) AndAlso Not String.IsNullOrEmpty(value) Then
                    ' Cancelamos el cambio y mostramos un mensaje de error
                    e.Cancel = True
                    ' Mostrar el mensaje al usuario de una forma que sea clara
                    grid.Rows(e.RowIndex).ErrorText = "Solo se permiten números en esta columna."
                Else
                    ' Clearing the error text once a valid or empty value is entered removes the
                    ' row's error marker.
                    grid.Rows(e.RowIndex).ErrorText = String.Empty
                End If
            End If
        End If
    End Sub


    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' dgv_totales is hidden in report mode because the report detail computes no totals. The
    ''' change triggers a reload into the other mode.
    ''' </summary>
    Private Sub chk_Reporte_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Reporte.CheckedChanged
        If chk_Reporte.Checked Then
            dgv_totales.Visible = False
        Else
            dgv_totales.Visible = True
        End If
        btnBuscar_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Submitting is only allowed in normal mode. The user must confirm, and after sending, the
    ''' form reloads and clears the detail grid.
    ''' </summary>
    Private Sub CmdRevisar_Click(sender As Object, e As EventArgs) Handles CmdRevisar.Click
        If chk_Reporte.Checked Then
            Exit Sub
        End If
        Dim MgsD As String = "¿Está seguro de que desea aplicar los cambios?" & vbCrLf & vbCrLf &
                         "Una vez autorizados, estos no podrán ser modificados por usted y pasarán a la siguiente etapa del proceso."

        Dim Titulo As String = "Confirmación de Cambios"
        Dim resultado As DialogResult = MessageBox.Show(MgsD, Titulo, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

        If resultado = DialogResult.Yes Then
            MandarCambios()
            btnBuscar_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub MandarCambios()
        Dim dtImporta As New DataTable
        If agrupacion = 2 Then
            'llena el dt con la informacion de sus cambios
            dtImporta = RellenarDtSucursal()
        End If
        If agrupacion = 3 Then
            'Llena el dt empleado
            dtImporta = RellenarDtEmpleado()
        End If
        ' Nothing means the builder hit a conversion error and has already shown its message, so
        ' nothing is sent.
        If dtImporta Is Nothing Then
            Exit Sub
        End If

        'Subir cambios a la tbl_final
        Try
            CargaImagen(1)
            ' The DataTable itself is passed as a parameter value, so its column names and order
            ' are what the procedure receives.
            Dim parameters As New Dictionary(Of String, Object) From {
        {"nameProcedure", "[gto].[CargaPresupuestoGastos]"},
        {"@DTGastos", dtImporta},
        {"@Opc", agrupacion},
        {"@Usuario", Glb_Usuario}
    }
            'Consulta filtros
            Dim DtFiltros As DataTable = consultaGenerica.GetConsultaSP(parameters)

            CargaImagen(0)
            ' Shown whenever the call returns without an exception.
            MessageBox.Show("Los cambios han sido aplicados exitosamente.", "Proceso Completado", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Converts the employee-grouped detail grid into the 19-column submission table, reading cells
    ''' by position rather than by name. Cell 3 becomes Subcuenta, cell 1 becomes Para, and cell 0
    ''' (the checkbox) becomes Autorizacion. The month amounts come from odd cells 5 to 27 in the
    ''' 30-column layout, or from cells 5 to 16 otherwise.
    ''' </summary>
    Private Function RellenarDtEmpleado() As DataTable
        Dim dtEmpleado As New DataTable

        'Definimos las columnazas de la tbl_Final
        dtEmpleado.Columns.Add("Agrupacion", GetType(String))           ' agrupacion_1 -> Empleado
        dtEmpleado.Columns.Add("Subcuenta", GetType(String))           ' agrupacion_2 -> Concepto
        dtEmpleado.Columns.Add("Para", GetType(String))                 ' agrupacion_3 -> Numero de empleado, account_cuenta -> Empleado
        dtEmpleado.Columns.Add("Ejercicio", GetType(Integer))           ' year  -> Ejercicio
        dtEmpleado.Columns.Add("Enero_Importe", GetType(Decimal))       ' Enero
        dtEmpleado.Columns.Add("Febrero_Importe", GetType(Decimal))     ' Febrero
        dtEmpleado.Columns.Add("Marzo_Importe", GetType(Decimal))       ' Marzo
        dtEmpleado.Columns.Add("Abril_Importe", GetType(Decimal))       ' Abril
        dtEmpleado.Columns.Add("Mayo_Importe", GetType(Decimal))        ' Mayo
        dtEmpleado.Columns.Add("Junio_Importe", GetType(Decimal))       ' Junio
        dtEmpleado.Columns.Add("Julio_Importe", GetType(Decimal))       ' Julio
        dtEmpleado.Columns.Add("Agosto_Importe", GetType(Decimal))      ' Agosto
        dtEmpleado.Columns.Add("Septiembre_Importe", GetType(Decimal))  ' Septiembre
        dtEmpleado.Columns.Add("Octubre_Importe", GetType(Decimal))     ' Octubre
        dtEmpleado.Columns.Add("Noviembre_Importe", GetType(Decimal))   ' Noviembre
        dtEmpleado.Columns.Add("Diciembre_Importe", GetType(Decimal))   ' Diciembre
        dtEmpleado.Columns.Add("Id_usuario", GetType(String))           ' user  -> Id_usuario
        dtEmpleado.Columns.Add("Fum", GetType(Date))                    ' date  -> Fum
        dtEmpleado.Columns.Add("Autorizacion", GetType(Integer))        ' Colum = "Autorizar"

        ' Columnas Generales
        Dim consto As String = IIf(agrupacion = 2, "Sucursal", "Empleado")
        ' The year is read once so every row carries the same Ejercicio.
        Dim year As Integer = Convert.ToInt32(nud_Ejercicio.Value)

        ' Iteramos por las filas del DataGridView (dgv_detalle)
        Try
            ' A conversion error, such as CDec on a DBNull amount, ends the loop. The message is
            ' shown, and Nothing is returned so no rows are submitted.
            For Each row As DataGridViewRow In dgv_detalle.Rows
                ' Ignoramos la fila de nuevo registro (vacía)
                If row.IsNewRow = False Then
                    ' Creamos una fila nueva para el DataTable
                    Dim Nuevafila As DataRow = dtEmpleado.NewRow()
                    ' Only called with agrupacion 3, so this is always "Empleado" here.
                    Nuevafila("Agrupacion") = consto
                    Nuevafila("Subcuenta") = CStr(row.Cells(3).Value)
                    Nuevafila("Para") = CStr(row.Cells(1).Value)
                    Nuevafila("Ejercicio") = year
                    ' With 30 columns the amounts sit in every other cell starting at 5, matching
                    ' the columns opened for editing and summed in the totals; the liters cells
                    ' between them are not submitted.
                    If dgv_detalle.Columns.Count = 30 Then
                        Nuevafila("Enero_Importe") = CDec(row.Cells(5).Value)
                        Nuevafila("Febrero_Importe") = CDec(row.Cells(7).Value)
                        Nuevafila("Marzo_Importe") = CDec(row.Cells(9).Value)
                        Nuevafila("Abril_Importe") = CDec(row.Cells(11).Value)
                        Nuevafila("Mayo_Importe") = CDec(row.Cells(13).Value)
                        Nuevafila("Junio_Importe") = CDec(row.Cells(15).Value)
                        Nuevafila("Julio_Importe") = CDec(row.Cells(17).Value)
                        Nuevafila("Agosto_Importe") = CDec(row.Cells(19).Value)
                        Nuevafila("Septiembre_Importe") = CDec(row.Cells(21).Value)
                        Nuevafila("Octubre_Importe") = CDec(row.Cells(23).Value)
                        Nuevafila("Noviembre_Importe") = CDec(row.Cells(25).Value)
                        Nuevafila("Diciembre_Importe") = CDec(row.Cells(27).Value)
                    Else
                        ' Any column count other than 30 reads twelve contiguous cells, 5 through
                        ' 16.
                        Nuevafila("Enero_Importe") = CDec(row.Cells(5).Value)
                        Nuevafila("Febrero_Importe") = CDec(row.Cells(6).Value)
                        Nuevafila("Marzo_Importe") = CDec(row.Cells(7).Value)
                        Nuevafila("Abril_Importe") = CDec(row.Cells(8).Value)
                        Nuevafila("Mayo_Importe") = CDec(row.Cells(9).Value)
                        Nuevafila("Junio_Importe") = CDec(row.Cells(10).Value)
                        Nuevafila("Julio_Importe") = CDec(row.Cells(11).Value)
                        Nuevafila("Agosto_Importe") = CDec(row.Cells(12).Value)
                        Nuevafila("Septiembre_Importe") = CDec(row.Cells(13).Value)
                        Nuevafila("Octubre_Importe") = CDec(row.Cells(14).Value)
                        Nuevafila("Noviembre_Importe") = CDec(row.Cells(15).Value)
                        Nuevafila("Diciembre_Importe") = CDec(row.Cells(16).Value)
                    End If

                    Nuevafila("Id_usuario") = Glb_Usuario
                    Nuevafila("Fum") = Date.Now
                    ' CInt(True) is -1 in Visual Basic, so a checked box maps to 1. Unchecked or
                    ' empty maps to 0.
                    Nuevafila("Autorizacion") = IIf(CInt(row.Cells(0).Value) = -1, 1, 0)

                    dtEmpleado.Rows.Add(Nuevafila)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al procesar los datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        Return dtEmpleado
    End Function

    ''' <summary>
    ''' Same submission schema as RellenarDtEmpleado, for branch grouping. Cell 2 becomes Subcuenta,
    ''' cell 1 becomes Para, and the twelve months come from contiguous cells 4 through 15 whatever
    ''' the column count. Those are the same columns opened for editing in the 17-column layout.
    ''' </summary>
    Private Function RellenarDtSucursal() As DataTable
        Dim dtSucursal As New DataTable

        'Definimos las columnazas de la tbl_Final
        dtSucursal.Columns.Add("Agrupacion", GetType(String))           ' agrupacion_1
        dtSucursal.Columns.Add("Subcuenta", GetType(String))           ' agrupacion_2
        dtSucursal.Columns.Add("Para", GetType(String))                 ' agrupacion_3
        dtSucursal.Columns.Add("Ejercicio", GetType(Integer))           ' year
        dtSucursal.Columns.Add("Enero_Importe", GetType(Decimal))       ' Enero
        dtSucursal.Columns.Add("Febrero_Importe", GetType(Decimal))     ' Febrero
        dtSucursal.Columns.Add("Marzo_Importe", GetType(Decimal))       ' Marzo
        dtSucursal.Columns.Add("Abril_Importe", GetType(Decimal))       ' Abril
        dtSucursal.Columns.Add("Mayo_Importe", GetType(Decimal))        ' Mayo
        dtSucursal.Columns.Add("Junio_Importe", GetType(Decimal))       ' Junio
        dtSucursal.Columns.Add("Julio_Importe", GetType(Decimal))       ' Julio
        dtSucursal.Columns.Add("Agosto_Importe", GetType(Decimal))      ' Agosto
        dtSucursal.Columns.Add("Septiembre_Importe", GetType(Decimal))  ' Septiembre
        dtSucursal.Columns.Add("Octubre_Importe", GetType(Decimal))     ' Octubre
        dtSucursal.Columns.Add("Noviembre_Importe", GetType(Decimal))   ' Noviembre
        dtSucursal.Columns.Add("Diciembre_Importe", GetType(Decimal))   ' Diciembre
        dtSucursal.Columns.Add("Id_usuario", GetType(String))           ' user
        dtSucursal.Columns.Add("Fum", GetType(Date))                    ' date
        dtSucursal.Columns.Add("Autorizacion", GetType(Integer))        ' Colum = "Autorizar"

        ' Columnas Generales
        Dim consto As String = IIf(agrupacion = 2, "Sucursal", "Empleado")
        Dim year As Integer = Convert.ToInt32(nud_Ejercicio.Value)

        ' Iteramos por las filas del DataGridView
        Try
            For Each row As DataGridViewRow In dgv_detalle.Rows
                ' Ignoramos la fila de nuevo registro (vacía)
                If row.IsNewRow = False Then
                    ' Creamos una fila nueva para el DataTable
                    Dim Nuevafila As DataRow = dtSucursal.NewRow()
                    Nuevafila("Agrupacion") = consto
                    ' Branch grouping has one fewer frozen key column than employee grouping, so
                    ' the concept sits one cell further left.
                    Nuevafila("Subcuenta") = CStr(row.Cells(2).Value)
                    Nuevafila("Para") = CStr(row.Cells(1).Value)
                    Nuevafila("Ejercicio") = year

                    Nuevafila("Enero_Importe") = CDec(row.Cells(4).Value)
                    Nuevafila("Febrero_Importe") = CDec(row.Cells(5).Value)
                    Nuevafila("Marzo_Importe") = CDec(row.Cells(6).Value)
                    Nuevafila("Abril_Importe") = CDec(row.Cells(7).Value)
                    Nuevafila("Mayo_Importe") = CDec(row.Cells(8).Value)
                    Nuevafila("Junio_Importe") = CDec(row.Cells(9).Value)
                    Nuevafila("Julio_Importe") = CDec(row.Cells(10).Value)
                    Nuevafila("Agosto_Importe") = CDec(row.Cells(11).Value)
                    Nuevafila("Septiembre_Importe") = CDec(row.Cells(12).Value)
                    Nuevafila("Octubre_Importe") = CDec(row.Cells(13).Value)
                    Nuevafila("Noviembre_Importe") = CDec(row.Cells(14).Value)
                    Nuevafila("Diciembre_Importe") = CDec(row.Cells(15).Value)

                    Nuevafila("Id_usuario") = Glb_Usuario
                    Nuevafila("Fum") = Date.Now
                    ' Same mapping as for employees: a checked box gives 1, anything else gives 0.
                    Nuevafila("Autorizacion") = IIf(CInt(row.Cells(0).Value) = -1, 1, 0)

                    dtSucursal.Rows.Add(Nuevafila)
                End If
            Next
        Catch ex As Exception
            ' One bad cell, for example a DBNull amount reaching CDec, aborts the whole table.
            ' Nothing is returned and MandarCambios sends nothing.
            MessageBox.Show("Ocurrió un error al procesar los datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

        Return dtSucursal
    End Function
    Private Sub chkLitros_CheckedChanged(sender As Object, e As EventArgs) Handles chkLitros.CheckedChanged
        btnBuscar_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Sets export (Button1) and import (btn_Importar) visibility from a permission code in the
    ''' first cell of the first returned row. If no row is returned, both buttons are hidden. Any
    ''' other code leaves their current visibility unchanged.
    ''' </summary>
    Private Sub HabilitarExportar()
        Try
            CargaImagen(1)
            Dim parameters As New Dictionary(Of String, Object) From {
        {"nameProcedure", "[gto].[PermisoExportarGastos]"},
        {"@Usuario", Glb_Usuario}
    }
            'Consulta filtros
            Dim dtopc As DataTable = consultaGenerica.GetConsultaSP(parameters)
            If dtopc.Rows.Count > 0 Then
                ' Codes: "0" neither button, "1" export only, "2" both, "3" import only.
                If dtopc.Rows(0)(0).ToString = "0" Then
                    Button1.Visible = False
                    btn_Importar.Visible = False
                End If
                If dtopc.Rows(0)(0).ToString = "1" Then
                    Button1.Visible = True
                    btn_Importar.Visible = False
                End If
                If dtopc.Rows(0)(0).ToString = "2" Then
                    Button1.Visible = True
                    btn_Importar.Visible = True
                End If
                If dtopc.Rows(0)(0).ToString = "3" Then
                    Button1.Visible = False
                    btn_Importar.Visible = True
                End If
            Else
                Button1.Visible = False
                btn_Importar.Visible = False
            End If

        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the Excel import dialog for the selected year and current grouping, then reloads once
    ''' it closes, so imported data shows up in the group list.
    ''' </summary>
    Private Sub btn_Importar_Click(sender As Object, e As EventArgs) Handles btn_Importar.Click
        Dim Frmp As New FrmImporteExcelGastos
        Frmp.ejercicio = Convert.ToInt32(nud_Ejercicio.Value)
        Frmp.tipo = agrupacion
        Frmp.ShowDialog()
        btnBuscar_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Tints each detail row from its hidden Color column: "C" pink, "A" light orange, anything
    ''' else the grid's default back color. Because it runs on every row repaint, the tint follows
    ''' the current value. Rows in grids without a Color column are not touched.
    ''' </summary>
    Private Sub dgv_detalle_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgv_detalle.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not dgv_detalle.Rows(e.RowIndex).IsNewRow AndAlso dgv_detalle.Columns.Contains("Color") Then
            Try
                ' A missing value or DBNull resets the row to the default color instead of keeping
                ' a previous tint.
                Dim valor As Object = dgv_detalle.Rows(e.RowIndex).Cells("Color").Value

                ' Validación extra para evitar DBNull.Value
                If valor IsNot Nothing AndAlso Not DBNull.Value.Equals(valor) Then
                    Dim colorString As String = valor.ToString()

                    ' An explicit reset in Case Else matters because row styles persist; without
                    ' it, a row whose value changed would keep its old tint.
                    Select Case colorString
                        Case "C"
                            dgv_detalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(255, 192, 192)
                        Case "A"
                            dgv_detalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(255, 224, 192)
                        Case Else
                            dgv_detalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = dgv_detalle.DefaultCellStyle.BackColor
                    End Select
                Else
                    dgv_detalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = dgv_detalle.DefaultCellStyle.BackColor
                End If
            Catch ex As Exception
                ' Manejo de error opcional
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the single totals row for the normal detail grid. It holds twelve monthly sums in
    ''' cells 0 to 11 and their grand total in cell 12, so dgv_totales needs at least thirteen
    ''' columns. Grids with other column counts only get dgv_totales cleared.
    ''' </summary>
    Private Sub TotalesConcepto()
        Try
            ' Limpiamos el dgv_totales antes de recalcular
            dgv_totales.Rows.Clear()

            ' Validación: Solo continuar si dgv_detalle tiene 30 o 17 columnas
            If dgv_detalle.Columns.Count = 30 Or dgv_detalle.Columns.Count = 17 Then
                ' The same 25/13 rule as CellValidating: with 30 columns the first amount column
                ' is 5, with 17 it is 4.
                Dim totalColumnas As Integer = dgv_detalle.Columns.Count
                Dim columnasAValidar As Integer = 0

                ' Determinar cantidad de columnas a validar (excluyendo la columna "#")
                If totalColumnas = 30 Then
                    columnasAValidar = 25
                End If
                If totalColumnas = 17 Then
                    columnasAValidar = 13
                End If

                ' Determinar el índice de la primera columna válida
                Dim primerColumnaValida As Integer = Math.Max(0, totalColumnas - columnasAValidar)

                ' Crear un arreglo de 12 elementos para sumas mensuales (Enero a Diciembre)
                Dim totalesMensuales(11) As Decimal

                ' Recorrer cada mes y sumar la columna de importe correspondiente de cada fila
                ' Con 30 columnas los importes van en columnas alternas (entre ellas están los Litros)
                For mes As Integer = 0 To 11
                    ' Worked example with 30 columns: month 0 reads column 5, month 1 reads column
                    ' 7, … month 11 reads column 27. With 17 columns, month 0 reads column 4 and
                    ' month 11 reads column 15.
                    Dim colIndex As Integer
                    If totalColumnas = 30 Then
                        colIndex = primerColumnaValida + mes * 2
                    Else
                        colIndex = primerColumnaValida + mes
                    End If

                    Dim sumaMensual As Decimal = 0
                    ' The bound check keeps a shorter grid from reading past its last column; an
                    ' out-of-range month simply totals 0.
                    If colIndex < totalColumnas Then
                        For Each row As DataGridViewRow In dgv_detalle.Rows
                            ' Se omite la fila de nuevo registro (cuando está vacía)
                            If Not row.IsNewRow Then
                                ' Se obtiene el valor de la celda (si la hay y no es DBNull)
                                Dim valorCelda As Object = row.Cells(colIndex).Value
                                ' Empty, DBNull and non-numeric cells are skipped instead of
                                ' failing the whole sum.
                                If valorCelda IsNot Nothing AndAlso Not DBNull.Value.Equals(valorCelda) Then
                                    Dim valorDecimal As Decimal
                                    ' Se valida que la celda contenga un valor numérico y se suma
                                    If Decimal.TryParse(valorCelda.ToString(), valorDecimal) Then
                                        sumaMensual += valorDecimal
                                    End If
                                End If
                            End If

                        Next
                    End If
                    ' Asigna la suma al arreglo de totales mensuales
                    totalesMensuales(mes) = sumaMensual
                Next


                ' Suma total final (de los 12 meses)
                Dim totalFinal As Decimal = totalesMensuales.Sum

                ' Creamos una fila nueva para el dgv_totales y rellenamos sus celdas con los totales
                Dim filaNueva As New DataGridViewRow()
                ' CreateCells builds the cells from dgv_totales' own columns, so the row fits that
                ' grid's layout.
                filaNueva.CreateCells(dgv_totales)

                ' Llenamos los 12 meses
                For i As Integer = 0 To 11
                    filaNueva.Cells(i).Value = totalesMensuales(i)
                Next

                ' Llenamos el total final
                filaNueva.Cells(12).Value = totalFinal

                ' Agregamos la fila al dgv_totales
                dgv_totales.Rows.Add(filaNueva)
            End If

            Return
        Catch ex As Exception
            ' Manejo de errores opcional
            MsgBox("Error al calcular totales: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Checks the box in column 0 of every row when that cell is a checkbox, which only the normal
    ''' detail grid has. It never unchecks, and the ticks are only sent to the database when
    ''' CmdRevisar submits.
    ''' </summary>
    Private Sub btn_selAll_Click(sender As Object, e As EventArgs) Handles btn_selAll.Click
        If dgv_detalle.Rows.Count > 0 Then
            For Each dgvRow As DataGridViewRow In dgv_detalle.Rows
                'La primera columna es un DataGridViewCheckBoxColumn marcamos la celda en el row
                If TypeOf dgvRow.Cells(0) Is DataGridViewCheckBoxCell Then
                    DirectCast(dgvRow.Cells(0), DataGridViewCheckBoxCell).Value = True

                End If
            Next
        End If
    End Sub
End Class
