' Handles capture and status changes of payroll loans for employees of the current company, and
' prints a loan request. CmdAceptar_Click first checks that the employee belongs to the company
' and is active, then branches on AccionPrestamos to insert, modify, delete, cancel, authorize or
' return a loan to capture, and copies each successful database change into the Grid row that
' holds the current cell. The LostFocus handlers recompute salary, borrowing capacity and the
' per-period discount whenever amounts or period counts change. BtnReporte_Click loads the
' selected loan into DtrptPrestamo through GeneraSolicitudPrestamo and shows it in a Crystal
' Reports viewer, but only for rows in CAPTURA status. State shared across these methods includes
' AccionPrestamos, Prestamo, the Grid current cell and the global company, user and machine
' values.
Imports System.Data.SqlClient

Partial Public Class ErpNominas_Abc_Prestamos_Empleados
    Inherits System.Windows.Forms.Form

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        ' The lookup joins employees to their company relation, keeps only relations of the
        ' current company with Estatus=1, and treats a result of zero or less as not found; single
        ' quotes in the typed code are doubled so the value fits inside the quoted SQL literal.
        If DameValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Replace(Trim(TxtCodEmpleado.Text), "'", "''") & "' ", "ne.id_empleado", Nothing) <= 0 Then
            MsgBox("La clave del empleado no existe en la base de datos", MsgBoxStyle.Information, "Valor Invalido")
            Exit Sub
        End If

        ' The check trims and upper-cases the text first, so "activo " passes while "Baja" stops
        ' the capture.
        If UCase(Trim(TxtEstatusEmpleado.Text)) <> "ACTIVO" Then
            MsgBox("El empleado no presenta estatus 'Activo', imposible registrar prestamo", MsgBoxStyle.Information, "Empleado en estatus 'Inactivo'")
            Exit Sub
        End If

        ' AccionPrestamos picks the branch (1 insert, 2 modify, 3 leave edit, 4 delete, 5 cancel,
        ' 6 authorize, 7 back to capture); any other value only refreshes the title below.
        Select Case AccionPrestamos
            Case Is = 1
                ' Only a return of 1 counts as success; any other value leaves the form filled so
                ' the user can correct and retry.
                Dim msg = Inserta_nominas_prestamos()
                If msg = 1 Then
                    MsgBox("El prestamo a : " & Trim(TxtNombreEmpleado.Text) & " se registro correctamente", MsgBoxStyle.Information, "Prestamo Registrado")
                    ' The values go in by position, so this array must follow the Grid column
                    ' order; the leading "AUTORIZAR" marks the new loan as pending authorization.
                    Grid.Rows.Add(New Object() {"AUTORIZAR", Trim(Prestamo), Format(DpFecha.Value, "dd/MM/yyyy"), Trim(txtId_Empresa.Text), Trim(TxtCodEmpleado.Text), Trim(TxtNombreEmpleado.Text), Trim(CmbTipoPrestamo.Text), Trim(TxtDepartamento.Text), Trim(TxtNombreDepartamento.Text), FormatNumber(Valor(TxtSueldo.Text)), FormatNumber(Valor(TxtPeriodoNormal.Text)), FormatNumber(Valor(TxtPeriodoSolicitado.Text)), FormatNumber(Valor(TxtImportePrestamo.Text)), FormatNumber(Valor(TxtDescuento.Text)), FormatNumber(Valor(TxtPeriodos.Value)), Trim(CmbEstatusPrestamo.Text), Trim(glb_nombre_equipo_pc), Format(Date.Now, "dd/MM/yyyy HH:mm:ss"), Trim(Glb_Id_Usuario)})
                    ' The reset order is the same in every branch: clear the fields, show the
                    ' query tab, then enable the actions and disable the capture options.
                    Limpiar_valores()
                    SSTab.SelectedTab = TabConsulta
                    ActivaAcciones()
                    DesActivaOpciones()
                End If

            Case Is = 2
                ' The update is keyed by the trimmed loan number shown in TxtPrestamo.
                Dim msg = Modifica_nominas_prestamos(Trim(TxtPrestamo.Text))
                If msg = 1 Then
                    ' Each cell written here belongs to the row holding the current cell, so that
                    ' row must still be the loan loaded for editing; without a current cell these
                    ' lines raise an error.
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColId_Empresa").Value = Trim(txtId_Empresa.Text)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColFecha").Value = Format(DpFecha.Value, "dd/MM/yyyy")
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColTipo_Prestamo").Value = Trim(CmbTipoPrestamo.Text)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value = Trim(CmbEstatusPrestamo.Text)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColDepartamento").Value = Trim(TxtDepartamento.Text)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColNombreDepartamento").Value = Trim(TxtNombreDepartamento.Text)
                    ' Period capacities are shown with no decimals and amounts with two, e.g. an
                    ' importe of 1500.456 becomes 1,500.46 under comma grouping.
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColPeriodoNormal").Value = FormatNumber(TxtPeriodoNormal.Text, 0)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColPeriodoSolicitado").Value = FormatNumber(TxtPeriodoSolicitado.Text, 0)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColImporte").Value = FormatNumber(TxtImportePrestamo.Text, 2)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColDescuento").Value = FormatNumber(TxtDescuento.Text, 2)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColPeriodos").Value = Trim(TxtPeriodos.Value)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value = Trim(CmbEstatusPrestamo.Text)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColGlbNombre_Equipo_Pc").Value = Trim(glb_nombre_equipo_pc)
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColFum").Value = Format(Date.Now, "yyyy/MM/dd HH:mm")
                    Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColId_Usuario").Value = Trim(Glb_Id_Usuario)

                    MsgBox("La informacion del prestamo se modifico correctamente", MsgBoxStyle.Information, "Prestamo modificado correctamente")
                    Limpiar_valores()
                    SSTab.SelectedTab = TabConsulta
                    ActivaAcciones()
                    DesActivaOpciones()
                End If


            ' Leaving the edit touches no data; it only resets the form and its controls.
            Case Is = 3 ' Cancelar
                Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()
            Case Is = 4 ' Eliminar
                ' Answering No leaves both the database and the Grid unchanged.
                If MsgBox("Deseas eliminar el prestamo de : " & Trim(TxtNombreEmpleado.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar eliminacion del prestamo") = MsgBoxResult.Yes Then
                    Dim msg = Elimina_nominas_prestamos(Trim(TxtPrestamo.Text))
                    If msg = 1 Then
                        Limpiar_valores()
                        SSTab.SelectedTab = TabConsulta
                        ActivaAcciones()
                        DesActivaOpciones()
                        DesActivaControles()
                        ' The row is removed last, after the resets, and it is whichever row holds
                        ' the current cell at that moment.
                        Grid.Rows.RemoveAt(Grid.CurrentCell.RowIndex)
                    End If
                End If
            Case Is = 5 ' Cancelar
                If MsgBox("Deseas cancelar la solictud del prestamoo ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.Yes Then
                    ' The update sets estatus, the fum timestamp in yyyy/MM/dd HH:mm form and the
                    ' user, filtered by loan number and company; a return of 1 is read as success.
                    If Modifica_TablaOFI("Nom_Prestamos", "estatus = 'CANCELADO', fum = '" & Format(Date.Now, "yyyy/MM/dd HH:mm") & "', id_usuario = '" & Trim(Glb_Id_Usuario) & "'", "prestamo = '" & Replace(Trim(TxtPrestamo.Text), "'", "''") & "' And id_empresa= '" & Trim(Glb_Id_Empresa) & "'", Nothing, False) = 1 Then
                        Limpiar_valores()
                        SSTab.SelectedTab = TabConsulta
                        ActivaAcciones()
                        DesActivaOpciones()
                        DesActivaControles()
                        ' Clearing ColAutorizar removes the pending-authorization marker, and the
                        ' pink back color flags the row as cancelled.
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColAutorizar").Value = ""
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value = Trim("CANCELADO")
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColFum").Value = Format(Date.Now, "yyyy/MM/dd HH:mm")
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColId_Usuario").Value = Trim(Glb_Id_Usuario)
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.LightPink
                    End If
                End If
            Case Is = 6 ' Autorizar prestamo
                If MsgBox("Deseas actualizar el prestamo de nomina seleccionado ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar la desactualizacion del prestamo") = MsgBoxResult.Yes Then
                    ' Authorization uses the same filter as cancelling and writes AUTORIZADO; the
                    ' row then loses its marker and turns white.
                    If Modifica_TablaOFI("Nom_Prestamos", "estatus = 'AUTORIZADO', fum = '" & Format(Date.Now, "yyyy/MM/dd HH:mm") & "', id_usuario = '" & Trim(Glb_Id_Usuario) & "'", "prestamo = '" & Replace(Trim(TxtPrestamo.Text), "'", "''") & "' And id_empresa = '" & Trim(Glb_Id_Empresa) & "'", Nothing, False) = 1 Then
                        MsgBox("El prestamo del empleado se autorizo correctamente", MsgBoxStyle.Information, "Prestamo autorizado")
                        Limpiar_valores()
                        SSTab.SelectedTab = TabConsulta
                        ActivaAcciones()
                        DesActivaOpciones()
                        DesActivaControles()
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColAutorizar").Value = ""
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value = Trim("AUTORIZADO")
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColFum").Value = Format(Date.Now, "yyyy/MM/dd HH:mm")
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColId_Usuario").Value = Trim(Glb_Id_Usuario)
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.White
                    End If
                End If
            Case Is = 7 ' Desatualizar prestamo
                If MsgBox("Deseas desactualizar el prestamo de nomina seleccionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar la desactualizacion del prestamo") = MsgBoxResult.Yes Then
                    ' This branch writes CAPTURA back, so the loan can be printed again by
                    ' BtnReporte_Click, and restores the "AUTORIZAR" marker and the green color.
                    If Modifica_TablaOFI("Nom_Prestamos", "estatus = 'CAPTURA', fum = '" & Format(Date.Now, "yyyy/MM/dd HH:mm") & "', id_usuario = '" & Trim(Glb_Id_Usuario) & "'", "prestamo = '" & Replace(Trim(TxtPrestamo.Text), "'", "''") & "' And id_empresa = '" & Trim(Glb_Id_Empresa) & "'", Nothing, False) = 1 Then
                        MsgBox("El prestamo del empleado se autorizo correctamente", MsgBoxStyle.Information, "Prestamo autorizado")
                        Limpiar_valores()
                        SSTab.SelectedTab = TabConsulta
                        ActivaAcciones()
                        DesActivaOpciones()
                        DesActivaControles()
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColAutorizar").Value = "AUTORIZAR"
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value = Trim("CAPTURA")
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColFum").Value = Format(Date.Now, "yyyy/MM/dd HH:mm")
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColId_Usuario").Value = Trim(Glb_Id_Usuario)
                        Grid.Rows.Item(Grid.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                    End If
                End If
        End Select

        ' The title shows the row count after any branch, e.g. "(12) PRESTAMOS DE NOMINA".
        Me.Text = "(" & Trim(Grid.Rows.Count) & ") PRESTAMOS DE NOMINA"
    End Sub
    Private Sub TxtImporte_LostFocus(sender As Object, e As EventArgs) Handles TxtImportePrestamo.LostFocus
        ' The amount is normalized to two decimals before the discount is derived from it, e.g.
        ' 3000 over 6 periods gives 500.00 per period.
        TxtImportePrestamo.Text = EsNumero(TxtImportePrestamo.Text, 2)
        TxtDescuento.Text = FormatNumber(CDec(Valor(TxtImportePrestamo.Text)) / Valor(TxtPeriodos.Text), 2)
    End Sub
    Private Sub TxtPeriodos_LostFocus(sender As Object, e As EventArgs) Handles TxtPeriodos.LostFocus
        ' The period count is normalized to a whole number, since the capacity and discount below
        ' are computed from it.
        TxtPeriodos.Text = EsNumero(TxtPeriodos.Text, 0)
        ' Sueldo is SDI times the chosen day count, e.g. 500 * 7 = 3500.00. Valor takes an empty
        ' or non-numeric text as 0, as in the day-count handler.
        TxtSueldo.Text = FormatNumber(Valor(TxtSDI.Text) * Valor(CmbDias.Text), 2)
        If Trim(CmbTipoPrestamo.Text) = "SEMANAL" Then
            ' The capacity takes the daily salary (sueldo/7), keeps the part above the minimum
            ' wage, takes 30% of it for 7 days and multiplies by 10 for SEMANAL, e.g. sueldo 3500
            ' and minimum 200 give (500-200)*0.3*7*10 = 6300.00.
            TxtPeriodoNormal.Text = FormatNumber((CDec(Valor(TxtSueldo.Text) / 7) - Valor(TxtSalarioMinimo.Text)) * 0.3 * 7 * 10, 2)
        Else
            ' Every type other than SEMANAL uses the factor 15/3 = 5, so the same figures give
            ' 3150.00.
            TxtPeriodoNormal.Text = FormatNumber((CDec(Valor(TxtSueldo.Text) / 7) - Valor(TxtSalarioMinimo.Text)) * 0.3 * 7 * (15 / 3), 2)
        End If

        ' Lo que puede pedir de anticipo para cubrir el prestamo por periodos
        TxtPeriodoSolicitado.Text = FormatNumber((CDec(Valor(TxtSueldo.Text) / 7) - Valor(TxtSalarioMinimo.Text)) * 0.3 * 7 * CDbl(TxtPeriodos.Text), 2)
        'lo que puede pagar por periodo de prestamo
        TxtDescuento.Text = FormatNumber(Valor(CDbl(TxtImportePrestamo.Text) / CDbl(TxtPeriodos.Text)), 2)

    End Sub

#Region "Solicitud Prestamos"
    ''' <summary>
    ''' Closes the form; the method declares no Handles clause, so it runs only if it is attached to
    ''' an event by other means.
    ''' </summary>
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns True only when the query returns at least one row and every row loads; no rows or
    ''' any runtime error gives False.
    ''' </summary>
    Private Function GeneraSolicitudPrestamo() As Boolean
        On Error GoTo FinGeneraSolicitudPrestamo
        Dim str_queryslq As String
        ' EstableceSql builds the query for the loan in Prestamo; the reader must supply every
        ' column read in the loop below.
        str_queryslq = EstableceSql(Prestamo)
        GeneraSolicitudPrestamo = False

        Dim sqlcmdsouerdatafile As New SqlClient.SqlCommand(str_queryslq, Glb_cnnServer)
        ' The reader runs on the shared Glb_cnnServer connection and is closed below after the
        ' loop, or at the error label when a row fails.
        Dim DtSqlDatareaderfile As SqlDataReader = sqlcmdsouerdatafile.ExecuteReader

        Me.Cursor = Cursors.WaitCursor

        ' The table is emptied first, so the report holds only this request; with no rows it stays
        ' empty and the function returns False.
        DtrptPrestamo.Rows.Clear()

        If DtSqlDatareaderfile.HasRows = True Then

            Do While DtSqlDatareaderfile.Read = True
                ' rowTemp is declared outside this method and holds each new row until it is added
                ' to DtrptPrestamo.
                rowTemp = DtrptPrestamo.NewRow
                rowTemp("Fecha_prestamo") = Format(DtSqlDatareaderfile.Item("fecha"), "dd/MM/yyyy")
                rowTemp("Nombre_empresa") = Trim(DtSqlDatareaderfile.Item("nombre_empresa"))
                rowTemp("RFC_empresa") = Trim(DtSqlDatareaderfile.Item("rfc_empresa"))
                rowTemp("Direccion_empresa") = Trim(DtSqlDatareaderfile.Item("direccion_empresa"))
                rowTemp("Tipoprestamo") = Trim(DtSqlDatareaderfile.Item("tipo_prestamo"))
                rowTemp("Cve_empleado") = Trim(DtSqlDatareaderfile.Item("id_empleado"))
                rowTemp("Nombre") = Trim(DtSqlDatareaderfile.Item("nombre"))
                rowTemp("Tipo") = Trim(DtSqlDatareaderfile.Item("tipo"))
                rowTemp("Nomdepartamento") = Trim(DtSqlDatareaderfile.Item("nombre_departamento"))
                rowTemp("Fechaingreso") = Format(DtSqlDatareaderfile.Item("fechaingreso"), "dd/MM/yyyy")
                ' A DBNull or non-numeric value here raises an error that jumps to the label
                ' below, leaving the rows read so far in DtrptPrestamo.
                rowTemp("Adeudo_anterior") = CDbl(DtSqlDatareaderfile.Item("adeudo_anterior"))
                rowTemp("Descuento_actual") = CDbl(DtSqlDatareaderfile.Item("descuento_actual"))
                rowTemp("Sueldo") = CDbl(DtSqlDatareaderfile.Item("sueldo"))
                rowTemp("Periodo_solicitado") = CDbl(DtSqlDatareaderfile.Item("periodo_solicitado"))
                rowTemp("Periodo_normal") = CDbl(DtSqlDatareaderfile.Item("periodo_normal"))
                rowTemp("Importe") = CDbl(DtSqlDatareaderfile.Item("importe"))
                ' CLng rounds the amount to a whole number before it is spelled out, e.g. 1500.75
                ' becomes 1501, while the Importe column keeps the decimals.
                rowTemp("Importeletra") = NumeroToLetra(CLng(DtSqlDatareaderfile.Item("importe")))
                rowTemp("Descuento") = CDbl(DtSqlDatareaderfile.Item("descuento"))
                rowTemp("Periodos") = CInt(DtSqlDatareaderfile.Item("periodos"))
                rowTemp("Estatus") = Trim(DtSqlDatareaderfile.Item("estatus"))

                DtrptPrestamo.Rows.Add(rowTemp)
            Loop
            GeneraSolicitudPrestamo = True
        End If

        Me.Cursor = Cursors.Default

        ' Closing the reader releases the shared connection so that other commands can run on it.
        DtSqlDatareaderfile.Close()
        sqlcmdsouerdatafile.Dispose()

        Exit Function
' The error path restores the cursor, closes the reader if it is still open and shows the error
' text.
FinGeneraSolicitudPrestamo:
        GeneraSolicitudPrestamo = False
        Me.Cursor = Cursors.Default
        If Not DtSqlDatareaderfile Is Nothing AndAlso Not DtSqlDatareaderfile.IsClosed Then DtSqlDatareaderfile.Close()
        MsgBox(Err.Description, , "Error ( GeneraSolicitudPrestamo )")
    End Function
    Private Sub BtnReporte_Click(sender As Object, e As EventArgs) Handles BtnReporte.Click
        ' With an empty Grid there is no current row to read the loan number from.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Setting AccionPrestamos to 2 means a later CmdAceptar click takes the modify branch.
        AccionPrestamos = 2
        ' ColMovimiento holds the loan number that GeneraSolicitudPrestamo passes to EstableceSql
        ' through Prestamo.
        Prestamo = Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        glb_estatus = Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString

        ' Only loans in CAPTURA status can be printed; the text is trimmed and upper-cased before
        ' it is compared.
        If Trim(UCase(glb_estatus)) <> "CAPTURA" Then
            MsgBox("La solicitud de prestamo # : " & Trim(Prestamo) & " seleccionada, " & Chr(13) & "no presenta un estatus de CAPTURA, no es posible imprimir formato", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        If MsgBox("Deseas imprimir la solicitud de prestamo ? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar la solicitud del prestamo") = MsgBoxResult.Yes Then

            If GeneraSolicitudPrestamo() Then
                Dim Forma1 = New Erp_Visor_Reportes
                ' The report document lives in the global glb_objeto_reporte and is replaced on
                ' each print.
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                glb_nombre_reporte_crystal = "Prestamo.rpt"
                Forma1.Text = "Reporte de prestamos de nomina"
                ' The file path is built as the report root, then the application title folder,
                ' then Prestamo.rpt.
                glb_objeto_reporte.Load(GlbRutaAccesoReportes + "\" + My.Application.Info.Title + "\" + glb_nombre_reporte_crystal)
                ' DtrptPrestamo, filled by GeneraSolicitudPrestamo, is bound as the report data
                ' before the viewer opens.
                glb_objeto_reporte.SetDataSource(DtrptPrestamo)
                Forma1.Visor.ReportSource = glb_objeto_reporte
                Forma1.WindowState = FormWindowState.Maximized
                Forma1.Show()
            End If
        End If

    End Sub
#End Region

End Class
