''' <summary>
''' Schedules recurring INFONAVIT or FONACOT payroll deductions for one employee and lists them.
''' Leaving the employee code field looks the employee up and copies the shared glb_* employee
''' values into the read-only boxes; if the code is not found, it opens the selection dialog
''' instead. Accept validates the employee and then, inside one SQL transaction, takes the next
''' movement number and inserts one deduction per period, spaced 15 or 7 days apart. RellenaGrid
''' then reloads every row for that movement number and adds a total row. Double-clicking a row
''' opens the date-change dialog and reloads the grid. glb_contador is shared: it is the period
''' counter during inserts and the row counter while loading.
''' </summary>
Public Class ErpNominas_Pagos_Infonavit_Fonacot
    Private Sub FormateaGrid()
        ' Any failure, such as a column name missing from the grid, jumps to L0, and the
        ' formatting steps after it are skipped.
        On Error GoTo L0

        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColClave").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColMovto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black

        Exit Sub
L0:
        MsgBox(Err.Description, 0 + 16, "Error al formatear Grid")
    End Sub
    Private Function EstableceSql() As String
        Dim Sql As String = ""
        Sql = ""
        Sql = Sql & " Select "
        Sql = Sql & " nmn.concepto,      "
        Sql = Sql & " nmn.id_empleado,      "
        Sql = Sql & " nmn.fecha,         "
        Sql = Sql & " nmn.importe,       "
        Sql = Sql & " nmn.dias_pago,     "
        Sql = Sql & " nmn.salario_diario,"
        Sql = Sql & " ne.nombre,         "
        Sql = Sql & " ne.cve_depto,   "
        ' An employee whose department code has no matching row for the same company shows
        ' 'SIN_DEPTO' instead of NULL.
        Sql = Sql & " Coalesce((Select descripcion From nominas_Departamentos nd where nd.id_empresa=ne.id_empresa"
        Sql = Sql & " and nd.cve_depto=ne.cve_depto),'SIN_DEPTO') departamento,"
        Sql = Sql & " nmn.movimiento     "
        ' The comma join plus the two Where equalities keep only movements whose employee exists
        ' in NomEmpleados for the same company.
        Sql = Sql & " From   nominas_movimientos_nomina nmn,         "
        Sql = Sql & "        NomEmpleados ne                    "
        Sql = Sql & " Where  nmn.id_empleado = ne.id_empleado        "
        Sql = Sql & " And    nmn.id_empresa = ne.id_empresa "
        Sql = Sql & " And    nmn.id_empresa = @id_empresa   "
        Sql = Sql & " And    nmn.movimiento  = @movimiento"
        Sql = Sql & " And    nmn.concepto In ('INFONAVIT','FONACOT') "
        ' Sorting by date first lists the schedule in chronological order, with names breaking
        ' ties on the same day.
        Sql = Sql & " Order By nmn.fecha, ne.nombre                  "

        Return Sql

    End Function
    Private Sub ErpNominas_Pagos_Infonavit_Fonacot_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L0
        ' Double buffering reduces flicker when the grid repaints.
        Me.DoubleBuffered = True
        '===================================
        'formatea el grid
        '===================================
        FormateaGrid()
        Exit Sub
