' Schedules the repayment of one employee loan as payroll deductions and lists those deductions.
' The caller sets TxtPrestamo before the form loads. Load then reads the loan, filling the fields
' that the grid, the button checks and CmdAceptar_Click all read. CmdAceptar_Click writes one
' deduction per period and the loan's new status in a single transaction, then reloads both views.
' The shared glb_contador serves as the period counter in CmdAceptar_Click and as the row counter
' in RellenaGrid.
Imports System.Data.SqlClient

Public Class ErpNominas_Pagos_Prestamos
    ''' <summary>
    ''' Centers five grid columns by name and sets the grid's font and selection colours. If a
    ''' column name is missing, the error stops the remaining settings and shows a message.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo L0

        Grid.Columns("ColClave").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDepto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black

        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error al formatear grid")
    End Sub

    ''' <summary>
    ''' Builds the query for one loan's deductions in the current company, ordered by date and then
    ''' employee name. A correlated subquery fetches the department description and falls back to
    ''' 'SIN_DEPTO' when no department row matches, so deductions are still listed without one.
    ''' </summary>
    Private Function EstableceSql() As String

        Dim Sql As String

        Sql = ""
        Sql = Sql & " Select           "
        Sql = Sql & " nd.concepto,     "
        Sql = Sql & " nd.id_empleado,     "
        Sql = Sql & " nd.fecha,        "
        Sql = Sql & " nd.deduccion,    "
        Sql = Sql & " ne.nombre,       "
        Sql = Sql & " ne.cve_Depto, "
        Sql = Sql & " Coalesce((Select descripcion From nominas_Departamentos nde where nde.id_empresa=ne.id_empresa"
        Sql = Sql & " and nde.cve_depto=ne.cve_depto),'SIN_DEPTO') departamento,"
        Sql = Sql & " nd.movimiento    "
        Sql = Sql & " From   nominas_deducciones nd,         "
        Sql = Sql & "        NomEmpleados ne            "
        Sql = Sql & " Where  nd.id_empleado    = ne.id_empleado "
        Sql = Sql & " And    nd.id_empresa = ne.id_empresa "
        Sql = Sql & " And    nd.movimiento  = @movimiento  "
        Sql = Sql & " And    nd.concepto    = @concepto    "
        Sql = Sql & " And    nd.id_empresa = @id_empresa "
        Sql = Sql & " Order  By nd.fecha, ne.nombre          "

        Return Sql
    End Function

    ''' <summary>
    ''' Loads the loan by number and current company into the form fields. The joins are inner, so a
    ''' loan whose employee's department has no row in nominas_departamentos is treated like a
    ''' missing loan. The function returns True only when no row matches; a successful load and an
    ''' error both leave it False.
    ''' </summary>
    Function TraerDatos_nominas_prestamos(VarPrestamo As String) As Boolean

        On Error GoTo L2
        Dim Tabla As SqlDataReader
        Dim Comando As SqlCommand
        Dim Sql As String

        Sql = ""
        Sql = Sql & " Select             "
        Sql = Sql & " np.prestamo,       "
        Sql = Sql & " np.fecha,          "
        Sql = Sql & " np.id_empresa,     "
        Sql = Sql & " np.id_empleado,       "
        Sql = Sql & " ne.nombre,         "
        Sql = Sql & " ne.fechaingreso,  "
        Sql = Sql & " ne.cve_depto,   "
        Sql = Sql & " ne.SueldoReal,         "
        Sql = Sql & " ne.tipo,           "
        Sql = Sql & " ne.estatus As estatus_empleado,  "
        Sql = Sql & " nd.descripcion,         "
        Sql = Sql & " np.adeudo_anterior,"
        Sql = Sql & " np.descuento_actual,   "
        Sql = Sql & " np.periodo_normal, "
        Sql = Sql & " np.periodo_solicitado, "
        Sql = Sql & " np.tipo_prestamo,  "
        Sql = Sql & " np.sueldo,         "
        Sql = Sql & " np.dias,           "
        Sql = Sql & " np.sueldo_diario,  "
        Sql = Sql & " np.importe,        "
        Sql = Sql & " np.periodos,       "
        Sql = Sql & " np.descuento,      "
        Sql = Sql & " np.estatus,        "
        Sql = Sql & " np.fum,            "
        Sql = Sql & " np.id_usuario      "
        Sql = Sql & " From nominas_prestamos np, "
        Sql = Sql & " NomEmpleados ne,      "
        Sql = Sql & " nominas_departamentos nd   "
        Sql = Sql & " Where ne.id_empleado      = np.id_empleado           "
        Sql = Sql & " And   ne.cve_depto  = nd.cve_depto "
        Sql = Sql & " And   np.id_empresa = ne.id_empresa "
        Sql = Sql & " And   np.id_empresa= nd.id_empresa "
        Sql = Sql & " And   np.prestamo = @prestamo"
        Sql = Sql & " And   np.id_empresa = @id_empresa"

        Comando = New SqlCommand(Sql, Glb_cnnServer())
        Comando.Parameters.AddWithValue("@prestamo", Trim(VarPrestamo))
        Comando.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Tabla = Comando.ExecuteReader

        TraerDatos_nominas_prestamos = False

        If Not Tabla.HasRows Then
            Tabla.Close()
            Comando.Dispose()
            TraerDatos_nominas_prestamos = True
            Exit Function
        End If
        ' If several rows match, each overwrites the fields, so the last row read is what stays on
        ' screen.
        While Tabla.Read
            dpFecha.Value = Tabla!fecha
            TxtPrestamo.Text = Trim(Tabla!prestamo)
            TxtCodEmpleado.Text = Trim(Tabla!id_empleado)
            TxtNombreEmpleado.Text = Trim(Tabla!Nombre)

            TxtImportePrestamo.Text = FormatNumber(Tabla.Item("importe"), 2)
            cmbTipoPrestamo.Text = Trim(Tabla.Item("tipo_prestamo"))
            TxtPeriodos.Text = Trim(Tabla.Item("periodos"))
            TxtDescuento.Text = Trim(Tabla.Item("descuento"))
            TxtEstatusPrestamo.Text = Trim(Tabla.Item("estatus"))
            ' The total is periods times the per-period discount; for example, 3 periods of 333.34
            ' give 1,000.02. CmdAceptar_Click compares this total with the loan amount to size the
            ' last payment.
            TxtTotalDescuento.Text = FormatNumber(CDbl(TxtPeriodos.Text) * CDbl(TxtDescuento.Text), 2)

        End While
        Tabla.Close()
        Comando.Dispose()

        Exit Function
