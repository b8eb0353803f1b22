' Lists the current company's payroll loans in a grid and drives the add, modify, consult, delete
' and "desactualizar" actions on them. EstableceSql builds the list query from the filter
' controls, and RellenaGrid runs it and fills Grid, colouring rows by status and ending with a
' blank light-blue row. Each action handler sets the shared AccionPrestamos code (1, 2, 3, 4 or 7)
' and reads the loan number and status of the current grid row into Prestamo and glb_estatus. It
' then loads that loan into the capture tab through TraerDatos_nominas_prestamos. Delete and
' desactualizar go straight on to CmdAceptar_Click, so that handler sees whatever AccionPrestamos
' and the loaded fields hold at that moment.
Imports System.Data.SqlClient

Partial Public Class ErpNominas_Abc_Prestamos_Empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Whole-row selection; the two menu items are kept mutually exclusive by checking one and
    ''' unchecking the other.
    ''' </summary>
    Private Sub SubMenuSeleccionarPorFilaCompleta_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionarPorFilaCompleta.Click
        Me.Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        SubMenuSeleccionarPorFilaCompleta.Checked = True
        SubMenuSeleccionPorCelda.Checked = False
    End Sub

    ''' <summary>
    ''' Unlocks the capture fields for editing. The company id stays disabled because it is always
    ''' filled from Glb_Id_Empresa.
    ''' </summary>
    Private Sub ActivaControles()

        DpFecha.Enabled = True
        CmdBuscaEmpleado.Enabled = True
        CmbDias.Enabled = True
        txtId_Empresa.Enabled = False

        CmbTipoPrestamo.Enabled = True
        TxtCodEmpleado.Enabled = True
        TxtAdeudoAnterior.Enabled = True
        TxtDescuentoActual.Enabled = True
        TxtImportePrestamo.Enabled = True
        CmbTipoPrestamo.Enabled = True
        TxtPeriodos.Enabled = True

    End Sub

    ''' <summary>
    ''' Locks every capture field so a loaded loan can be shown read-only, as consult and delete do.
    ''' </summary>
    Private Sub DesActivaControles()

        DpFecha.Enabled = False
        txtId_Empresa.Enabled = False
        CmdBuscaEmpleado.Enabled = False
        CmbDias.Enabled = False
        CmbTipoPrestamo.Enabled = False
        TxtCodEmpleado.Enabled = False
        TxtAdeudoAnterior.Enabled = False
        TxtDescuentoActual.Enabled = False
        TxtImportePrestamo.Enabled = False
        CmbTipoPrestamo.Enabled = False
        TxtPeriodos.Enabled = False

    End Sub

    ''' <summary>
    ''' The action buttons and the Aceptar/Cancela pair are toggled in opposite directions, so only
    ''' one group is usable at a time.
    ''' </summary>
    Private Sub ActivaAcciones()

        CmdAgregar.Enabled = True
        CmdModificar.Enabled = True
        CmdConsultar.Enabled = True
        CmdEliminar.Enabled = True
        CmdDesactualizar.Enabled = True

    End Sub

    Private Sub ActivaOpciones()

        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True

    End Sub

    Private Sub DesActivaAcciones()

        CmdAgregar.Enabled = False
        CmdModificar.Enabled = False
        CmdConsultar.Enabled = False
        CmdEliminar.Enabled = False
        CmdDesactualizar.Enabled = False

    End Sub

    Private Sub DesActivaOpciones()

        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False

    End Sub

    ''' <summary>
    ''' Resets the capture tab for a new loan. Amount fields get "0" rather than empty and the
    ''' period count defaults to 10. User and modification time are stamped from Glb_Id_Usuario and
    ''' the current clock.
    ''' </summary>
    Private Sub Limpiar_valores()

        DpFecha.Text = ""
        TxtPrestamo.Text = ""
        txtId_Empresa.Text = Glb_Id_Empresa
        TxtCodEmpleado.Text = ""
        TxtNombreEmpleado.Text = ""
        TxtFechaIngreso.Text = ""

        TxtSueldo.Text = "0"
        TxtAdeudoAnterior.Text = "0"
        TxtDescuentoActual.Text = "0"
        TxtPeriodoNormal.Text = "0"
        TxtPeriodoSolicitado.Text = "0"
        TxtImportePrestamo.Text = "0"

        CmbTipoPrestamo.Text = ""
        TxtPeriodos.Text = "10"
        TxtId_Usuario.Text = Trim(Glb_Id_Usuario)
        TxtFum.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")

    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Builds the list query. Only employees with an active relation (r.Estatus=1) to the current
    ''' company are included. Because departments are inner-joined, a loan whose employee department
    ''' has no row in Nom_Departamentos is left out. The date range includes both ends, and dates
    ''' are sent as yyyy/MM/dd strings.
    ''' </summary>
    Private Function EstableceSql(Optional VarPrestamo As String = "") As String

        Dim TmpSql As String

        TmpSql = ""
        TmpSql = TmpSql & " Select             "
        TmpSql = TmpSql & " np.prestamo,       "
        TmpSql = TmpSql & " np.fecha,          "
        TmpSql = TmpSql & " np.id_empresa,     "
        TmpSql = TmpSql & " np.id_empleado,       "
        TmpSql = TmpSql & " ne.nombre,         "
        TmpSql = TmpSql & " ne.cve_depto,   "
        TmpSql = TmpSql & " ne.tipo,           "
        TmpSql = TmpSql & " ne.fechaingreso,  "
        TmpSql = TmpSql & " nd.descripcion As nombre_departamento,   "
        TmpSql = TmpSql & " ne.SueldoReal,         "
        TmpSql = TmpSql & " np.adeudo_anterior,"
        TmpSql = TmpSql & " np.descuento_actual,  "
        TmpSql = TmpSql & " np.periodo_normal, "
        TmpSql = TmpSql & " np.periodo_solicitado,"
        TmpSql = TmpSql & " np.tipo_prestamo,  "
        TmpSql = TmpSql & " np.sueldo,         "
        TmpSql = TmpSql & " np.importe,        "
        TmpSql = TmpSql & " np.periodos,       "
        TmpSql = TmpSql & " np.descuento,      "
        TmpSql = TmpSql & " np.estatus,        "
        TmpSql = TmpSql & " np.glb_nombre_equipo_pc,   "
        TmpSql = TmpSql & " np.fum,            "
        TmpSql = TmpSql & " np.id_usuario,     "
        TmpSql = TmpSql & " ge.Empresa As nombre_empresa, ge.Rfc As rfc_empresa, ge.Direccion As direccion_empresa "
        TmpSql = TmpSql & " From   Nom_Empleados ne    "
        TmpSql = TmpSql & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        TmpSql = TmpSql & " and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1"
        TmpSql = TmpSql & " Inner Join Nom_Departamentos nd on ne.cve_depto = nd.cve_depto   "
        TmpSql = TmpSql & " Inner Join Nom_Prestamos np on ne.id_empleado   = np.id_empleado and np.id_empresa=r.id_empresa "
        TmpSql = TmpSql & " Inner Join Gob_Empresas ge on ge.Id_Empresa = np.id_empresa "
        TmpSql = TmpSql & " Where      "
        TmpSql = TmpSql & "  np.id_empresa = '" & Trim(Glb_Id_Empresa) & "'"
        TmpSql = TmpSql & " And np.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") & "'"
        TmpSql = TmpSql & " And np.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "'"

        ' Name filter is a substring match with single quotes doubled, so "O'Neil" is sent as Like
        ' ('%O''Neil%').
        If Trim(TxtNombreConsulta.Text) <> "" Then
            TmpSql = TmpSql & " And ne.nombre Like ('%" & Replace(Trim(TxtNombreConsulta.Text), "'", "''") & "%')"
        End If

        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            TmpSql = TmpSql & " And np.estatus = '" & Replace(Trim(CboEstatusConsulta.Text), "'", "''") & "'"
        End If

        ' RellenaGrid calls this without an argument, so there this branch never adds the
        ' loan-number filter.
        If Len(VarPrestamo) >= 1 Then
            TmpSql = TmpSql & " And np.prestamo = '" & Replace(Trim(VarPrestamo), "'", "''") & "'"
        End If

        TmpSql = TmpSql & " Order By ne.nombre Asc "

        EstableceSql = TmpSql

    End Function

    ''' <summary>
    ''' Fills Grid from EstableceSql. Errors jump to CarError, which restores the cursor, releases
    ''' the reader and reports the message. The row count ends up in glb_contador and in the form
    ''' title.
    ''' </summary>
    Private Sub RellenaGrid()

        On Error GoTo CarError

        Dim TmpSql As String
        Dim CmdBuscar As SqlCommand
        Dim DrBuscar As SqlDataReader
        Dim VarEstatus As String

        TmpSql = EstableceSql()

        CmdBuscar = New SqlCommand(TmpSql, Glb_cnnServer())
        DrBuscar = CmdBuscar.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()

        glb_contador = 0

        ' For each loan, a first column reads "AUTORIZAR" only for status CAPTURA. Rows are tinted
        ' green for CAPTURA and pink for CANCELADO, with status compared after Trim and UCase.
        If DrBuscar.HasRows = True Then
            Do While DrBuscar.Read()

                If Trim(UCase(DrBuscar.Item("estatus"))) = "CAPTURA" Then
                    VarEstatus = "AUTORIZAR"
                Else
                    VarEstatus = ""
                End If

                ' Values are positional, so their order must follow the grid's column order.
                ' Amounts use two decimals, while salary and period counts use none.
                Grid.Rows.Add(Trim(VarEstatus), Trim(DrBuscar.Item("prestamo")), Format(DrBuscar.Item("fecha"), "dd/MM/yyyy"), Trim(DrBuscar.Item("id_empresa")), Trim(DrBuscar.Item("id_empleado")),
                              Trim(DrBuscar.Item("nombre")), Trim(DrBuscar.Item("tipo_prestamo")), Trim(DrBuscar.Item("cve_depto")), Trim(DrBuscar.Item("nombre_departamento")),
                              FormatNumber(DrBuscar.Item("sueldo"), 0), FormatNumber(DrBuscar.Item("periodo_normal"), 0), FormatNumber(DrBuscar.Item("periodo_solicitado"), 0),
                              FormatNumber(DrBuscar.Item("importe"), 2), FormatNumber(DrBuscar.Item("descuento"), 2), Trim(DrBuscar.Item("periodos")), Trim(DrBuscar.Item("estatus")), Trim(DrBuscar.Item("glb_nombre_equipo_pc")),
                              Format(DrBuscar.Item("fum"), "dd/MM/yyyy HH:mm"), Trim(DrBuscar.Item("id_usuario")))

                If UCase(Trim(DrBuscar.Item("estatus"))) = "CAPTURA" Then
                    Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                End If

                If UCase(Trim(DrBuscar.Item("estatus"))) = "CANCELADO" Then
                    Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If

                ' Maximum is raised to Value+1 before Value is incremented, so Value never exceeds
                ' Maximum. For example, Value 0 gives Maximum 1 and then Value 1. Barra is not
                ' reset at the start, so Value keeps growing across refreshes.
                glb_contador = glb_contador + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

            Loop
        End If

        DrBuscar.Close()
        CmdBuscar.Dispose()

        Barra.Value = Barra.Maximum
        Me.Text = "(" & Trim(glb_contador) & ") PRESTAMOS DE NOMINA"

        Me.Cursor = Cursors.Default

        ' The trailing blank row means Grid.Rows.Count is at least 1 after any refresh. If it is
        ' the current row, the handlers read an empty loan number, the lookup finds nothing and
        ' they show the "no localizado" message.
        Grid.Rows.Add("", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightBlue

        Exit Sub

' Closes the reader only if it was opened and is still open, and disposes the command only if it
' was created. Rows already added stay in the grid.
CarError:
        Me.Cursor = Cursors.Default
        If Not DrBuscar Is Nothing AndAlso Not DrBuscar.IsClosed Then DrBuscar.Close()
        If Not CmdBuscar Is Nothing Then CmdBuscar.Dispose()
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al rellenar el grid de los prestamos")

    End Sub

    ''' <summary>
    ''' Add mode (AccionPrestamos = 1). Limpiar_valores runs after the controls are enabled, and the
    ''' combos are then set to their first item. The new loan starts in status CAPTURA. The minimum
    ''' salary is read from netparametros with no company condition.
    ''' </summary>
    Private Sub CmdAgregar_Click(sender As Object, e As EventArgs) Handles CmdAgregar.Click

        AccionPrestamos = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Limpiar_valores()

        SSTab.SelectedTab = TabCaptura
        CmbTipoPrestamo.SelectedIndex = 0
        txtId_Empresa.Text = Glb_Id_Empresa
        CmbDias.SelectedIndex = 0
        CmbEstatusPrestamo.Text = "CAPTURA"
        TxtSalarioMinimo.Text = DameValorTabla("netparametros", "parametro = 'SALARIO_MINIMO' ", "valor", Nothing)

        TxtCodEmpleado.Focus()

        Me.Text = "AGREGAR PRESTAMO"

    End Sub

    ''' <summary>
    ''' Only loans in status CAPTURA can be modified. Here the count check is &lt; 1, so the
    ''' trailing blank row passes it and then fails the status test because its status is empty.
    ''' </summary>
    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPrestamos = 2
        Prestamo = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        glb_estatus = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString

        If Trim(UCase(glb_estatus)) <> "CAPTURA" Then
            MsgBox("El prestamo : " & Trim(Prestamo) & " no presenta un estatus de CAPTURA," & vbCr & "no es posible modificarlo", MsgBoxStyle.Critical, "Movimiento Cancelado")
            Exit Sub
        End If

        ' TraerDatos_nominas_prestamos fills the capture controls before they are enabled. It
        ' returns False when no row matches or on error.
        If TraerDatos_nominas_prestamos(Prestamo) = True Then
            ActivaControles()
            ActivaOpciones()
            DesActivaAcciones()

            ' These must come after ActivaControles, which has just enabled them; they keep the
            ' employee of an existing loan fixed.
            TxtCodEmpleado.Enabled = False
            CmdBuscaEmpleado.Enabled = False

            SSTab.SelectedTab = TabCaptura
            ' Unlike add mode, the minimum salary here is looked up in net_parametros filtered by
            ' the current company.
            TxtSalarioMinimo.Text = DameValorTabla("net_parametros", "parametro = 'SALARIO_MINIMO' And id_empresa = '" & Trim(Glb_Id_Empresa) & "'", "valor", Nothing)
            Me.Text = "MODIFICAR PRESTAMO"

        Else

            MsgBox("El prestamo seleccionada no se localizo, refresca datos e intenta de nuevo", MsgBoxStyle.Critical, "Prestamo no localizado")

        End If

    End Sub

    ''' <summary>
    ''' Read-only view (AccionPrestamos = 3). The check is &lt;= 1 because a grid holding only the
    ''' trailing blank row has Count 1.
    ''' </summary>
    Private Sub CmdConsultar_Click(sender As Object, e As EventArgs) Handles CmdConsultar.Click

        If Grid.Rows.Count <= 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPrestamos = 3

        Prestamo = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        glb_estatus = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString

        If TraerDatos_nominas_prestamos(Prestamo) = True Then
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            SSTab.SelectedTab = TabCaptura
            Me.Text = "CONSULTAR PRESTAMO"
        Else
            MsgBox("El prestamo seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "Prestamo no Localizado")
        End If

    End Sub

    ''' <summary>
    ''' Delete (AccionPrestamos = 4) is allowed only for status CAPTURA or CANCELADO. After loading
    ''' the loan it calls CmdAceptar_Click directly, without switching to the capture tab or asking
    ''' for confirmation here.
    ''' </summary>
    Private Sub CmdEliminar_Click(sender As Object, e As EventArgs) Handles CmdEliminar.Click

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPrestamos = 4
        Prestamo = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        glb_estatus = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString

        ' VB evaluates both sides of And. For example, status "PROGRAMADO" fails both tests and is
        ' rejected, while "CANCELADO" passes the second test and goes on.
        If Trim(UCase(glb_estatus)) <> "CAPTURA" And Trim(UCase(glb_estatus)) <> "CANCELADO" Then
            MsgBox("El prestamo : " & Trim(Prestamo) & " no presenta un estatus de CAPTURA" & vbCr & "o CANCELADO no es posible eliminarlo de la base de datos", MsgBoxStyle.Critical, "Movimiento Cancelado")
            Exit Sub
        Else

            If TraerDatos_nominas_prestamos(Prestamo) = True Then
                DesActivaControles()
                ActivaOpciones()
                DesActivaAcciones()
                Me.Text = "ELIMINAR PRESTAMO"
                CmdAceptar_Click(sender, e)
            Else

                MsgBox("El prestamo seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "Prestamo no lLocalizado")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reverts a loan's status (AccionPrestamos = 7) by handing it to CmdAceptar_Click. CAPTURA,
    ''' CANCELADO and PROGRAMADO are rejected; every other status proceeds.
    ''' </summary>
    Private Sub CmdDesactualizar_Click(sender As Object, e As EventArgs) Handles CmdDesactualizar.Click

        Dim TmpStatus As String


        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPrestamos = 7
        Prestamo = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        glb_estatus = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString

        ' The grid status was already trimmed when the row was added, so UCase alone is enough for
        ' the comparisons below. The blank row's empty status falls to Case Else and then fails
        ' the lookup.
        TmpStatus = UCase(glb_estatus)

        Select Case TmpStatus

            Case "CAPTURA"

                MsgBox("El prestamo ya esta En CAPTURA", MsgBoxStyle.Critical, "Movimiento en captura")
                Exit Sub

            Case "CANCELADO"

                MsgBox("El prestamo esta CANCELADO no es posible desactualizarlo", MsgBoxStyle.Critical, "Prestamo CANCELADO")
                Exit Sub

            Case "PROGRAMADO"

                MsgBox("El prestamo ya esta PROGRAMADO no es posible desactualizarlo", MsgBoxStyle.Critical, "Prestamo PROGRAMADO")
                Exit Sub

            Case Else

        End Select

        ' Unlike the other actions, the controls and buttons are not toggled before
        ' CmdAceptar_Click runs.
        If TraerDatos_nominas_prestamos(Prestamo) = True Then
            CmdAceptar_Click(sender, e)
        Else
            MsgBox("El prestamo seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "Prestamo no localizado")
        End If

    End Sub

    Function TraerDatos_nominas_prestamos(VarPrestamo As String) As Boolean

        On Error GoTo CarError

        Dim TmpSql As String
        Dim CmdBuscar As SqlCommand
        Dim DrReglas As SqlDataReader

        TmpSql = ""
        TmpSql = TmpSql & " Select             "
        TmpSql = TmpSql & " np.prestamo,       "
        TmpSql = TmpSql & " np.fecha,          "
        TmpSql = TmpSql & " np.id_empresa,     "
        TmpSql = TmpSql & " np.id_empleado,       "
        TmpSql = TmpSql & " ne.nombre,         "
        TmpSql = TmpSql & " ne.id_puesto,         "
        TmpSql = TmpSql & " ne.fechaingreso fecha_ingreso,  "
        TmpSql = TmpSql & " ne.cve_depto,   "
        TmpSql = TmpSql & " ne.SalarioDiarioInt,         "
        TmpSql = TmpSql & " ne.SueldoReal SalarioReal,         "
        TmpSql = TmpSql & " ne.tipo,           "
        TmpSql = TmpSql & " ne.estatus as estatus_empleado,"
        TmpSql = TmpSql & " Coalesce((Select descripcion From Nom_Puestos nd where nd.id_puesto=ne.id_puesto),'SIN_PUESTO') puesto,"
        TmpSql = TmpSql & " Coalesce((Select descripcion From Nom_Departamentos nd Where nd.cve_depto=ne.cve_depto),'SIN_DEPTO') departamento,"
        TmpSql = TmpSql & " np.adeudo_anterior,"
        TmpSql = TmpSql & " np.descuento_actual,           "
        TmpSql = TmpSql & " np.periodo_normal,             "
        TmpSql = TmpSql & " np.periodo_solicitado,         "
        TmpSql = TmpSql & " np.tipo_prestamo,  "
        TmpSql = TmpSql & " np.sueldo,         "
        TmpSql = TmpSql & " np.dias,           "
        TmpSql = TmpSql & " np.sueldo_diario,  "
        TmpSql = TmpSql & " np.importe,        "
        TmpSql = TmpSql & " np.periodos,       "
        TmpSql = TmpSql & " np.descuento,      "
        TmpSql = TmpSql & " np.estatus,        "
        TmpSql = TmpSql & " np.fum,            "
        TmpSql = TmpSql & " np.id_usuario      "
        TmpSql = TmpSql & " From   Nom_Empleados ne    "
        TmpSql = TmpSql & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        TmpSql = TmpSql & " and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1"
        TmpSql = TmpSql & " Inner Join Nom_Prestamos np on np.id_empleado=ne.id_empleado  "
        TmpSql = TmpSql & " Where "
        TmpSql = TmpSql & " np.id_empresa= '" & Trim(Glb_Id_Empresa) & "'"
        TmpSql = TmpSql & " And np.prestamo = @prestamo          "

        CmdBuscar = New SqlCommand(TmpSql, Glb_cnnServer())
        CmdBuscar.Parameters.AddWithValue("@prestamo", Trim(VarPrestamo))
        DrReglas = CmdBuscar.ExecuteReader
        ' The result is set to False before the no-rows exit, so an unknown loan number returns
        ' False without a message.
        TraerDatos_nominas_prestamos = False

        ' glb_contador is shared with RellenaGrid. It is reset here but never incremented, so
        ' after a load it reads 0.
        glb_contador = 0

        If DrReglas.HasRows = False Then
            DrReglas.Close()
            CmdBuscar.Dispose()
            Exit Function
        End If

        ' Every matching row is copied into the same controls, so if several rows match, the last
        ' one read is what remains.
        Do While DrReglas.Read

            DpFecha.Value = DrReglas.Item("fecha")
            TxtPrestamo.Text = Trim(DrReglas.Item("prestamo"))
            txtId_Empresa.Text = Trim(DrReglas.Item("id_empresa"))
            TxtCodEmpleado.Text = Trim(DrReglas.Item("id_empleado"))
            TxtNombreEmpleado.Text = Trim(DrReglas.Item("nombre"))
            TxtPuesto.Text = Trim(DrReglas.Item("puesto"))
            TxtDepartamento.Text = Trim(DrReglas.Item("departamento"))
            TxtFechaIngreso.Text = Format(DrReglas.Item("fecha_ingreso"), "dd/MM/yyyy")
            TxtEstatusEmpleado.Text = Trim(DrReglas.Item("estatus_empleado"))
            TxtTipoEmpleado.Text = Trim(DrReglas.Item("tipo"))
            TxtSDI.Text = FormatNumber(DrReglas.Item("SalarioDiarioInt"), 2)
            TxtSueldo.Text = FormatNumber(DrReglas.Item("sueldo"), 2)
            CmbDias.Text = Trim(DrReglas.Item("dias"))

            ' This overwrites the SalarioDiarioInt value set just above, so TxtSDI shows the
            ' loan's stored sueldo_diario as trimmed text without number formatting.
            TxtSDI.Text = Trim(DrReglas.Item("sueldo_diario"))

            TxtAdeudoAnterior.Text = FormatNumber(DrReglas.Item("adeudo_anterior"), 2)
            TxtDescuentoActual.Text = FormatNumber(DrReglas.Item("descuento_actual"), 2)
            ' Period fields are shown with two decimals here, while the grid shows them with none.
            TxtPeriodoNormal.Text = FormatNumber(DrReglas.Item("periodo_normal"), 2)
            TxtPeriodoSolicitado.Text = FormatNumber(DrReglas.Item("periodo_solicitado"), 2)
            TxtImportePrestamo.Text = FormatNumber(DrReglas.Item("importe"), 2)
            CmbTipoPrestamo.Text = Trim(DrReglas.Item("tipo_prestamo"))

            CmbEstatusPrestamo.Text = Trim(DrReglas.Item("estatus"))

            TxtDescuento.Text = FormatNumber(DrReglas.Item("descuento"), 2)
            TxtPeriodos.Text = Trim(DrReglas.Item("periodos"))
            TxtId_Usuario.Text = Trim(DrReglas.Item("id_usuario"))
            ' The modification time is shown as a date only, whereas Limpiar_valores stamps it
            ' with the time included.
            TxtFum.Text = Format(DrReglas.Item("fum"), "dd/MM/yyyy")

        Loop

        DrReglas.Close()
        CmdBuscar.Dispose()

        TraerDatos_nominas_prestamos = True
        Exit Function


' Returns False, closes the reader and disposes the command when they exist, then shows the error.
' Callers then show their own "no localizado" message as well.
CarError:
        TraerDatos_nominas_prestamos = False
        If Not DrReglas Is Nothing AndAlso Not DrReglas.IsClosed Then DrReglas.Close()
        If Not CmdBuscar Is Nothing Then CmdBuscar.Dispose()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al traer los datos del prestamo")

    End Function

End Class