L0:
        MsgBox(Err.Description, 0 + 16, "Error al cargar valores iniciales")

    End Sub
    ''' <summary>
    ''' Resets the entry fields. The movement number goes back to "0" and the period count to "1".
    ''' </summary>
    Private Sub Limpiar_valores()
        TxtMovto.Text = "0"
        NumImporte.Value = 0.0
        CmbPeriodos.Text = "1"
        TxtCodEmpleado.Text = ""
        TxtNombreEmpleado.Text = ""
        TxtDepartamento.Text = ""
        TxtEncargado.Text = ""
        TxtEstatus.Text = ""
        TxtTipoEmpleado.Text = ""
    End Sub
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Limpiar_valores()
    End Sub



    ''' <summary>
    ''' Validates the employee, then creates the whole payment schedule in one transaction, so a
    ''' failure in any period leaves no rows behind.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        '============ verifiza que la clave del empleado que se selecciono exista
        '============== en la base de datos =============================
        If DameValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado " & _
                                          " and  r.id_empresa = '" & Trim(Glb_Id_Empresa).Replace("'", "''") & "' and r.Estatus=1",
                          "ne.id_empleado = '" & Trim(TxtCodEmpleado.Text).Replace("'", "''") & "' ",
                          "ne.id_empleado", Nothing) <= 0 Then
            ' Reached when the lookup on employees with an active (Estatus=1) relation to the
            ' current company yields zero or less.
            MsgBox("La clave del empleado seleccionado no existe en la base de datos",
                   MsgBoxStyle.Information, "La clave del empleado no existe")
            Exit Sub
        End If
        '============ verifiaca que no sea un empleado inactivo para hacer la insercion ==========
        If Trim(UCase(TxtEstatus.Text)) = "INACTIVO" Then
            ' Only the exact text INACTIVO, after trimming and upper-casing, blocks the insert.
            ' Any other status passes.
            MsgBox("El empleado seleccionado se encuentra en estatus 'INACTIVO'", MsgBoxStyle.Critical, "Empleado INACTIVO no permitido para registrar movimientos")
            Exit Sub
        End If

        ' Starting at 1 numbers the descriptions from "(1)" and makes the loop run exactly
        ' CmbPeriodos times.
        glb_contador = 1
        '============ almacena la fecha del inicio de programacion del pago
        Dim VarFecha As Date = Format(dpFecha.Value, "yyyy/MM/dd")
        '================ inserta los datos sobre ===================
        Grid.Rows.Clear()
        ' The wait cursor is restored by RellenaGrid on success and by the Catch block on failure.
        Cursor = Cursors.WaitCursor

        Dim Txn As SqlClient.SqlTransaction
        ' The next-number lookup and every insert receive Txn, so they commit or roll back
        ' together.
        Txn = Glb_cnnServer.BeginTransaction

        Try

            ' All periods share this one movement number, computed for this concept and company.
            ' RellenaGrid filters on it later.
            Dim VarMovto As Integer = DameSiguiente_____("movimiento", "Nom_Movimientos_Nomina", "concepto = '" & Trim(CmbConcepto.Text).Replace("'", "''") & "' And id_empresa = '" & Trim(Glb_Id_Empresa).Replace("'", "''") & "'", Txn)
            TxtMovto.Text = VarMovto
            Dim VarIncremento As Integer
            ' QUINCENAL steps 15 days and any other pay type steps 7. For example, 3 quincenal
            ' periods starting on day 1 fall on days 1, 16 and 31.
            If Trim(CmbTipoPago.Text) = "QUINCENAL" Then
                VarIncremento = 15
            Else
                VarIncremento = 7
            End If

            ' The period count is converted on every pass. Non-numeric text throws inside the Try
            ' block, which rolls the transaction back.
            While glb_contador <= CInt(CmbPeriodos.Text)

                ' Each period stores the same amount, with a description prefixed by its number,
                ' e.g. "(2) Descuento automatico de FONACOT".
                Inserta_nominas_deducciones(Trim(CmbConcepto.Text), Trim(TxtCodEmpleado.Text), Format(VarFecha, "yyyy/MM/dd"), Trim(NumImporte.Value), Trim(TxtMovto.Text), "(" & Trim(glb_contador) & ") Descuento automatico de " & Trim(CmbConcepto.Text), Format(Date.Now, "yyyy/MM/dd HH:mm"), Trim(glb_nombre_equipo_pc), Trim(glb_usuario_hosting), Format(Date.Now, "yyyy/MM/dd HH:mm"), Trim(Glb_Id_Usuario), Txn)
                VarFecha = DateAdd(DateInterval.Day, VarIncremento, VarFecha)
                glb_contador = glb_contador + 1
            End While

            ' RellenaGrid must run before Limpiar_valores, because it reads the new movement
            ' number from TxtMovto, which Limpiar_valores resets to "0".
            Txn.Commit()
            TxtCodEmpleado.Text = ""
            RellenaGrid()
            Limpiar_valores()
            TxtCodEmpleado.Focus()
        Catch ex As Exception
            ' Rolling back discards the reserved movement number and any inserted periods. The
            ' grid stays empty because it was cleared before the transaction.
            Txn.Rollback()
            Cursor = Cursors.Default
            MsgBox(ex.Message, 0 + 16, "Error al insertar los pagos programados")
        End Try


    End Sub
    ''' <summary>
    ''' Loads the rows for the movement number in TxtMovto, counts them into the window title and
    ''' appends a yellow total row.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim sql As String = EstableceSql()

        Dim Comando As New SqlClient.SqlCommand(sql, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Comando.Parameters.AddWithValue("@movimiento", Trim(TxtMovto.Text))
        Dim Reader As SqlClient.SqlDataReader
        Reader = Comando.ExecuteReader()
        Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()
        Dim VarImporte As Decimal = 0.0
        ' glb_contador is reused here as the row count shown in the title.
        glb_contador = 0
        If Reader.HasRows = True Then
            Do While Reader.Read()
                ' The cell order here (concept, date as dd/MM/yyyy, employee, name, department,
                ' amount with 2 decimals, movement) is the order the double-click handler reads by
                ' index.
                Grid.Rows.Add(Trim(Reader("concepto")), Format(Reader("fecha"), "dd/MM/yyyy"), Trim(Reader("id_empleado")), Trim(Reader("nombre")), Trim(Reader("departamento")), FormatNumber(Reader("importe"), 2), Trim(Reader("movimiento")))
                glb_contador = glb_contador + 1
                ' The total adds the raw database amount, not the formatted text placed in the
                ' cell.
                VarImporte = VarImporte + Reader("importe")
            Loop

        End If

        Reader.Close()
        Comando.Dispose()

        ' The title follows the concept selected in the combo, not the concepts of the loaded
        ' rows.
        If Trim(CmbConcepto.Text) = "FONACOT" Then
            Text = "(" & Trim(glb_contador) & ") DESCUENTOS FONACOT"
        Else
            Text = "(" & Trim(glb_contador) & ") DESCUENTOS INFONAVIT"
        End If

        Cursor = Cursors.Default

        ' The total row is appended even when no rows were read; in that case it shows 0.00.
        Grid.Rows.Add("", "", "", "", "", FormatNumber(VarImporte, 2), "")
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Exit Sub
L0:
        ' The cursor is restored here too, so an error does not leave the wait cursor showing.
        Cursor = Cursors.Default
        MsgBox(Err.Description, 0 + 16, "Error (RellenaGrid)")

    End Sub

    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        Dim VarDepto As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString
        Dim VarClave As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString()
        ' Rebuilds the grid's dd/MM/yyyy text as yyyy/MM/dd by position: characters 7-10 give the
        ' year, 4-5 the month and 1-2 the day.
        Dim VarFecha As String = Mid(VarClave, 7, 4) & "/" & Mid(VarClave, 4, 2) & "/" & Mid(VarClave, 1, 2)
        ' The same date cell is read again, so the current date and the new date start out equal
        ' in the dialog.
        Dim FechaNueva As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString()
        Dim FechaN As String = Mid(FechaNueva, 7, 4) & "/" & Mid(FechaNueva, 4, 2) & "/" & Mid(FechaNueva, 1, 2)
        ' CDbl parses the amount that was formatted with thousand separators, using the current
        ' culture.
        Dim VarImporte As String = CDbl(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(5).Value.ToString)
        Dim VarNombre As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(3).Value.ToString
        Dim VarMovto As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(6).Value.ToString
        Dim VarEmpleado As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(2).Value.ToString

        ' Style 4+32 shows Yes/No buttons with a question icon.
        If MsgBox("Deseas cambiar la fecha para la deduccion del prestamo", 4 + 32, "Cambiar la fecha del descuento") = MsgBoxResult.Yes Then
            ' The current and "New" fields are filled with identical values so the dialog starts
            ' from the existing deduction.
            ErpNominas_Cambiar_Fecha_Prestamo.TxtPrestamo.Text = Trim(VarMovto)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtCodEmpleado.Text = Trim(VarEmpleado)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtNombreEmpleado.Text = Trim(VarNombre)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtDescuento.Text = FormatNumber(VarImporte, 0)
            ErpNominas_Cambiar_Fecha_Prestamo.DpFecha.Value = Format(CDate(VarFecha), "dd/MM/yyyy")
            '========== valores nuevos
            ErpNominas_Cambiar_Fecha_Prestamo.TxtPrestamoNew.Text = Trim(VarMovto)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtCodEmpleadoNew.Text = Trim(VarEmpleado)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtNombreEmpleadoNew.Text = Trim(VarNombre)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtDescuentoNew.Text = FormatNumber(VarImporte, 0)
            ErpNominas_Cambiar_Fecha_Prestamo.DpFechaNueva.Value = Format(CDate(FechaN), "dd/MM/yyyy")

            ' The dialog is modal, so the grid reloads only after it closes.
            ErpNominas_Cambiar_Fecha_Prestamo.ShowDialog()
            '========== rellena el grid ==================
            RellenaGrid()
        End If

    End Sub

    Private Sub ErpNominas_Pagos_Infonavit_Fonacot_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        ' Any error from the resize is ignored.
        Grid.Height = Me.Height - Panel_superior.Height - 5
    End Sub
    Private Sub TxtCodEmpleado_LostFocus(sender As Object, e As EventArgs) Handles TxtCodEmpleado.LostFocus
        On Error GoTo L0

        ' The name comes back from the lookup call. Type, status, department and position are then
        ' read from the shared glb_* values.
        TxtNombreEmpleado.Text = Traer_datos_nominas_empleado(Trim(TxtCodEmpleado.Text), True)
        TxtTipoEmpleado.Text = Trim(glb_tipo_empleado)
        TxtEstatus.Text = Trim(glb_estatus_empleado)
        TxtDepartamento.Text = Trim(glb_departamento_empleado)
        TxtEncargado.Text = Trim(glb_puesto_empleado)
        '============================================================
        '================ si no existe  el empleado =================
        If Len(glb_tipo_empleado) <= 0 And Len(TxtCodEmpleado.Text) >= 1 And Trim(TxtNombreEmpleado.Text) = "NO LOCALIZADO" Then
            CmdBuscaEmpleado_Click(sender, e)
        End If
        '============================================================
        dpFecha.Focus()
        Exit Sub
L0:
        MsgBox(Err.Description, 0 + 16, "Error al cargar los datos del empleado")

    End Sub

    Private Sub CmdBuscaEmpleado_Click(sender As Object, e As EventArgs) Handles CmdBuscaEmpleado.Click
        On Error GoTo L0

        ' The typed code pre-fills the dialog's filter. After the modal dialog closes, the
        ' selected employee is read from the shared glb_* values.
        Erp_Sel_Empleado.TxtFiltro.Text = Trim(TxtCodEmpleado.Text)
        Erp_Sel_Empleado.ShowDialog()
        TxtCodEmpleado.Text = Trim(glb_empleado)
        TxtNombreEmpleado.Text = Trim(Glb_Nombre_Empleado)
        TxtTipoEmpleado.Text = Trim(glb_tipo_empleado)
        TxtEstatus.Text = Trim(glb_estatus_empleado)
        TxtDepartamento.Text = Trim(glb_departamento_empleado)
        TxtEncargado.Text = Trim(glb_puesto_empleado)
        dpFecha.Focus()
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error al traer los datos del empleado")

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    Private Sub DpFecha_KeyDown(sender As Object, e As KeyEventArgs) Handles dpFecha.KeyDown

        ' PageDown (Keys.Next) moves the date one step forward and PageUp (Keys.Prior) one step
        ' back through Funcion_Incrementa_fecha. The value round-trips through dd/MM/yyyy text.
        If e.KeyCode = Keys.Next Then
            dpFecha.Value = CDate(Format(Funcion_Incrementa_fecha(dpFecha.Value, 1), "dd/MM/yyyy"))
        End If
        If e.KeyCode = Keys.Prior Then
            dpFecha.Value = CDate(Format(Funcion_Incrementa_fecha(dpFecha.Value, -1), "dd/MM/yyyy"))
        End If
    End Sub

    Private Sub Numero_Enter(sender As Object, e As EventArgs) Handles NumImporte.Enter
        ' The sender is kept in NombreNumero, and all its text is selected so typing replaces the
        ' current amount.
        NombreNumero = sender
        NombreNumero.Select(0, NombreNumero.Text.Length)
    End Sub
End Class
