' Windows Forms screen that lists payroll payments for a date range and shows the detail of one
' chosen payment. On load it sets the filters to the whole current year and selects the first
' branch and bank. RellenaGrid binds the first table returned by NOM_SP_Pagos_Nomina_Microsip to
' Grid. Clicking a cell in the COL_NOMINA_ID column copies that row into the header boxes, binds
' the detail table to GridDet and switches tabs. ResetTab attaches only one of the two pages to
' SSTAB at a time, so it is the only way between the list and the detail. Errors are shown in
' message boxes and are not passed to callers.
Imports System.Data.SqlClient
Public Class ErpNominas_Abc_Nomina

    Dim Transa As SqlTransaction
    Dim DtrptListaRayas As New Erp_Data_Set_Nominas.rptListaRayasDataTable
    Dim DtrptListaRayasRes As New Erp_Data_Set_Nominas.rptListaRayasResDataTable
    Dim DtrptListaBancos As New Erp_Data_Set_Nominas.rptListaBancosDataTable
    Dim DtrptListaMicrosip As New Erp_Data_Set_Nominas.rptListaRayasMicrosipDataTable
    Dim DtrptReciboNomina As New Erp_Data_Set_Nominas.rptReciboNominaDataTable
    Dim rowTemp As DataRow
    Dim iAccionNomina As Integer
    Private Sub FormateaGrid()
        On Error GoTo Err_FormateaGrid

        ' Columns are looked up by Name. Renaming a column in the designer breaks this lookup.
        Grid.Columns("Col_IMPORTE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.Columns("Col_NEmpleados").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.Columns("Col_DIAS_PERIODO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)

        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black

        Exit Sub
Err_FormateaGrid:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid )")
    End Sub
    Private Sub ErpNominas_Abc_Nomina_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo Err_ErpNomina_Abc_Nomina_Load

        ' Shows the list page first; the detail page stays detached until a payment is chosen.
        ResetTab(0)
        Me.DoubleBuffered = True
        FormateaGrid()

        If Trim(CboPeriodoNominaConsulta.Text) = "" Then
            CboPeriodoNominaConsulta.Text = "TODOS"
        End If

        ' The branch list is filled before an index is chosen; selecting index 0 is guarded
        ' because the list may be empty.
        pubRellenarCboSucursales(CmbId_SucursalConsulta, True)
        If CmbId_SucursalConsulta.Items.Count >= 1 Then CmbId_SucursalConsulta.SelectedIndex = 0

        ' Needs at least one item in the bank list, or setting index 0 raises an error, which is
        ' caught below and shown as a load error.
        CboBancoConsulta.SelectedIndex = 0

        ' The strings are day/month/year, so they are read under the current culture; with a
        ' day-first culture, year N gives 1 January N and 31 December N.
        Dim dFechaIni As String = "01/01/" & Now.Year
        DpFechaIniConsulta.Value = FormatDateTime(dFechaIni, DateFormat.GeneralDate)
        Dim dFechaFin As String = "31/12/" & Now.Year
        DpFechaFinConsulta.Value = FormatDateTime(dFechaFin, DateFormat.GeneralDate)
        Exit Sub
Err_ErpNomina_Abc_Nomina_Load:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar valores iniciales")
    End Sub
    Private Sub ErpNominas_Abc_Nomina_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Any error from the assignment is ignored, so resizing never shows a message.
        On Error Resume Next
        ' The grid takes the height below FrameConsultas, less a 3-pixel margin.
        Grid.Height = Me.Height - FrameConsultas.Height - 3
    End Sub
    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Runs inside the caller's transaction, because a command on a connection with an open local
    ''' transaction must carry that transaction.
    ''' </summary>
    Function DiasTrabajados(ByVal Var_Cve_Empleado As String, ByVal Transa As SqlTransaction) As Integer
        On Error GoTo Err_DiasTrabajados

        Dim Cmd As SqlCommand

        Dim Sql As String = ""
        ' Counts distinct fecha values, so several movements with the same fecha count once; e.g.
        ' movements at A, A and B give 2.
        Sql = Sql & " Select Count(Distinct(fecha)) As dias_trabajados       "
        Sql = Sql & " From   nominas_movimientos nm, NomEmpleados ne    "
        Sql = Sql & " Where  nm.id_empleado = ne.id_empleado                       "
        Sql = Sql & " And    nm.id_empresa = ne.id_empresa"
        Sql = Sql & " And    nm.id_empresa = @id_empresa "
        Sql = Sql & " And    nm.id_empleado = @id_empleado  "
        ' The range runs from 00:00 on the start day to 23:59 on the end day, so both pickers'
        ' days are included.
        Sql = Sql & " And    nm.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd 00:00") & "'"
        Sql = Sql & " And    nm.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd 23:59") & "'"

        Cmd = New SqlCommand(Sql, Glb_cnnServer, Transa)
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@id_empleado", Trim(Var_Cve_Empleado))
        DiasTrabajados = Cmd.ExecuteScalar
        Cmd.Dispose()

        Exit Function
