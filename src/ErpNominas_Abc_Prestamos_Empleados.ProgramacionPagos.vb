' Handles the payroll loan list and its buttons. A double-click or the schedule button reads the
' selected row's loan number and status into shared fields, then opens the payment-schedule
' dialog. The authorize column instead loads the loan and passes it to the accept handler.
' Authorized loans ask for confirmation before scheduling and reload the grid afterwards, while
' other statuses open the dialog directly. Cancel resets the form to the query tab, the date
' pickers step with Page Down/Page Up, and numeric boxes select their text on entry.
Partial Public Class ErpNominas_Abc_Prestamos_Empleados
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        ' A count of one or less is treated as having no loan rows, so nothing is read from the
        ' grid. The same applies when the current cell is in the empty new-entry row.
        If Grid.Rows.Count <= 1 OrElse Grid.CurrentCell Is Nothing OrElse Grid.Rows(Grid.CurrentCell.RowIndex).IsNewRow Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Prestamo and glb_estatus are overwritten before the column is checked, so
        ' double-clicking any content cell replaces them even when neither branch below runs.
        Prestamo = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        glb_estatus = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString

        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLMOVIMIENTO" And Grid.Rows.Count > 1 Then
            If Trim(UCase(glb_estatus)) = "AUTORIZADO" Then
                ' Only a Yes answer shows the dialog and reloads the grid with RellenaGrid. A No
                ' answer leaves everything as it was.
                If MsgBox("El prestamo esta AUTORIZADO, deseas programar los descuentos ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Programar descuento de prestamo de forma automatica") = MsgBoxResult.Yes Then
                    ErpNominas_Pagos_Prestamos.TxtPrestamo.Text = Trim(Prestamo)
                    ErpNominas_Pagos_Prestamos.ShowDialog()
                    RellenaGrid()
                End If
            Else
                ' Loans with any status other than AUTORIZADO open the schedule dialog without
                ' confirmation, and the grid is not reloaded afterwards.
                ErpNominas_Pagos_Prestamos.TxtPrestamo.Text = Trim(Prestamo)
                ErpNominas_Pagos_Prestamos.ShowDialog()
            End If
        End If

        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLAUTORIZAR" And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            ' The mode is set to 6 before the status check, so it stays 6 even when authorization
            ' is refused. CmdCancela_Click groups 6 with the modes that show the "Accion
            ' Cancelada" message.
            AccionPrestamos = 6
            If Trim(UCase(glb_estatus)) <> "CAPTURA" Then
                MsgBox("El prestamo no presenta un estatus de CAPTURA, no es posible autorizarlo", MsgBoxStyle.Critical, "Estatus de prestamo incorrecto")
            Else
                '--------- Carga datos del prestamo
                If TraerDatos_nominas_prestamos(Prestamo) Then
                    ' Authorization goes through the accept button's handler, which sees
                    ' AccionPrestamos = 6 and the loan data that TraerDatos_nominas_prestamos just
                    ' loaded.
                    CmdAceptar_Click(sender, e)
                Else
                    MsgBox("El prestamo seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "Prestamo no localizado")
                End If
            End If
        End If
        '--------
    End Sub
    Private Sub CmdProgramarPago_Click(sender As Object, e As EventArgs) Handles CmdProgramarPago.Click
        ' This uses the same row guard as the double-click handler, so the button never reads the
        ' empty new-entry row.
        If Grid.Rows.Count <= 1 OrElse Grid.CurrentCell Is Nothing OrElse Grid.Rows(Grid.CurrentCell.RowIndex).IsNewRow Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        Prestamo = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        glb_estatus = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString
        If Trim(UCase(glb_estatus)) = "AUTORIZADO" Then
            If MsgBox("El prestamo esta AUTORIZADO, deseas programar los descuentos ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Programar descuento de prestamo de forma automatica") = MsgBoxResult.Yes Then
                ErpNominas_Pagos_Prestamos.TxtPrestamo.Text = Trim(Prestamo)
                ErpNominas_Pagos_Prestamos.ShowDialog()
                RellenaGrid()
                Exit Sub
            End If
        Else
            ErpNominas_Pagos_Prestamos.TxtPrestamo.Text = Trim(Prestamo)
            ErpNominas_Pagos_Prestamos.ShowDialog()
        End If
    End Sub
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        ' Modes 1, 2, 4, 5, 6 and 7 show a cancel message before resetting, and mode 3 resets
        ' silently. Any other value skips the reset entirely, but the caption below is still
        ' rewritten with the grid's row count.
        Select Case AccionPrestamos
            Case 1, 2, 4, 5, 6, 7
                MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
                Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()
            Case 3
                Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()
        End Select
        '------ 
        Text = "(" & Trim(Grid.Rows.Count) & ") PRESTAMOS DE NOMINA"
    End Sub
    Private Sub DpFechaIniConsulta_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaIniConsulta.KeyDown
        ' Keys.Next is Page Down and Keys.Prior is Page Up. Each press moves the date by +1 or -1
        ' through Funcion_Incrementa_fecha, and .Date drops any time part.
        If e.KeyCode = Keys.Next Then
            DpFechaIniConsulta.Value = Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, 1).Date
        End If
        If e.KeyCode = Keys.Prior Then
            DpFechaIniConsulta.Value = Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, -1).Date
        End If
    End Sub
    Private Sub DpFechaFinConsulta_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFechaFinConsulta.KeyDown
        ' This is the same Page Down/Page Up stepping, applied to the end date of the query range.
        If e.KeyCode = Keys.Next Then
            DpFechaFinConsulta.Value = Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, 1).Date
        End If
        If e.KeyCode = Keys.Prior Then
            DpFechaFinConsulta.Value = Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, -1).Date
        End If
    End Sub
    Private Sub DpFecha_KeyDown(sender As Object, e As KeyEventArgs) Handles DpFecha.KeyDown
        ' This is the same stepping again, for the loan's own date picker.
        If e.KeyCode = Keys.Next Then
            DpFecha.Value = Funcion_Incrementa_fecha(DpFecha.Value, 1).Date
        End If
        If e.KeyCode = Keys.Prior Then
            DpFecha.Value = Funcion_Incrementa_fecha(DpFecha.Value, -1).Date
        End If
    End Sub
    Private Sub Numero_Enter(sender As Object, e As EventArgs) Handles TxtAdeudoAnterior.Enter, TxtDescuentoActual.Enter, TxtImportePrestamo.Enter, TxtPeriodos.Enter
        ' NombreNumero keeps a reference to the numeric box that was entered last. Its whole text
        ' is selected so that typing replaces the old amount instead of appending to it.
        NombreNumero = sender
        NombreNumero.Select(0, NombreNumero.Text.Length)
        '----- 
    End Sub
    '----------------------------------------------------------------------------------------------
End Class
