' Lets the user choose a month and year, then shows the newest open payroll reallocation run
' (status PREVIEW or GENERADA) for the current company and that period. The run's detail rows go
' to GridDetalle and a per-sucursal summary goes to GridResumen. Periodo builds the yyyyMM key,
' and every lookup stops quietly unless that key has six characters. iId_Corrida, sEstatusCorrida
' and dtDetalle hold the run on screen. CargaCorrida fills them and decides which action buttons
' are enabled, and LimpiaPantalla resets them. The calculate, generate and cancel handlers each
' call a separate routine and then redraw the screen through CargaCorrida or BuscaCorridaAbierta.
Imports System.Data.SqlClient
Public Class frmProrrateoNomina
    ''' <summary>
    ''' Id of the run on screen, where 0 means none; the generate and cancel handlers exit early on
    ''' 0.
    ''' </summary>
    Private iId_Corrida As Integer = 0
    ''' <summary>
    ''' Status exactly as read from Nom_ProrrateoCorrida; it is compared with "PREVIEW" and
    ''' "CANCELADA" to enable buttons and to warn before recalculating.
    ''' </summary>
    Private sEstatusCorrida As String = ""
    ''' <summary>
    ''' Detail rows of the run on screen, rebuilt by each CargaCorrida; SumaDebe and the export
    ''' check read it.
    ''' </summary>
    Private dtDetalle As New DataTable("DetalleCorrida")
    Private _claseExcel As New claseGenericaNom_Empleados

    Private Sub frmProrrateoNomina_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0

        Dim x As Integer
        ' Fills the combo with twelve month names; Periodo later turns the selected name back into
        ' a number through NumeroMes.
        For x = 1 To 12
            CboMes.Items.Add(Conexiones.NombreMes(x))
        Next

        ' Defaults to the previous month, and the year comes from the same shifted date, so in
        ' January the year field shows the previous year.
        Dim dMesAnt As Date = DateAdd(DateInterval.Month, -1, Date.Today)
        CboMes.Text = Conexiones.NombreMes(Month(dMesAnt))
        TxtEjercicio.Text = Year(dMesAnt).ToString

        Me.GridResumen.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
        Me.GridDetalle.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        Me.Text = "Reclasificacion de nomina por sucursal" & "  -  " & Trim(NetVariables.Glb_Id_Empresa)

        'Buscar la corrida abierta del mes
        BuscaCorridaAbierta()
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error ( Carga Valores )")
    End Sub

    ''' <summary>
    ''' Returns the four-character year followed by the month number padded to two digits, so March
    ''' gives a key ending in "03". It returns "" when the year is not four characters or not
    ''' numeric, or when no month is chosen.
    ''' </summary>
    Private Function Periodo() As String
        If (Len(Trim(TxtEjercicio.Text)) <> 4) Or (IsNumeric(TxtEjercicio.Text) = False) Then
            Periodo = ""
        ElseIf Len(Trim(CboMes.Text)) <= 0 Then
            Periodo = ""
        Else
            Periodo = Trim(TxtEjercicio.Text) & Format(NumeroMes(Trim(Me.CboMes.Text)), "00")
        End If
    End Function

    Private Sub BuscaCorridaAbierta()
        On Error GoTo L0
        ' An incomplete period leaves the grids and state untouched.
        If Len(Periodo()) <> 6 Then Exit Sub

        Dim sSQL As String = ""
        sSQL = sSQL & " Select Top 1 Id_Corrida, Estatus, Coalesce(Poliza,'') as Poliza "
        sSQL = sSQL & " From Nom_ProrrateoCorrida "
        sSQL = sSQL & " Where Id_Empresa = @Empresa And Periodo = @Periodo "
        ' Only PREVIEW and GENERADA runs count as open. Ordering by Id descending with Top 1 means
        ' the newest such run hides any older one.
        sSQL = sSQL & " And Estatus In ('PREVIEW','GENERADA') "
        sSQL = sSQL & " Order By Id_Corrida Desc "
        Dim cmd As New SqlClient.SqlCommand(sSQL, Conexiones.Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Empresa", Trim(NetVariables.Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@Periodo", Periodo())
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        Dim iIdCorrida As Integer = 0
        If dr.HasRows = True Then
            dr.Read()
            iIdCorrida = dr.Item("Id_Corrida")
        End If
        ' The reader is closed before CargaCorrida runs its own commands, because the shared
        ' connection cannot run a second command while a reader is still open unless multiple
        ' active result sets are enabled.
        dr.Close()

        If iIdCorrida > 0 Then
            CargaCorrida(iIdCorrida)
        Else
            'No hay corrida abierta: limpiar el grid
            LimpiaPantalla()
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error ( BuscaCorridaAbierta )")
    End Sub

    Private Sub LimpiaPantalla()
        iId_Corrida = 0
        sEstatusCorrida = ""
        Me.GridResumen.Rows.Clear()
        Me.GridDetalle.Rows.Clear()
        Me.LblCorrida.Text = ""
        Me.LblTotales.Text = ""
        Me.LblCuadre.Text = ""
        Me.CmdGenerar.Enabled = False
        Me.CmdCancelarCorrida.Enabled = False
        Me.CmdExportar.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads the run's header, detail, branch summary and totals, then sets the buttons.
    ''' iId_Corrida is stored first so the handlers act on this run.
    ''' </summary>
    Private Sub CargaCorrida(ByVal Id_Corrida As Integer)
        On Error GoTo L0
        Me.Cursor = Cursors.WaitCursor
        iId_Corrida = Id_Corrida

        'Estatus y folio de poliza
        Dim sFolioPoliza As String = ""
        Dim sSQL As String = ""
        sSQL = " Select Estatus, Coalesce(Poliza,'') as Poliza, Coalesce(Renglones,0) as Renglones, "
        sSQL = sSQL & " Coalesce(Importe,0) as Importe, FechaCap, Id_Usuario "
        sSQL = sSQL & " From Nom_ProrrateoCorrida Where Id_Corrida = @Corrida "
        Dim cmd1 As New SqlClient.SqlCommand(sSQL, Conexiones.Glb_cnnServer)
        cmd1.Parameters.AddWithValue("@Corrida", Id_Corrida)
        Dim dr1 As SqlClient.SqlDataReader = cmd1.ExecuteReader
        If dr1.HasRows = True Then
            dr1.Read()
            sEstatusCorrida = Trim("" & dr1.Item("Estatus"))
            sFolioPoliza = Trim("" & dr1.Item("Poliza"))
            Me.LblCorrida.Text = "Corrida " & Id_Corrida & " - " & sEstatusCorrida & _
                                  IIf(Len(sFolioPoliza) > 0, "  -  poliza " & sFolioPoliza, "") & _
                                  "   (" & Trim("" & dr1.Item("Id_Usuario")) & ", " & Format(dr1.Item("FechaCap"), "dd/MM/yyyy HH:mm") & ")"
        End If
        dr1.Close()

        'Detalle
        dtDetalle = New DataTable("DetalleCorrida")
        sSQL = ""
        sSQL = sSQL & " Select d.Renglon, d.Id_Empleado, Coalesce(d.NombreEmpleado,'') as NombreEmpleado, "
        sSQL = sSQL & " d.Cuenta, d.Id_Sucursal, Coalesce(d.Clave,'') as Clave, "
        sSQL = sSQL & " d.SaldoActual, d.Objetivo, d.Debe, d.Haber "
        sSQL = sSQL & " From Nom_ProrrateoCorridaDet d "
        sSQL = sSQL & " Where d.Id_Corrida = @Corrida "
        sSQL = sSQL & " Order By d.Renglon "
        Dim cmd2 As New SqlClient.SqlCommand(sSQL, Conexiones.Glb_cnnServer)
        ' The detail query may be large, so it gets 300 seconds instead of the default timeout.
        cmd2.CommandTimeout = 300
        cmd2.Parameters.AddWithValue("@Corrida", Id_Corrida)
        Dim da2 As New SqlClient.SqlDataAdapter(cmd2)
        da2.Fill(dtDetalle)

        Me.GridDetalle.Rows.Clear()
        Dim iTotDebe As Decimal = 0
        Dim iTotHaber As Decimal = 0
        For Each rw As DataRow In dtDetalle.Rows
            Me.GridDetalle.Rows.Add(rw.Item("Id_Empleado"), Trim("" & rw.Item("NombreEmpleado")), Trim("" & rw.Item("Cuenta")), _
                                    Trim("" & rw.Item("Id_Sucursal")), Trim("" & rw.Item("Clave")), _
                                    FormatNumber(rw.Item("SaldoActual"), 2), FormatNumber(rw.Item("Objetivo"), 2), _
                                    FormatNumber(rw.Item("Debe"), 2), FormatNumber(rw.Item("Haber"), 2))
            ' Totals are summed from the raw decimal values, not from the formatted text placed in
            ' the grid.
            iTotDebe += rw.Item("Debe")
            iTotHaber += rw.Item("Haber")
        Next


        '----------------------------  L L E N A R   R E S U M E N   P O R   S U C U R S A L  ---------------------
        Me.GridResumen.Rows.Clear()
        Dim dv As New DataView(dtDetalle)
        ' ToTable(True, ...) yields each distinct sucursal once. For example, rows of one branch
        ' with Debe 100 and 50 and Haber 30 give a summary row with Debe 150, Haber 30 and a last
        ' column of 120.
        For Each rw As DataRow In dv.ToTable(True, "Id_Sucursal").Rows
            Dim sSucursal As String = Trim("" & rw.Item("Id_Sucursal"))
            Dim iSubSaldoActual As Decimal = 0
            Dim iSubObjetivo As Decimal = 0
            Dim iSubDebe As Decimal = 0
            Dim iSubHaber As Decimal = 0
            ' Quotes are doubled so that a sucursal id containing an apostrophe still forms a
            ' valid filter expression.
            For Each r As DataRow In dtDetalle.Select("Id_Sucursal = '" & sSucursal.Replace("'", "''") & "'")
                iSubSaldoActual += r.Item("SaldoActual")
                iSubObjetivo += r.Item("Objetivo")
                iSubDebe += r.Item("Debe")
                iSubHaber += r.Item("Haber")
            Next
            Me.GridResumen.Rows.Add(sSucursal, FormatNumber(iSubSaldoActual, 2), _
                                    FormatNumber(iSubObjetivo, 2), FormatNumber(iSubDebe, 2), FormatNumber(iSubHaber, 2), _
                                    FormatNumber(iSubDebe - iSubHaber, 2))
        Next
        ' The cells hold formatted text, so this sort depends on GridResumen_SortCompare to order
        ' the values as numbers.
        Me.GridResumen.Sort(Me.GridResumen.Columns("ColObjetivo"), System.ComponentModel.ListSortDirection.Descending)


        'Totales y cuadre
        Me.LblTotales.Text = dtDetalle.Rows.Count & " renglones     Debe " & _
                             FormatCurrency(iTotDebe, 2) & "     Haber " & FormatCurrency(iTotHaber, 2)
        ' Exact decimal equality is required. For example, Debe 1,000.00 and Haber 999.50 shows NO
        ' CUADRA with a difference of 0.50.
        If iTotDebe = iTotHaber Then
            Me.LblCuadre.Text = "CUADRA"
            Me.LblCuadre.ForeColor = Color.LightGreen
        Else
            Me.LblCuadre.Text = "NO CUADRA:  diferencia de " & FormatCurrency(iTotDebe - iTotHaber, 2)
            Me.LblCuadre.ForeColor = Color.Gold
        End If

        ' Generate needs a balanced, non-empty PREVIEW run. Cancel works on any loaded run that is
        ' not CANCELADA. Export needs at least one row.
        Me.CmdGenerar.Enabled = ((sEstatusCorrida = "PREVIEW") And (iTotDebe = iTotHaber) And (dtDetalle.Rows.Count > 0))
        Me.CmdCancelarCorrida.Enabled = ((sEstatusCorrida <> "CANCELADA") And (iId_Corrida > 0))
        Me.CmdExportar.Enabled = (dtDetalle.Rows.Count > 0)

        Me.Cursor = Cursors.Default
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, vbCritical, "Error ( CargaCorrida )")
    End Sub

    Private Sub GridResumen_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles GridResumen.SortCompare
        ' The sucursal column (index 0) and any pair that isn't numeric fall back to the default
        ' text comparison.
        If e.Column.Index <= 0 Then Exit Sub
        If Not (IsNumeric(e.CellValue1) And IsNumeric(e.CellValue2)) Then Exit Sub
        ' Formatted amounts are compared as Decimal, so 1,200.00 ranks above 950.00 instead of
        ' being ordered character by character.
        e.SortResult = Decimal.Compare(CDec(e.CellValue1), CDec(e.CellValue2))
        e.Handled = True
    End Sub

    Private Sub CmdCalcular_Click(sender As Object, e As EventArgs) Handles CmdCalcular.Click
        If Len(Periodo()) <> 6 Then
            MsgBox("Indica el mes y el ejercicio", vbExclamation, "Periodo incompleto")
            Exit Sub
        End If

        'Si ya hay una corrida en PREVIEW de este mes, avisar antes de calcular otra
        If (iId_Corrida > 0) AndAlso (sEstatusCorrida = "PREVIEW") Then
            If MsgBox("Ya hay un calculo de este periodo sin generar (corrida " & iId_Corrida & ")." & Chr(13) & _
                      "Si vuelves a calcular se creara otro." & Chr(13) & Chr(13) & _
                      "Continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                      "Calcular de nuevo") = vbNo Then Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim iCorridaCalc As Integer = 0
        ' The screen is reloaded with iCorridaCalc only when the call reports success; on failure
        ' the previous run stays displayed.
        Dim blnEstado As Boolean = NOM_SP_ProrrateoCalculaMes(Periodo(), iCorridaCalc)
        Me.Cursor = Cursors.Default
        If blnEstado = True Then
            CargaCorrida(iCorridaCalc)
        End If
    End Sub

    Private Sub CmdGenerar_Click(sender As Object, e As EventArgs) Handles CmdGenerar.Click
        If iId_Corrida <= 0 Then Exit Sub
        ' The amount shown is the Debe total of dtDetalle, which equals the Haber total because
        ' this button is enabled only when the run balances.
        If MsgBox("Se va a generar la poliza de la corrida " & iId_Corrida & " por " & _
                  FormatCurrency(SumaDebe(), 2) & "." & Chr(13) & Chr(13) & _
                  "Queda en CAPTURA para que Contabilidad la revise y la actualice." & Chr(13) & _
                  "Continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                  "Generar la poliza") = vbNo Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Dim sFolioPoliza As String = ""
        Dim blnEstado As Boolean = NOM_SP_ProrrateoGeneraPoliza(iId_Corrida, "D", sFolioPoliza)
        Me.Cursor = Cursors.Default
        If blnEstado = True Then
            ' Reloading after success shows the run's new status and policy folio, which also
            ' switches Generar off.
            CargaCorrida(iId_Corrida)
        End If
    End Sub

    ''' <summary>
    ''' Sums Debe over the loaded detail, giving 0 when there are no rows.
    ''' </summary>
    Private Function SumaDebe() As Decimal
        SumaDebe = 0
        For Each rw As DataRow In dtDetalle.Rows
            SumaDebe = SumaDebe + rw.Item("Debe")
        Next
    End Function

    Private Sub CmdCancelarCorrida_Click(sender As Object, e As EventArgs) Handles CmdCancelarCorrida.Click
        If iId_Corrida <= 0 Then Exit Sub

        Dim sMotivo As String = InputBox("Por que se cancela la corrida " & iId_Corrida & "?", "Cancelar corrida", "")
        ' The reason must have at least five characters after trimming; pressing Cancel in the
        ' InputBox returns an empty string and also stops here.
        If Len(Trim(sMotivo)) < 5 Then
            MsgBox("Escribe el motivo de la cancelacion", vbExclamation, "Motivo requerido")
            Exit Sub
        End If

        If NOM_SP_ProrrateoCancelaCorrida(iId_Corrida, sMotivo) = True Then
            ' After cancelling, the screen is cleared and the period is searched again, so an
            ' older open run of the same month may appear.
            LimpiaPantalla()
            BuscaCorridaAbierta()
        End If
    End Sub

    Private Sub CmdExportar_Click(sender As Object, e As EventArgs) Handles CmdExportar.Click
        On Error GoTo L0
        If dtDetalle Is Nothing OrElse dtDetalle.Rows.Count <= 0 Then
            MsgBox("No hay nada que exportar", vbExclamation, "Exportar")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Exports the grid as displayed, with formatted text, rather than the raw values in
        ' dtDetalle.
        _claseExcel.ExportarGridAExcelConFormaTabla(Me.GridDetalle)
        Me.Cursor = Cursors.Default
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, vbCritical, "Error ( Exportar )")
    End Sub

    Private Sub CboMes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboMes.SelectedIndexChanged
        ' Each change of month looks up that period's open run again.
        BuscaCorridaAbierta()
    End Sub

    Private Sub TxtEjercicio_LostFocus(sender As Object, e As EventArgs) Handles TxtEjercicio.LostFocus
        ' Leaving the year field repeats the lookup; an incomplete year leaves the screen
        ' unchanged because of the check in BuscaCorridaAbierta.
        BuscaCorridaAbierta()
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub
End Class
