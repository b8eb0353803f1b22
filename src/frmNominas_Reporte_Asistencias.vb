' A Windows Forms screen that filters attendance records by the branches, departments and
' positions picked in three list boxes, plus a date range, a name filter and two radio options,
' and shows the rows returned by the stored procedure rh.ListarAsistencias_Completo. Load fills
' the three lists from utils_SPR_NominaFiltros and selects every item. RellenaGrid builds the
' procedure parameters from those selections, runs them through the shared _consultasGenerales
' object and binds the result, keeping the scroll position and the selected row. RowPrePaint
' colours each row from hidden Retardo code columns. A double-click opens an edit dialog for the
' row's clock times and then reloads the grid.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class frmNominas_Reporte_Asistencias
    Dim Sql As String
    Dim dtSucursales As DataTable = Nothing
    Dim dtDeptos As DataTable = Nothing
    Dim dtPuestos As DataTable = Nothing
    Dim rowTemp As DataRow
    ''' <summary>
    ''' Shows and hides the waiting modal around each grid reload, through IniciarModal and
    ''' CancelarModal.
    ''' </summary>
    Private miBackWorker As New miBackWorker
    ''' <summary>
    ''' Runs the stored procedure calls and the Excel export for this form.
    ''' </summary>
    Dim _consultasGenerales As New consultasGlobales
#Region "Funciones Iniciales"


    Private Sub frmNominas_Reporte_Asistencias_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.DoubleBuffered = True
        ' InicializaTabla takes its argument ByRef, so each field here is replaced by a new table
        ' with one String column named VAL.
        InicializaTabla(dtSucursales)
        InicializaTabla(dtDeptos)
        InicializaTabla(dtPuestos)

        lbDeptos.SelectedItems.Clear()

        DpFechaIniConsulta.Value = Date.Today
        DpFechaFinConsulta.Value = Date.Today

        CargaSucursales()
        CargaDeptos()
        CargaPuestos()

        ' Setting Checked raises CheckedChanged only when the value changes. Each handler then
        ' selects every item in its list, so the first refresh covers all branches, departments
        ' and positions.
        ChkSucursales.Checked = True
        ChkDeptos.Checked = True
        ChkPuestos.Checked = True
    End Sub

    Private Sub BindListBox(ByRef lb As ListBox, ByRef dt As DataTable)
        ' Clearing DataSource first drops the old binding before the new table is attached. The
        ' table must have "id" and "descripcion" columns for the members set below.
        lb.DataSource = Nothing

        lb.DataSource = dt
        lb.ValueMember = "id"
        lb.DisplayMember = "descripcion"
    End Sub

    Private Sub CargaSucursales()
        ' The same filter call feeds all three lists. Branches come from table 0, departments from
        ' table 1 and positions from table 3 of its result.
        Dim obj = utils_SPR_NominaFiltros(dtDeptos)
        BindListBox(lbSucursal, obj.Tables(0))
    End Sub

    Private Sub CargaDeptos()
        Dim obj = utils_SPR_NominaFiltros(dtDeptos)
        BindListBox(lbDeptos, obj.Tables(1))
    End Sub

    Private Sub CargaPuestos()
        Dim obj = utils_SPR_NominaFiltros(dtDeptos)
        BindListBox(lbPuestos, obj.Tables(3))
    End Sub

    Private Sub InicializaTabla(ByRef dt As DataTable)
        dt = Nothing
        dt = New DataTable
        dt.Columns.Add("VAL", GetType(String))
    End Sub

    ''' <summary>
    ''' Selects or clears every index one at a time, so the list's SelectionMode must allow several
    ''' selected items for all of them to stay selected.
    ''' </summary>
    Private Sub SeleccionarTodo(ByRef lista As ListBox, seleccion As Boolean)
        For i As Integer = 0 To lista.Items.Count - 1
            lista.SetSelected(i, seleccion)
        Next
    End Sub

    Private Sub InfoATabla(ByRef lb As ListBox, ByRef dt As DataTable)
        Dim rowTemp As DataRow = Nothing
        Dim valtemp As String = String.Empty
        'iteramos los elementos seleccionados y lo almacenamos en la tabla temporal
        For Each row As DataRowView In lb.SelectedItems
            rowTemp = dt.NewRow
            ' Reads the bound "id" column of the selected DataRowView and stores it trimmed in the
            ' VAL column.
            valtemp = Trim(row("id"))
            rowTemp("VAL") = valtemp
            dt.Rows.Add(rowTemp)
        Next
    End Sub


    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click

        RellenaGrid()

    End Sub

#End Region


    Private Sub RellenaGrid()
        ' The modal is closed on all three exits: the error branch, the catch path and the normal
        ' end.
        miBackWorker.IniciarModal(2)
        Try
            ' Stays -1 when the grid has no current row, and the restore step below then skips
            ' selection.
            Dim selectedRowIndex As Integer = -1
            If Grid.CurrentRow IsNot Nothing Then
                selectedRowIndex = Grid.CurrentRow.Index
            End If


            ' Guarda la posición de desplazamiento actual
            Dim scrollPosition As Integer = Grid.FirstDisplayedScrollingRowIndex


            ' The grid is emptied before the query, so a failed call or an empty result leaves it
            ' blank.
            Grid.DataSource = Nothing
            Grid.Rows.Clear()
            Grid.Columns.Clear()
            ' Each of the three tables gets one row per selected item, with the item's display
            ' text, not its id, in Campo1 and empty strings in the other four columns. Passing
            ' them as procedure parameters needs this five-column shape.
            Dim dt = New DataTable

            dt.Columns.Add("Campo1")
            dt.Columns.Add("Campo2")
            dt.Columns.Add("Campo3")
            dt.Columns.Add("Campo4")
            dt.Columns.Add("Campo5")

            For y As Integer = 0 To lbSucursal.SelectedItems.Count - 1
                Dim val1 As String = lbSucursal.SelectedItems(y)("descripcion")
                dt.Rows.Add(val1, "", "", "", "")
            Next
            Dim dt2 = New DataTable

            dt2.Columns.Add("Campo1")
            dt2.Columns.Add("Campo2")
            dt2.Columns.Add("Campo3")
            dt2.Columns.Add("Campo4")
            dt2.Columns.Add("Campo5")

            For y As Integer = 0 To lbDeptos.SelectedItems.Count - 1
                Dim val1 As String = lbDeptos.SelectedItems(y)("descripcion")
                dt2.Rows.Add(val1, "", "", "", "")
            Next

            Dim dt3 = New DataTable

            dt3.Columns.Add("Campo1")
            dt3.Columns.Add("Campo2")
            dt3.Columns.Add("Campo3")
            dt3.Columns.Add("Campo4")
            dt3.Columns.Add("Campo5")

            For y As Integer = 0 To lbPuestos.SelectedItems.Count - 1
                Dim val1 As String = lbPuestos.SelectedItems(y)("descripcion")

                dt3.Rows.Add(val1, "", "", "", "")
            Next

            ' nameProcedure names the procedure for GetConsultaSP. @iError and @msg start at 0 and
            ' empty, and their values come back as Item2 and Item3 of the result.
            Dim procParams As New Dictionary(Of String, Object) From {
                {"nameProcedure", "rh.ListarAsistencias_Completo"},
                {"@Sucursales", dt},
                {"@Deptos", dt2},
                {"@Puestos", dt3},
                {"@FechaInicio", DpFechaIniConsulta.Value.Date},
                {"@FechaFin", DpFechaFinConsulta.Value.Date},
                {"@Nombre", Trim(TxtFiltroEmpleado.Text)},
                {"@Retardos", IIf(rb_Retardos.Checked, 1, 0)},
                {"@Faltas", IIf(rb_faltas.Checked, 1, 0)},
                {"@iError", 0},
                {"@msg", ""}
           }

            Dim resultadoSP = _consultasGenerales.GetConsultaSP(procParams)
            Dim tb As DataTable = resultadoSP.Item1
            Dim resultado As Integer = resultadoSP.Item2
            Dim mensaje As String = resultadoSP.Item3

            ' Any non-zero code is treated as an error. Its message is shown and the modal is
            ' closed here, because Exit Sub skips the CancelarModal call at the end.
            If (resultado <> 0) Then
                MsgBox("Error: " & mensaje, vbCritical)
                miBackWorker.CancelarModal()
                Exit Sub
            End If

            If tb IsNot Nothing Then

                ' A result with no rows or no columns leaves the grid empty.
                If tb.Rows.Count > 0 AndAlso tb.Columns.Count > 0 Then

                    Grid.DataSource = tb
                    ' The result must contain these five columns. Grid.Columns returns Nothing for
                    ' a missing name, and the exception from setting Visible goes to the catch
                    ' below. The hidden Retardo columns still drive the row colours in
                    ' RowPrePaint, and FechaC is still read on double-click.
                    Grid.Columns("RetardoE").Visible = False
                    Grid.Columns("RetardoCS").Visible = False
                    Grid.Columns("RetardoCE").Visible = False
                    Grid.Columns("RetardoS").Visible = False
                    Grid.Columns("FechaC").Visible = False

                    ' Restaura la posición de desplazamiento
                    If scrollPosition >= 0 AndAlso scrollPosition < Grid.Rows.Count Then
                        Grid.FirstDisplayedScrollingRowIndex = scrollPosition
                    End If
                    ' Selects the same row index as before. If the rows come back in a different
                    ' order, this may be a different record.
                    If selectedRowIndex >= 0 AndAlso selectedRowIndex < Grid.Rows.Count Then
                        Grid.Rows(selectedRowIndex).Selected = True
                        Grid.CurrentCell = Grid.Rows(selectedRowIndex).Cells(0)
                    End If

                End If

            End If



        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGrid )" & ex.Message)

        End Try
        miBackWorker.CancelarModal()


    End Sub

#Region "Botones click"
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click

        Dim Result As Integer = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel")
        ' 6 is the Yes result of a Yes/No MsgBox.
        If (Result = 6) Then
            Me.Cursor = Cursors.WaitCursor
            _consultasGenerales.ExportarGridAExcelconColores(Grid)
            Me.Cursor = Cursors.Default
        End If


    End Sub

#End Region

#Region "Eventos Check"
    Private Sub ChkSucursales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSucursales.CheckedChanged
        SeleccionarTodo(lbSucursal, ChkSucursales.Checked)
    End Sub
    Private Sub ChkDeptos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDeptos.CheckedChanged
        SeleccionarTodo(lbDeptos, ChkDeptos.Checked)
    End Sub
    Private Sub ChkPuestos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPuestos.CheckedChanged
        SeleccionarTodo(lbPuestos, ChkPuestos.Checked)
    End Sub
#End Region


    Private Sub Grid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles Grid.RowPrePaint
        Dim row As DataGridViewRow = Grid.Rows(e.RowIndex)
        ' When all four Retardo codes are "2", cells 0 to 12 of the row turn LightCoral and no
        ' other colouring is done. The grid must have at least 13 columns for this loop.
        If HasRetardo2(row) Then
            For i As Integer = 0 To 12
                row.Cells(i).Style.BackColor = Color.LightCoral
            Next
            Return
        End If
        ' Only codes "1" (yellow) and "3" (light green) colour a cell. Any other code, including a
        ' single "2", keeps the default colour.
        Dim colorMapping As New Dictionary(Of String, Color) From {
            {"1", Color.Yellow},
            {"3", Color.LightGreen}
        }
        ' Each hidden code column colours the visible time column it pairs with. For example,
        ' RetardoE = "1" turns the Entrada cell yellow.
        ApplyCellColor(row, "RetardoE", "Entrada", colorMapping)
        ApplyCellColor(row, "RetardoCS", "Comida S", colorMapping)
        ApplyCellColor(row, "RetardoCE", "Comida E", colorMapping)
        ApplyCellColor(row, "RetardoS", "Salida", colorMapping)
    End Sub

    Private Function HasRetardo2(row As DataGridViewRow) As Boolean
        ' In VB, And binds tighter than AndAlso. Each ToString call is still reached only after a
        ' check that the same cell is not Nothing, and the result is True only when all four cells
        ' hold "2".
        Return row.Cells("RetardoE").Value IsNot Nothing AndAlso row.Cells("RetardoE").Value.ToString() = "2" And row.Cells("RetardoCS").Value IsNot Nothing AndAlso row.Cells("RetardoCS").Value.ToString() = "2" And row.Cells("RetardoCE").Value IsNot Nothing AndAlso row.Cells("RetardoCE").Value.ToString() = "2" And row.Cells("RetardoS").Value IsNot Nothing AndAlso row.Cells("RetardoS").Value.ToString() = "2"
    End Function

    Private Sub ApplyCellColor(row As DataGridViewRow, retardoColumn As String, columnName As String, colorMapping As Dictionary(Of String, Color))
        If row.Cells(retardoColumn).Value IsNot Nothing Then
            Dim retardoValue As String = row.Cells(retardoColumn).Value.ToString()

            If colorMapping.ContainsKey(retardoValue) Then
                Dim columnIndex As Integer = Grid.Columns(columnName).Index
                row.Cells(columnIndex).Style.BackColor = colorMapping(retardoValue)
            End If
        End If
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim zonaHoraria As New FrmModalZonasHorarias
        zonaHoraria.ShowDialog()
    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' The edit dialog opens only when ChecaPermisoDeUsuario grants ACTUALIZA_H_CHECADOR to the
        ' current user.
        If ChecaPermisoDeUsuario(Glb_Usuario, "ACTUALIZA_H_CHECADOR") Then


            Dim valE As DateTime
            Dim valCS As DateTime
            Dim valCE As DateTime
            Dim valS As DateTime
            ' Double-clicks on the header row give RowIndex -1 and are ignored.
            If e.RowIndex >= 0 Then
                Dim empleado1 As String = ""

                Dim xE As Object = Grid.Rows(e.RowIndex).Cells("Entrada").Value
                Dim xCS As Object = Grid.Rows(e.RowIndex).Cells("Comida S").Value
                Dim xCE As Object = Grid.Rows(e.RowIndex).Cells("Comida E").Value
                Dim xS As Object = Grid.Rows(e.RowIndex).Cells("Salida").Value
                Dim xFechaC As Object = Grid.Rows(e.RowIndex).Cells("FechaC").Value
                Dim empleado As Object = Grid.Rows(e.RowIndex).Cells("Empleado").Value
                ' If FechaC is missing or is not a date, fechaShift stays Date.MinValue, and every
                ' time below is placed on that day.
                Dim fechaShift As Date

                If empleado IsNot Nothing Then
                    empleado1 = empleado.ToString()
                End If


                If xFechaC IsNot Nothing AndAlso IsDate(xFechaC) Then
                    fechaShift = CDate(xFechaC)
                End If


                ' Parsear las variables de entrada a DateTime
                If xE Is Nothing OrElse Not DateTime.TryParse(xE.ToString(), valE) Then
                    ' Si xE es vacío o no se puede convertir, asignar un valor predeterminado
                    valE = New DateTime(fechaShift.Year, fechaShift.Month, fechaShift.Day, 0, 0, 0)
                Else
                    valE = New DateTime(fechaShift.Year, fechaShift.Month, fechaShift.Day, valE.Hour, valE.Minute, valE.Second)
                End If

                If xCS Is Nothing OrElse Not DateTime.TryParse(xCS.ToString(), valCS) Then
                    ' Si xCS es vacío o no se puede convertir, asignar un valor predeterminado
                    valCS = New DateTime(fechaShift.Year, fechaShift.Month, fechaShift.Day, 0, 0, 0)
                Else
                    valCS = New DateTime(fechaShift.Year, fechaShift.Month, fechaShift.Day, valCS.Hour, valCS.Minute, valCS.Second)
                End If

                If xCE Is Nothing OrElse Not DateTime.TryParse(xCE.ToString(), valCE) Then
                    ' Si xCE es vacío o no se puede convertir, asignar un valor predeterminado
                    valCE = New DateTime(fechaShift.Year, fechaShift.Month, fechaShift.Day, 0, 0, 0)
                Else
                    valCE = New DateTime(fechaShift.Year, fechaShift.Month, fechaShift.Day, valCE.Hour, valCE.Minute, valCE.Second)
                End If

                If xS Is Nothing OrElse Not DateTime.TryParse(xS.ToString(), valS) Then
                    ' Si xS es vacío o no se puede convertir, asignar un valor predeterminado
                    valS = New DateTime(fechaShift.Year, fechaShift.Month, fechaShift.Day, 0, 0, 0)
                Else
                    valS = New DateTime(fechaShift.Year, fechaShift.Month, fechaShift.Day, valS.Hour, valS.Minute, valS.Second)
                End If


                ' Crear el formulario modal y pasarle los datos
                Dim updateForm As New FrmModalUpdateChecadas()
                updateForm.HoraE = valE
                updateForm.HoraCS = valCS
                updateForm.HoraCE = valCE
                updateForm.HoraS = valS
                updateForm.Empleado = empleado1
                updateForm.ShowDialog()
                ' The grid reloads after the dialog closes, whatever the dialog returned.
                ' RellenaGrid restores the scroll position and the selected row.
                RellenaGrid()
            End If
        End If

    End Sub


End Class