Err_DiasTrabajados:
        ' Any failure yields 0 days, after the message.
        DiasTrabajados = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DiasTrabajados )")
    End Function
    Private Sub RellenaGrid()

        On Error GoTo Err_RellenaGrid

        Dim Ds As DataSet

        ' Only the date parts of the pickers are passed, as yyyy/MM/dd text.
        Ds = NOM_SP_Pagos_Nomina_Microsip(Format(DpFechaIniConsulta.Value, "yyyy/MM/dd"), Format(DpFechaFinConsulta.Value, "yyyy/MM/dd"))
        Grid.DataSource = Ds.Tables(0)
        Exit Sub
Err_RellenaGrid:
        ' Restores the normal cursor in case a caller had set a wait cursor.
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGrid )")
    End Sub
    Private Sub DpFechaIniConsulta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DpFechaIniConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            ' PageDown moves the date by +1 and PageUp by -1 through Funcion_Incrementa_fecha; the
            ' day/month/year text is turned back into a date under the current culture.
            DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub
    Private Sub DpFechaFinConsulta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DpFechaFinConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            DpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            DpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub
    ''' <summary>
    ''' Public entry that reloads branches through the overload taking the company and user group,
    ''' then selects the first branch and bank again.
    ''' </summary>
    Public Sub reset()
        pubRellenarCboSucursales(CmbId_SucursalConsulta, Trim(Glb_Id_Empresa), {Glb_GrupoUsuario, True, "'Sucursal','Coorporativo'"})
        If CmbId_SucursalConsulta.Items.Count >= 1 Then CmbId_SucursalConsulta.SelectedIndex = 0

        CboBancoConsulta.SelectedIndex = 0
    End Sub
    Private Sub CmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        iAccionNomina = 1
        ResetTab(1)
    End Sub
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegresar.Click
        ResetTab(0)
    End Sub
    Sub ResetTab(ByVal iOpt As Integer)
        ' The focus leaves the pages first: Mono fails moving it out of a page being detached.
        SSTAB.Focus()
        If iOpt = 0 Then
            Tab2.Parent = Nothing
            Tab1.Parent = SSTAB
        Else
            Tab1.Parent = Nothing
            Tab2.Parent = SSTAB
        End If
    End Sub
    Private Sub CmdActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdActualizar.Click
        frmSincronizaMicrosip.ShowDialog()
    End Sub
    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim dsDatos As DataSet
        Dim iNomina As Integer = 0
        Dim dFechaPago As DateTime
        Dim sTipoNom As String = ""
        Dim iNoEmp As Integer = 0
        Dim iNoDias As Integer = 0
        Dim iImporteTotal As Decimal = 0

        ' Only the COL_NOMINA_ID column opens the detail; the name test ignores case and
        ' surrounding spaces.
        If Grid.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COL_NOMINA_ID" AndAlso Grid.CurrentCell IsNot Nothing AndAlso Grid.CurrentCell.RowIndex < Grid.Rows.Count AndAlso Grid.Rows.Count >= 1 Then
            If Grid.Rows.Count < 1 Then
                MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
                Exit Sub
            End If

            ' Cell values pass through text and are converted implicitly to Integer, Date and
            ' Decimal, so a cell that cannot be parsed raises an error here.
            iNomina = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("COL_NOMINA_ID").Value.ToString
            dFechaPago = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("COL_FECHA_PAGO").Value.ToString
            iNoEmp = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("COL_NEMPLEADOS").Value.ToString
            iNoDias = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("COL_DIAS_PERIODO").Value.ToString
            sTipoNom = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("COL_TIPO_NOM").Value.ToString
            iImporteTotal = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("COL_IMPORTE").Value.ToString

            TxtNomina.Text = iNomina
            txtFechaPago.Text = Format(dFechaPago, "dd/MM/yyy")
            txtDias.Text = iNoDias
            ' Type "N" shows NORMAL; any other value shows EXTRAORDINARIA.
            txtTipoNomina.Text = IIf(sTipoNom = "N", "NORMAL", "EXTRAORDINARIA")
            txtNumEmpleados.Text = iNoEmp
            ' Shows the total as currency with two decimals in the current culture, e.g. 1234.5
            ' becomes 1,234.50 with the culture's symbol.
            txtImporte.Text = FormatCurrency(iImporteTotal, 2)

            ' The detail is loaded by payment id before switching, so the detail page opens
            ' already filled.
            dsDatos = NOM_SP_Pagos_Nomina_Microsip_det(iNomina)
            GridDet.DataSource = dsDatos.Tables(0)

            ResetTab(1)

        End If
    End Sub

End Class