L2:
        TraerDatos_nominas_prestamos = False
        MsgBox(Err.Description, vbOKOnly, "Error al traer los datos del prestamo")
    End Function

    ''' <summary>
    ''' The order matters: the grid is formatted before it is filled, and the loan is loaded before
    ''' RellenaGrid and the checks below read TxtPrestamo, TxtCodEmpleado and TxtImportePrestamo.
    ''' </summary>
    Private Sub ErpNominasCobrosPrestamos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error GoTo L0
        Me.DoubleBuffered = True

        Call FormateaGrid()
        Call TraerDatos_nominas_prestamos(Trim(TxtPrestamo.Text))
        Call RellenaGrid()

        CmdAceptar.Enabled = True
        ' The button is disabled when DameImportePrestamoProg for this employee, concept and loan
        ' equals the loan amount after CInt. CInt rounds, so an amount of 999.60 is compared as
        ' 1000.
        If DameImportePrestamoProg(Trim(TxtCodEmpleado.Text), "DESCUENTOS PRESTAMOS", Trim(TxtPrestamo.Text)) = CInt(TxtImportePrestamo.Text) Then
            CmdAceptar.Enabled = False
            Exit Sub
        End If

        ' Only an AUTORIZADO status, compared trimmed and case-insensitively, reaches the empty
        ' branch and keeps the button enabled.
        If UCase(Trim(TxtEstatusPrestamo.Text)) = "AUTORIZADO" Then
        Else
            CmdAceptar.Enabled = False
            Exit Sub
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error al cargar valores iniciales")
    End Sub

    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the same check as Load again, because the button may have been enabled before another
    ''' scheduling completed. Only after that does it write the deductions.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        Dim VarFecha As Date
        Dim Sql As String
        Dim VarDiasIntervaloPrestamo As Integer
        Dim VarDescuentoFinal As Double

        If DameImportePrestamoProg(Trim(TxtCodEmpleado.Text), "DESCUENTOS PRESTAMOS", Trim(TxtPrestamo.Text)) = CInt(TxtImportePrestamo.Text) Then
            MsgBox("El prestamo ya se encuentra en estatus programado " + Chr(13) + "no es necesario reprogramar descuentos de prestamo",
                   vbInformation,
                   "El prestamo ya fue programado anteriormente")
            Exit Sub
        End If

        glb_contador = 1

        ' The start date passes through yyyy/MM/dd text, which drops the time of day, so every
        ' deduction date is a plain date.
        VarFecha = Format(dpFechaInicio.Value, "yyyy/MM/dd")

        Cursor = Cursors.WaitCursor

        Dim Transaccion As SqlTransaction
        ' The inserts receive Transaccion and the status update uses it too. Either all deductions
        ' and the PROGRAMADO status are saved, or none of them are.
        Transaccion = Glb_cnnServer.BeginTransaction
        ' QUINCENAL loans are spaced 15 days apart; any other type, including an empty one, is
        ' spaced 7 days apart.
        If Trim(cmbTipoPrestamo.Text) = "QUINCENAL" Then
            VarDiasIntervaloPrestamo = 15
        Else
            VarDiasIntervaloPrestamo = 7
        End If
        Try
            ' This first holds the gap between the scheduled total and the loan amount, rounded to
            ' two decimals. For a loan of 1000.00 in 3 periods of 333.34, the total is 1000.02 and
            ' the gap is 0.02.
            VarDescuentoFinal = CDbl(FormatNumber((CDbl(TxtTotalDescuento.Text) - CDbl(TxtImportePrestamo.Text)), 2))

            ' The last payment takes the difference: an extra comes off it, a shortfall is added
            ' to it. With the numbers above it is 333.32 and the three add up to 1000.00; with 3
            ' of 333.33 (short by 0.01) it is 333.34.
            VarDescuentoFinal = CDbl(TxtDescuento.Text) - VarDescuentoFinal

            ' Inserts one deduction per period. Every period except the last uses TxtDescuento,
            ' and the last uses the adjusted amount. With zero periods nothing is inserted, but
            ' the status update below still runs.
            ' TxtPeriodos is filled in Load, before the form is shown; Mono's NumericUpDown keeps
            ' Value at 0 for Text set then, so the count is read from the text.
            While glb_contador <= Valor(TxtPeriodos.Text)
                ' The counter equals the period count only on the last pass, which is the only
                ' pass that uses the adjusted amount.
                If glb_contador <> Valor(TxtPeriodos.Text) Then
                    Call Inserta_nominas_deducciones("DESCUENTOS PRESTAMOS", Trim(TxtCodEmpleado.Text), Format(VarFecha, "yyyy/MM/dd"),
                                                    CDbl(Valor(TxtDescuento.Text)),
                                                    Trim(TxtPrestamo.Text),
                                                    "(" & Trim(CStr(glb_contador)) & ") Descuento parcial del prestamo : " & Trim(TxtPrestamo.Text),
                                                    Format(Now, "yyyy/MM/dd HH:mm"),
                                                    Trim(glb_nombre_equipo_pc),
                                                    Trim(glb_usuario_hosting),
                                                    Format(Now, "yyyy/MM/dd HH:mm"),
                                                    Trim(glb_usuario_hosting),
                                                    Transaccion)
                Else
                    Call Inserta_nominas_deducciones("DESCUENTOS PRESTAMOS", Trim(TxtCodEmpleado.Text), Format(VarFecha, "yyyy/MM/dd"),
                                                    CDbl(Valor(VarDescuentoFinal)),
                                                    Trim(TxtPrestamo.Text),
                                                    "(" & Trim(CStr(glb_contador)) & ") Descuento parcial del prestamo : " & Trim(TxtPrestamo.Text),
                                                    Format(Now, "yyyy/MM/dd HH:mm"),
                                                    Trim(glb_nombre_equipo_pc),
                                                    Trim(glb_usuario_hosting),
                                                    Format(Now, "yyyy/MM/dd HH:mm"),
                                                    Trim(glb_usuario_hosting),
                                                    Transaccion)
                End If
                ' The date moves forward after each insert. A QUINCENAL loan in 3 periods
                ' therefore gets deductions on the start date, 15 days later and 30 days later.
                VarFecha = DateAdd(DateInterval.Day, VarDiasIntervaloPrestamo, VarFecha)

                glb_contador = glb_contador + 1
            End While

            Sql = ""
            Sql = Sql & " Update nominas_prestamos        "
            Sql = Sql & " Set    estatus   = 'PROGRAMADO' "
            Sql = Sql & " Where  prestamo  = @prestamo"
            Sql = Sql & " And    id_empresa = @id_empresa "
            ' The status change is tied to the same transaction, so it only takes effect if every
            ' insert above succeeded.
            Dim Comand As New SqlCommand(Sql, Glb_cnnServer(), Transaccion)
            Comand.Parameters.AddWithValue("@prestamo", Trim(TxtPrestamo.Text))
            Comand.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
            Comand.ExecuteNonQuery()

            ' After the commit, the loan and the grid are read back from the database. The status
            ' field then shows PROGRAMADO and the new rows appear; RellenaGrid also restores the
            ' default cursor.
            Transaccion.Commit()

            Call TraerDatos_nominas_prestamos(Trim(TxtPrestamo.Text))
            Call RellenaGrid()

            ' The button is disabled once the scheduled deductions match the loan amount, which
            ' prevents a second schedule from this screen.
            If DameImportePrestamoProg(Trim(TxtCodEmpleado.Text), "DESCUENTOS PRESTAMOS", Trim(TxtPrestamo.Text)) = CInt(TxtImportePrestamo.Text) Then
                CmdAceptar.Enabled = False
            End If
        Catch ex As Exception
            ' The rollback discards every inserted deduction and the status change. The cursor is
            ' reset here because RellenaGrid does not run on this path.
            Transaccion.Rollback()
            Cursor = Cursors.Default
            MsgBox(ex.Message, vbCritical, "Error al insertar los descuento del prestamo")
            Exit Sub
        End Try
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs)
        Call RellenaGrid()
    End Sub

    ''' <summary>
    ''' Refills the grid with this loan's deductions and appends a yellow totals row. glb_contador
    ''' counts the rows for the window title. The totals row is added even when there are no rows,
    ''' showing 0.00.
    ''' </summary>
    Private Sub RellenaGrid()

        On Error GoTo L0

        Dim Comando As SqlCommand
        Dim Tabla As SqlDataReader
        Dim Sql As String


        Dim VarImporte As Decimal

        Sql = EstableceSql()
        Comando = New SqlCommand(Sql, Glb_cnnServer())
        Comando.Parameters.AddWithValue("@movimiento", Trim(TxtPrestamo.Text))
        Comando.Parameters.AddWithValue("@concepto", "DESCUENTOS PRESTAMOS")
        Comando.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Tabla = Comando.ExecuteReader
        ' The wait cursor is set only after the query has run; the error handler and the normal
        ' end both restore the default.
        Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        glb_contador = 0
        VarImporte = 0

        If Tabla.HasRows Then
            While Tabla.Read
                Grid.Rows.Add(Trim(Tabla!concepto), Format(Tabla!fecha, "dd/MM/yyyy"),
                              Trim(Tabla!id_empleado),
                              Trim(Tabla!Nombre),
                              Trim(Tabla!departamento),
                              FormatNumber(Tabla!Deduccion, 2),
                              Trim(Tabla!movimiento))
                glb_contador = glb_contador + 1
                ' The sum is a Decimal. Rows of 333.34, 333.34 and 333.32 therefore total exactly
                ' 1,000.00 in the last row.
                VarImporte = VarImporte + Tabla!Deduccion
            End While
        End If
        Tabla.Close()
        Comando.Dispose()

        Me.Text = "(" & Trim(CStr(glb_contador)) & ") DEDUCCIONES ENCONTRADAS"
        Cursor = Cursors.Default
        ' The totals row leaves every cell empty except the amount. Its empty date cell is what
        ' the double-click handler checks for.
        Grid.Rows.Add("", "", "", "", "", FormatNumber(VarImporte, 2), "")
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Exit Sub
L0:
        Cursor = Cursors.Default
        MsgBox(Err.Description, vbCritical, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Opens a second form for changing the date of the double-clicked deduction, then refreshes
    ''' the grid after that dialog closes.
    ''' </summary>
    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick

        Dim VarCodigoEmpleado, VarNombreEmpleado, Fecha, VarClave, VarPrestamoNew, VarFechaVencimiento As String
        Dim VarClaveEmpleado As String
        Dim VarFechaNew As String
        Dim VarDescuento As String

        VarClave = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value.ToString
        Fecha = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString
        ' The yellow totals row has no date: it is not a deduction whose date can change.
        If Fecha = "" Then Exit Sub
        ' Mid takes positions 7–10 (year), 4–5 (month) and 1–2 (day) of the dd/MM/yyyy text that
        ' RellenaGrid wrote. This rearranges it into yyyy/MM/dd for CDate.
        VarFechaVencimiento = Mid(Fecha, 7, 4) + "/" + Mid(Fecha, 4, 2) + "/" + Mid(Fecha, 1, 2)
        VarFechaNew = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString
        ' This is built from the same cell as VarFechaVencimiento, so both date pickers on the
        ' dialog start on the same date.
        VarPrestamoNew = Mid(VarFechaNew, 7, 4) + "/" + Mid(VarFechaNew, 4, 2) + "/" + Mid(VarFechaNew, 1, 2)
        VarDescuento = CDbl(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(5).Value.ToString)

        VarClaveEmpleado = Grid.Rows(Grid.CurrentCell.RowIndex).Cells(2).Value.ToString

        If MsgBox("Deseas cambiar la fecha para deduccion del prestamo", vbYesNo + vbQuestion, "Cambiar la fecha de descuento") = vbYes Then

            ErpNominas_Cambiar_Fecha_Prestamo.TxtPrestamo.Text = Trim(TxtPrestamo.Text)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtCodEmpleado.Text = Trim(VarClaveEmpleado)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtNombreEmpleado.Text = Trim(TxtNombreEmpleado.Text)
            ' The amount is shown with no decimals, so 333.34 appears as 333.
            ErpNominas_Cambiar_Fecha_Prestamo.TxtDescuento.Text = FormatNumber(VarDescuento, 0)
            ErpNominas_Cambiar_Fecha_Prestamo.DpFecha.Value = CDate(Format(CDate(VarFechaVencimiento), "dd/MM/yyyy"))

            ErpNominas_Cambiar_Fecha_Prestamo.TxtPrestamoNew.Text = Trim(TxtPrestamo.Text)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtCodEmpleadoNew.Text = Trim(VarClaveEmpleado)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtNombreEmpleadoNew.Text = Trim(TxtNombreEmpleado.Text)
            ErpNominas_Cambiar_Fecha_Prestamo.TxtDescuentoNew.Text = FormatNumber(VarDescuento, 0)
            ErpNominas_Cambiar_Fecha_Prestamo.DpFechaNueva.Value = CDate(Format(CDate(VarPrestamoNew), "dd/MM/yyyy"))
            ErpNominas_Cambiar_Fecha_Prestamo.ShowDialog()
            Call RellenaGrid()
        End If


    End Sub

    ''' <summary>
    ''' The grid takes the form's height minus the filter frame and a 40-pixel margin. Any error
    ''' while resizing is ignored.
    ''' </summary>
    Private Sub ErpNominas_Pagos_Prestamos_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        Grid.Height = Me.Height - FrameConsultas.Height - 40
    End Sub

    ''' <summary>
    ''' PageDown and PageUp step the date through Funcion_Incrementa_fecha, passing 1 or -1. The
    ''' result is formatted as dd/MM/yyyy text before it is assigned back to Value.
    ''' </summary>
    Private Sub DpFecha_KeyDown(sender As Object, e As KeyEventArgs) Handles dpFecha.KeyDown
        If e.KeyCode = Keys.PageDown Then
            dpFecha.Value = Format(Funcion_Incrementa_fecha(dpFecha.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            dpFecha.Value = Format(Funcion_Incrementa_fecha(dpFecha.Value, -1), "dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' The same keys step the start date, which sets the first deduction date that CmdAceptar_Click
    ''' uses.
    ''' </summary>
    Private Sub DpFechaInicio_KeyDown(sender As Object, e As KeyEventArgs) Handles dpFechaInicio.KeyDown
        If e.KeyCode = Keys.PageDown Then
            dpFechaInicio.Value = Format(Funcion_Incrementa_fecha(dpFechaInicio.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            dpFechaInicio.Value = Format(Funcion_Incrementa_fecha(dpFechaInicio.Value, -1), "dd/MM/yyyy")
        End If
    End Sub

End Class
