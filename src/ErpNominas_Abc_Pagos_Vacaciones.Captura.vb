' Captures and maintains employees' vacation periods, with a consultation tab holding a grid of
' periods and a capture tab holding employee, date, years and days fields. The Agregar, Modificar,
' Consultar and Eliminar buttons set AccionPeriodosVacaciones to 1 through 4. Except for Agregar,
' they also load the grid row's record through glb_movimiento and TraerDatos_nominas_Periodo.
' CmdAceptar_Click then acts on that code, writing to the database and mirroring the result in the
' grid. Modify and delete run inside a SqlTransaction on the connection from Glb_cnnServer, which
' is committed only when the helper returns 1. The hire date gives seniority, seniority gives
' vacation days, and the start date gives the end date.
Partial Public Class ErpNominas_Abc_Pagos_Vacaciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The selector dialog is seeded with the typed code as its filter, and the chosen code comes
    ''' back through glb_empleado. An empty code clears the name and stops. Any runtime error jumps
    ''' to error_click and is shown in a message box, leaving the fields filled so far as they are.
    ''' </summary>
    Private Sub CmdBuscaEmpleado_Click(sender As Object, e As EventArgs) Handles BtnBuscaEmpleado.Click
        On Error GoTo error_click
        Erp_Sel_Empleado.TxtFiltro.Text = Trim(TxtCodEmpleado.Text)
        Erp_Sel_Empleado.ShowDialog()
        TxtCodEmpleado.Text = Trim(glb_empleado)
        If Trim(TxtCodEmpleado.Text) = "" Then
            TxtNombreEmpleado.Text = ""
            Exit Sub
        End If
        ' The glb_ type, status, department and position values read next are whatever they hold
        ' after this lookup call returns.
        TxtNombreEmpleado.Text = Traer_datos_nominas_empleado(Trim(TxtCodEmpleado.Text))

        TxtTipoEmpleado.Text = Trim(glb_tipo_empleado)
        TxtEstatus.Text = Trim(glb_estatus_empleado)
        TxtDepartamento.Text = Trim(glb_departamento_empleado)
        TxtNombreDepartamento.Text = Trim(glb_puesto_empleado)


        ' The hire date is applied only when the global parses as a date. Otherwise DpFechaIngreso
        ' keeps its previous value, and that older value feeds the seniority below.
        If IsDate(glb_fecha_ingreso_empleado) Then
            DpFechaIngreso.Value = Format(CDate(glb_fecha_ingreso_empleado), "dd/MM/yyyy")
            DpFechaIngreso.Focus()
        End If

        If IsDate(glb_fecha_ingreso_empleado) Then
            DpFechaIngreso.Value = Format(CDate(glb_fecha_ingreso_empleado), "dd/MM/yyyy")
        End If
        ' Seniority is whole days since hire divided by 365, shown with two decimals, so leap days
        ' are ignored. For example, 1680 days gives 4.6027, shown as "4.60".
        TxtAñosLaborales.Text = FormatNumber(DateDiff(DateInterval.Day, DpFechaIngreso.Value, Date.Today) / 365, 2)
        ' The years combo is filled before its text is set, so the completed-years value can match
        ' an item.
        Call RellenaComboAños(CmbAños)
        If CmbAños.Items.Count >= 1 Then
            ' Fix keeps the completed years only, so 4.60 years selects 4 and therefore 12
            ' vacation days.
            CmbAños.Text = Fix(TxtAñosLaborales.Text)
        End If


        ' The days list is rebuilt with a single entry, the days granted for the completed years.
        If IsNumeric(Fix(TxtAñosLaborales.Text)) Then
            CmbDias.Items.Clear()
            CmbDias.Items.Add(DiasVacaciones(Fix(TxtAñosLaborales.Text)))
            ' The text is set to the same value as the single item so that it shows as selected.
            CmbDias.Text = DiasVacaciones(Fix(TxtAñosLaborales.Text))
        Else

            ' In this branch CmbDias.Text is left unchanged. Only the list is reset.
            CmbDias.Items.Clear()
            CmbDias.Items.Add("0")
        End If
        Exit Sub
error_click:
        MsgBox(Err.Description, vbCritical, "Error al cargar los datos del empleado")
    End Sub
    ''' <summary>
    ''' Deleting goes straight to CmdAceptar_Click once the record loads, so the confirmation
    ''' appears without visiting the capture tab. The row is the one under Grid.CurrentCell.
    ''' </summary>
    Private Sub CmdEliminar_Click(sender As Object, e As EventArgs) Handles CmdEliminar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        ' Code 4 must be set before CmdAceptar_Click runs, because that value selects its delete
        ' branch.
        AccionPeriodosVacaciones = 4

        glb_movimiento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovto").Value.ToString
        If TraerDatos_nominas_Periodo(glb_movimiento) = True Then
            Me.Text = "ELIMINAR PERIODO VACACIONAL"
            CmdAceptar_Click(sender, e)
        Else
            MsgBox("El periodo indicado no se localizo, refresca datos e intenta de nuevo", vbCritical, "Periodo no localizado")
        End If
    End Sub
    ''' <summary>
    ''' The controls are unlocked and the values cleared, so the user types the movement and
    ''' employee from scratch.
    ''' </summary>
    Private Sub CmdAgregar_Click(sender As Object, e As EventArgs) Handles CmdAgregar.Click
        AccionPeriodosVacaciones = 1
        Call DesActivaAcciones()
        Call ActivaOpciones()
        Call ActivaControles()

        Call Limpiar_valores()
        SSTab.SelectedTab = TabCaptura
        Me.Text = "AGREGAR PERIODO VACACIONAL"

    End Sub
    ''' <summary>
    ''' After loading, the movement number, employee code and employee search stay disabled. This
    ''' keeps the record's key and employee fixed while dates, days, notes and status are edited.
    ''' </summary>
    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionPeriodosVacaciones = 2

        glb_movimiento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovto").Value.ToString
        If TraerDatos_nominas_Periodo(glb_movimiento) = True Then
            Call ActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            TxtMovto.Enabled = False
            TxtCodEmpleado.Enabled = False
            BtnBuscaEmpleado.Enabled = False
            SSTab.SelectedTab = TabCaptura
            Me.Text = "MODIFICAR PERIODO VACACIONAL"

        Else
            MsgBox("El periodo indicado no se localizo, refresca datos e intenta de nuevo", vbCritical, "Periodo vacacional no localizado")
        End If
    End Sub
    Private Sub CmdConsultar_Click(sender As Object, e As EventArgs) Handles CmdConsultar.Click
        ' Consulting needs a grid row before it proceeds (this grid has no trailing blank row).
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        ' Mode 3 makes CmdAceptar_Click only return to the consultation tab, so nothing is saved.
        AccionPeriodosVacaciones = 3
        glb_movimiento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovto").Value.ToString
        If TraerDatos_nominas_Periodo(glb_movimiento) = True Then
            Call DesActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()

            SSTab.SelectedTab = TabCaptura
            Me.Text = "CONSULTAR PERIODO VACACIONAL"
        Else
            MsgBox("El periodo indicado no se localizo, refresca datos e intenta de nuevo", vbCritical, "Periodo vacacional no localizado")
        End If
    End Sub
    ''' <summary>
    ''' Acts on the mode set by the button handlers. Only insert and modify require a description,
    ''' while consult and delete skip that check.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click


        If AccionPeriodosVacaciones = 1 Or AccionPeriodosVacaciones = 2 Then
            If Len(Trim(TxtObservaciones.Text)) = 0 Then
                MsgBox("La descripcion del periodo es obligatorio, verifica la descripcion", vbCritical, "Falta la descripcion del periodo")
                Exit Sub
            End If
        End If

        Select Case AccionPeriodosVacaciones
            Case 1
                ' The insert helper signals success with 1. Any other result leaves the form on
                ' the capture tab with no message. The new row's values must follow the grid's
                ' column order: movement, code, name, hire, base, start and end dates, years,
                ' days, notes, the literals "0", "0" and "0.00", days again, department, status,
                ' machine name, today's date and user.
                If Inserta_nominas_pagos_vacaciones() = 1 Then
                    Grid.Rows.Add(New Object() {Trim(TxtMovto.Text), Trim(TxtCodEmpleado.Text), Trim(TxtNombreEmpleado.Text),
                                       Format(DpFechaIngreso.Value, "dd/MM/yyyy"), Format(DpFechaPrestamo.Value, "dd/MM/yyyy"), Format(DpFechaIni.Value, "dd/MM/yyyy"), Format(DpFechaFin.Value, "dd/MM/yyyy"),
                                       Trim(CmbAños.Text), Trim(CmbDias.Text), Trim(TxtObservaciones.Text),
                                      "0", "0", "0.00", Trim(CmbDias.Text), Trim(TxtDepartamento.Text), Trim(CmbEstatus.Text),
                                       Trim(Erp_funciones_variables_globales.glb_nombre_equipo_pc), Format(Date.Now, "dd/MM/yyyy"), Trim(Glb_Id_Usuario)})


                    Call Limpiar_valores()
                    SSTab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                    Call DesActivaControles()

                End If
            Case 2
                Dim TransaccionUpdates As SqlClient.SqlTransaction

                Dim cnnServer As SqlClient.SqlConnection

                ' The transaction is begun on the connection returned by Glb_cnnServer, and the
                ' modify helper receives it so that its statements belong to it.
                cnnServer = Glb_cnnServer()

                TransaccionUpdates = cnnServer.BeginTransaction

                If Modifica_nominas_pagos_vacaciones(Trim(TxtMovto.Text), TransaccionUpdates) = 1 Then
                    TransaccionUpdates.Commit()


                    ' The row updated is whichever row is current now, which is the one loaded in
                    ' CmdModificar_Click only if the selection has not moved. ColFum here gets
                    ' date and time, while an inserted row gets the date alone.
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFecha_Base").Value = Format(DpFechaPrestamo.Value, "dd/MM/yyyy")
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFechaIng").Value = Format(DpFechaIngreso.Value, "dd/MM/yyyy")
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFechaIni").Value = Format(DpFechaIni.Value, "dd/MM/yyyy")
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFechaFin").Value = Format(DpFechaFin.Value, "dd/MM/yyyy")
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColObservaciones").Value = Trim(TxtObservaciones.Text)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value = Trim(CmbEstatus.Text)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColGlb_Nombre_Equipo_Pc").Value = Trim(Erp_funciones_variables_globales.glb_nombre_equipo_pc)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFum").Value = Format(Date.Now, "dd/MM/yyyy HH:mm")
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Usuario").Value = Trim(Glb_Id_Usuario)

                    Call Limpiar_valores()
                    SSTab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                    Call DesActivaControles()
                Else
                    ' On a failed modify the form stays on the capture tab in mode 2, so the user
                    ' can correct the fields and accept again.
                    TransaccionUpdates.Rollback()
                    MsgBox("Ocurrio un error al modificar el periodo de vacaciones", vbCritical, "Error al modificar el periodo de vacaciones")
                End If
            Case 3
                Call Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()
                Call DesActivaControles()
            Case 4

                Dim TransaccionDelete As SqlClient.SqlTransaction

                Dim cnnServer As SqlClient.SqlConnection

                ' Answering No leaves the mode at 4 and the form unchanged.
                If MsgBox("Deseas eliminar el periodo vacacional del empleado ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                          "Confirmar la eliminacion del periodo vacacional") = MsgBoxResult.Yes Then

                    cnnServer = Glb_cnnServer()
                    TransaccionDelete = cnnServer.BeginTransaction

                    If Elimina_nominas_pagos_vacaciones(Trim(TxtMovto.Text), TransaccionDelete) = 1 Then

                        TransaccionDelete.Commit()

                        ' The grid row is removed only after the commit, so the grid loses a row
                        ' only when the delete succeeded.
                        Grid.Rows.RemoveAt(Grid.CurrentCell.RowIndex)


                        Call Limpiar_valores()
                        SSTab.SelectedTab = TabConsulta
                        Call ActivaAcciones()
                        Call DesActivaOpciones()
                        Call DesActivaControles()
                    Else
                        TransaccionDelete.Rollback()
                        MsgBox("Ocurrio un error al eliminar el periodo de vacaciones", vbCritical, "Error al eliminar el periodo de vacaciones")
                    End If

                End If
        End Select

        ' This runs after every branch, including failures and a declined delete. The count shown
        ' is the row count minus one, so 10 rows show "(9)".
        Me.Text = "(" & Trim(Grid.Rows.Count - 1) & ") PERIODOS VACACIONALES"
    End Sub
    ''' <summary>
    ''' Modes 1, 2 and 4 to 7 announce the cancellation, and mode 3 resets silently. Any other
    ''' value, such as 0, only resets the title and tab and leaves the control states as they were.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Select Case AccionPeriodosVacaciones
            Case 1, 2, 4, 5, 6, 7
                MsgBox("Accion Cancelada", vbExclamation, "Cancelar")
                Call Limpiar_valores()
                Call ActivaAcciones()
                Call DesActivaOpciones()
                Call DesActivaControles()
            Case 3
                Call Limpiar_valores()
                Call ActivaAcciones()
                Call DesActivaOpciones()
                Call DesActivaControles()
        End Select
        Me.Text = "PERIODOS VACACIONALES"
        SSTab.SelectedTab = TabConsulta
    End Sub
    ''' <summary>
    ''' This method has no Handles clause, so it closes the form only if it is wired to an event by
    ''' some other means.
    ''' </summary>
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' PageDown and PageUp step the date by 1 or -1 through Funcion_Incrementa_fecha. The result is
    ''' formatted as dd/MM/yyyy and converted back into Value. Setting Value fires ValueChanged,
    ''' which recalculates the end date.
    ''' </summary>
    Private Sub DpFechaIni_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaIni.KeyDown


        If e.KeyCode = Keys.PageDown Then
            DpFechaIni.Value = Format(Funcion_Incrementa_fecha(CDate(DpFechaIni.Value), 1), "dd/MM/yyyy")
        End If

        If e.KeyCode = Keys.PageUp Then
            DpFechaIni.Value = Format(Funcion_Incrementa_fecha(CDate(DpFechaIni.Value), -1), "dd/MM/yyyy")
        End If

    End Sub
    ''' <summary>
    ''' Worked examples: a start of 10 Mar 2023 has month 3 or later, so the year becomes 2024, a
    ''' leap year, and 365 days are added to reach 9 Mar 2024. A start of 10 Jan 2023 keeps 2023,
    ''' which is not a leap year, so 364 days are added to reach 9 Jan 2024.
    ''' </summary>
    Private Sub DpFechaIni_ValueChanged(sender As Object, e As EventArgs) Handles DpFechaIni.ValueChanged
        Dim Año As Integer

        Dim Mes As Integer

        Dim Dias As Integer

        Año = Year(DpFechaIni.Value)

        Mes = Month(DpFechaIni.Value)
        ' The end date is the start plus 364 days, so the period closes the day before the
        ' anniversary. A start in January or February of a leap year, or from March onwards of the
        ' year before a leap year, adds 365 because the 29th of February falls inside that span.
        ' The leap rule is: divisible by 4 and not by 100, or divisible by 400.
        If Mes >= 3 Then Año = Año + 1
        ' In VB, And binds tighter than Or, so the test reads (divisible by 4 and not by 100) or
        ' divisible by 400. Thus 1900 gives 364 days and 2000 gives 365.
        If ((Año Mod 4) = 0 And (Año Mod 100) <> 0 Or (Año Mod 400) = 0) Then
            Dias = 365
        Else
            Dias = 364
        End If


        ' The end date is overwritten on every start-date change, including changes made by PageUp
        ' and PageDown.
        DpFechaFin.Value = DateAdd(DateInterval.Day, Dias, DpFechaIni.Value)
    End Sub
    ''' <summary>
    ''' Maps completed years to vacation days. Years 1 to 4 add 2 days per year, from 6 to 12. After
    ''' that, each five-year block adds 2 more, so 40 to 50 all give 28. Zero, negative values and
    ''' anything above 50 return 0.
    ''' </summary>
    Private Function DiasVacaciones(Años As Integer) As Integer
        Select Case Años
            Case 0
                DiasVacaciones = 0
            Case 1
                DiasVacaciones = 6
            Case 2
                DiasVacaciones = 8
            Case 3
                DiasVacaciones = 10
            Case 4
                DiasVacaciones = 12
            Case 5, 6, 7, 8, 9
                DiasVacaciones = 14
            Case 10, 11, 12, 13, 14
                DiasVacaciones = 16
            Case 15, 16, 17, 18, 19
                DiasVacaciones = 18
            Case 20, 21, 22, 23, 24
                DiasVacaciones = 20
            Case 25, 26, 27, 28, 29
                DiasVacaciones = 22
            Case 30, 31, 32, 33, 34
                DiasVacaciones = 24
            Case 35, 36, 37, 38, 39
                DiasVacaciones = 26
            Case 40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50
                DiasVacaciones = 28
            Case Else
                DiasVacaciones = 0
        End Select
    End Function
    ''' <summary>
    ''' Uses the same one-day PageUp and PageDown stepping as the capture dates, here on the
    ''' consultation range's start.
    ''' </summary>
    Private Sub DpFechaIniConsulta_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaIniConsulta.KeyDown

        If e.KeyCode = Keys.PageDown Then
            DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(CDate(DpFechaIniConsulta.Value), 1), "dd/MM/yyyy")
        End If

        If e.KeyCode = Keys.PageUp Then
            DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(CDate(DpFechaIniConsulta.Value), -1), "dd/MM/yyyy")
        End If

    End Sub
    ''' <summary>
    ''' Uses the same one-day stepping on the consultation range's end. Nothing ties it to the
    ''' range's start.
    ''' </summary>
    Private Sub DpFechaFinConsulta_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaFinConsulta.KeyDown

        If e.KeyCode = Keys.PageDown Then
            DpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(CDate(DpFechaFinConsulta.Value), 1), "dd/MM/yyyy")
        End If

        If e.KeyCode = Keys.PageUp Then
            DpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(CDate(DpFechaFinConsulta.Value), -1), "dd/MM/yyyy")
        End If

    End Sub
    ''' <summary>
    ''' Stepping the end date by hand overrides the value computed from the start date until the
    ''' start changes again.
    ''' </summary>
    Private Sub DpFechaFin_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaFin.KeyDown


        If e.KeyCode = Keys.PageDown Then
            DpFechaFin.Value = Format(Funcion_Incrementa_fecha(CDate(DpFechaFin.Value), 1), "dd/MM/yyyy")
        End If

        If e.KeyCode = Keys.PageUp Then
            DpFechaFin.Value = Format(Funcion_Incrementa_fecha(CDate(DpFechaFin.Value), -1), "dd/MM/yyyy")
        End If

    End Sub
    ''' <summary>
    ''' Stepping the hire date does not recompute seniority or days. Only the employee lookup does.
    ''' </summary>
    Private Sub DpFechaIngreso_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaIngreso.KeyDown

        If e.KeyCode = Keys.PageDown Then
            DpFechaIngreso.Value = Format(Funcion_Incrementa_fecha(CDate(DpFechaIngreso.Value), 1), "dd/MM/yyyy")
        End If

        If e.KeyCode = Keys.PageUp Then
            DpFechaIngreso.Value = Format(Funcion_Incrementa_fecha(CDate(DpFechaIngreso.Value), -1), "dd/MM/yyyy")
        End If

    End Sub
    Private Sub CmbDias_LostFocus(sender As Object, e As EventArgs) Handles CmbDias.LostFocus

        ' When focus leaves, the typed days are normalised through Valor_Int, so a manual entry
        ' replaces the suggested value in that form.
        CmbDias.Text = Valor_Int(CmbDias.Text)
    End Sub
    ''' <summary>
    ''' CInt rounds rather than truncates, so a typed "4.6" becomes 5 and gives 14 days. The
    ''' employee lookup instead uses Fix, which would give 4 and 12 days. Non-numeric text resets
    ''' the list to "0" and normalises the days text.
    ''' </summary>
    Private Sub CmbAños_LostFocus(sender As Object, e As EventArgs) Handles CmbAños.LostFocus
        If IsNumeric(CmbAños.Text) Then
            CmbDias.Items.Clear()
            CmbDias.Items.Add(DiasVacaciones(CInt(CmbAños.Text)))
            CmbDias.Text = DiasVacaciones(CInt(CmbAños.Text))
        Else
            CmbDias.Items.Clear()
            CmbDias.Items.Add("0")
            CmbDias.Text = Valor_Int(CmbDias.Text)
        End If
    End Sub

End Class
