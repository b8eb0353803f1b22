' Builds a monthly attendance report. On load it fills lbSucursal, lbDeptos and lbPuestos from one
' filter query, selects every item and sets the date range to the current month so far. Refresh
' turns the selected descriptions into five-column tables and passes them, with the dates and a
' name filter, to a stored procedure through _consultasGenerales. The result is bound to Grid, and
' the earlier scroll position and row are kept where they still fit. Double-clicking a row opens a
' modal detail form for that row's employee using the same filters, and the export button sends
' Grid to Excel.
Imports Utilidades
Imports Utilidades.Data.DataBaseHelper

Public Class frmReporteMensualAsistencias
    ''' <summary>
    ''' These are selection tables with one VAL string column, rebuilt by InicializaTabla on load;
    ''' dtDeptos is also the argument each Carga method hands to the filter query.
    ''' </summary>
    Private dtSucursales As DataTable = Nothing
    Private dtDeptos As DataTable = Nothing
    Private dtPuestos As DataTable = Nothing
    Private rowTemp As DataRow
    Private miBackWorker As New miBackWorker
    Private _consultasGenerales As New consultasGlobales

    Private Sub frmReporteMensualAsistencias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'SET FORM TO DOUBLE BUFFERED
        Me.DoubleBuffered = True
        ' ByRef lets InicializaTabla replace the field itself with the new table rather than a
        ' local copy of the reference.
        InicializaTabla(dtSucursales)
        InicializaTabla(dtDeptos)
        InicializaTabla(dtPuestos)

        lbDeptos.SelectedItems.Clear()
        ' Each Carga call runs utils_SPR_NominaFiltros again and keeps one table of its result
        ' set: index 0 for lbSucursal, 1 for lbDeptos and 3 for lbPuestos.
        CargaSucursales()
        CargaDeptos()
        CargaPuestos()

        ' This runs after the lists are bound, so when a check state actually changes, its
        ' CheckedChanged handler selects every loaded item; with nothing selected the filter
        ' tables sent on refresh would have no rows.
        ChkSucursales.Checked = True
        ChkDeptos.Checked = True
        ChkPuestos.Checked = True

        ' The default range runs from day 1 of the current month through now, for example the 1st
        ' to the 17th when opened on the 17th; only the Date part is sent later.
        DpFechaIniConsulta.Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, 1)
        DpFechaFinConsulta.Value = DateTime.Now
    End Sub

    ''' <summary>
    ''' Inicializa Datatable de seleccion
    ''' </summary>
    ''' <param name="dt"></param>
    Private Sub InicializaTabla(ByRef dt As DataTable)
        dt = Nothing
        dt = New DataTable
        dt.Columns.Add("VAL", GetType(String))
    End Sub

    Private Sub CargaSucursales()
        BindListBox(lbSucursal, Conexiones.utils_SPR_NominaFiltros(dtDeptos).Tables(0))
    End Sub

    Private Sub CargaDeptos()
        BindListBox(lbDeptos, Conexiones.utils_SPR_NominaFiltros(dtDeptos).Tables(1))
    End Sub

    Private Sub CargaPuestos()
        BindListBox(lbPuestos, Conexiones.utils_SPR_NominaFiltros(dtDeptos).Tables(3))
    End Sub

    ''' <summary>
    ''' Establece las opciones de llenado de los controles tipo Listbox
    ''' </summary>
    ''' <param name="lb"></param>
    ''' <param name="dt"></param>
    Private Sub BindListBox(ByRef lb As ListBox, ByRef dt As DataTable)
        ' Resetting to Nothing drops the previous binding before the new table is attached; the
        ' table must have id and descripcion columns, or setting the members fails.
        lb.DataSource = Nothing
        lb.DataSource = dt
        lb.ValueMember = "id"
        lb.DisplayMember = "descripcion"
    End Sub

    ''' <summary>
    ''' Selecciona elementos dentro de una lista
    ''' </summary>
    ''' <param name="lista"></param>
    ''' <param name="seleccion"></param>
    Private Sub SeleccionarTodo(ByRef lista As ListBox, seleccion As Boolean)
        ' Count - 1 makes the loop run zero times on an empty list.
        Dim limiteLista = lista.Items.Count - 1
        For i = 0 To limiteLista
            lista.SetSelected(i, seleccion)
        Next
    End Sub

    ''' <summary>
    ''' Appends one row per selected item, storing its trimmed id in VAL, so dt needs the VAL column
    ''' InicializaTabla creates; existing rows are not removed, so repeated calls accumulate
    ''' duplicates.
    ''' </summary>
    Private Sub InfoATabla(ByRef lb As ListBox, ByRef dt As DataTable)
        Dim rowTemp As DataRow = Nothing
        Dim sTemp As String = String.Empty
        For Each r As DataRowView In lb.SelectedItems
            rowTemp = dt.NewRow
            sTemp = Trim(r.Item("id"))
            rowTemp.Item("VAL") = sTemp
            dt.Rows.Add(rowTemp)
        Next
    End Sub

    Private Sub BtnExportarAExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExportarAExcel.Click
        ' Only a Yes answer exports; the wait cursor is restored once the export call returns.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            _consultasGenerales.ExportarGridAExcelconColores(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub


    Private Sub ChkSucursales_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSucursales.CheckedChanged
        SeleccionarTodo(lbSucursal, ChkSucursales.Checked)
    End Sub


    Private Sub ChkDeptos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDeptos.CheckedChanged
        SeleccionarTodo(lbDeptos, ChkDeptos.Checked)
    End Sub

    Private Sub ChkPuestos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPuestos.CheckedChanged
        SeleccionarTodo(lbPuestos, ChkPuestos.Checked)
    End Sub


    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        ' The modal is shown before any work and closed at the end of the method, or early when
        ' the procedure reports an error.
        Me.miBackWorker.IniciarModal(2)

        Try
            ' The current row and the first visible row are captured before the grid is cleared,
            ' so they can be reapplied by index to the new data.
            Dim posicionFilaAnterior As Integer = -1
            If Grid.CurrentRow IsNot Nothing Then
                posicionFilaAnterior = Grid.CurrentRow.Index
            End If
            Dim firstDisplayedRow As Integer = Grid.FirstDisplayedScrollingRowIndex
            Grid.DataSource = Nothing
            Grid.Rows.Clear()
            Grid.Columns.Clear()

            ' Each filter is a five-column table with one row per selected item, the item's
            ' descripcion in Campo1 and the rest blank; descriptions, not ids, are sent. For
            ' example, two selected branches give two rows.
            Dim dtSucursalesR As New DataTable
            dtSucursalesR.Columns.Add("Campo1")
            dtSucursalesR.Columns.Add("Campo2")
            dtSucursalesR.Columns.Add("Campo3")
            dtSucursalesR.Columns.Add("Campo4")
            dtSucursalesR.Columns.Add("Campo5")

            For i = 0 To lbSucursal.SelectedItems.Count - 1

                Dim valor As String = lbSucursal.SelectedItems(i)("descripcion")
                dtSucursalesR.Rows.Add(valor, "", "", "", "")

            Next
            Dim dtDepartamentosR As New DataTable()
            dtDepartamentosR.Columns.Add("Campo1")
            dtDepartamentosR.Columns.Add("Campo2")
            dtDepartamentosR.Columns.Add("Campo3")
            dtDepartamentosR.Columns.Add("Campo4")
            dtDepartamentosR.Columns.Add("Campo5")

            For i = 0 To lbDeptos.SelectedItems.Count - 1

                Dim valor As String = lbDeptos.SelectedItems(i)("descripcion")
                dtDepartamentosR.Rows.Add(valor, "", "", "", "")

            Next
            Dim dtPuestoR As New DataTable()
            dtPuestoR.Columns.Add("Campo1")
            dtPuestoR.Columns.Add("Campo2")
            dtPuestoR.Columns.Add("Campo3")
            dtPuestoR.Columns.Add("Campo4")
            dtPuestoR.Columns.Add("Campo5")


            For i = 0 To lbPuestos.SelectedItems.Count - 1

                Dim valor As String = lbPuestos.SelectedItems(i)("descripcion")
                dtPuestoR.Rows.Add(valor, "", "", "", "")

            Next


            ' nameProcedure names the procedure and the other keys are its parameters; @iError and
            ' @msg start at 0 and empty.
            Dim parametrosDT = New Dictionary(Of String, Object) From {
                {"nameProcedure", "rh.Reporte_Asistencias_Mensual"},
                                                         {"@Sucursales", dtSucursalesR},
                                                         {"@Deptos", dtDepartamentosR},
                                                         {"@Puestos", dtPuestoR},
                {"@FechaInicio", DpFechaIniConsulta.Value.Date},
                {"@FechaFin", DpFechaFinConsulta.Value.Date},
                                                            {"@Nombre", Trim(TxtFiltroEmpleado.Text)},
                                                            {"@iError", 0},
                                                            {"@msg", ""}
                                                        }

            Dim result As (dt As DataTable, iResult As Integer, msg As String) = _consultasGenerales.GetConsultaSP(parametrosDT)
            Dim dt As DataTable = result.dt
            Dim iResult As Integer = result.iResult
            Dim msg As String = result.msg

            ' A nonzero code closes the modal, shows msg and returns before the CancelarModal at
            ' the end, leaving the grid cleared.
            If iResult <> 0 Then
                Me.miBackWorker.CancelarModal()
                MsgBox("Error: " & msg, vbCritical)
                Return
            End If


            ' A missing result, or one with no rows or columns, leaves the grid empty without any
            ' message.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Columns.Count > 0 Then
                Grid.DataSource = dt


                ' Saved positions are restored only if they still exist: with 10 new rows, a saved
                ' row 12 is skipped, while a saved row 5 is reselected and made current.
                If firstDisplayedRow >= 0 AndAlso firstDisplayedRow < Grid.Rows.Count Then
                    Grid.FirstDisplayedScrollingRowIndex = firstDisplayedRow
                End If

                If posicionFilaAnterior >= 0 AndAlso posicionFilaAnterior < Grid.Rows.Count Then
                    Grid.Rows(posicionFilaAnterior).Selected = True
                    Grid.CurrentCell = Grid.Rows(posicionFilaAnterior).Cells(0)
                End If

            End If


        Catch ex As Exception
            ' Any exception is reported and then falls through to the CancelarModal below.
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description, vbCritical, "Error ( RellenaGrid )" & ex.Message)

        End Try
        Me.miBackWorker.CancelarModal()
    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' RowIndex -1 is the header row, which is ignored.
        If e.RowIndex >= 0 Then
            Dim empleado As String = ""

            ' Grid must have an Empleado column; a null cell leaves the employee as an empty
            ' string.
            Dim cellValue = Grid.Rows(e.RowIndex).Cells("Empleado").Value
            If cellValue IsNot Nothing Then
                empleado = cellValue.ToString()
            End If

            ' These filter tables are rebuilt from the current list selection and dates, which may
            ' differ from the ones used for the last refresh.
            Dim dtSucursalesR As New DataTable
            dtSucursalesR.Columns.Add("Campo1")
            dtSucursalesR.Columns.Add("Campo2")
            dtSucursalesR.Columns.Add("Campo3")
            dtSucursalesR.Columns.Add("Campo4")
            dtSucursalesR.Columns.Add("Campo5")

            For i = 0 To lbSucursal.SelectedItems.Count - 1

                Dim valor As String = lbSucursal.SelectedItems(i)("descripcion")
                dtSucursalesR.Rows.Add(valor, "", "", "", "")

            Next
            Dim dtDepartamentosR As New DataTable()
            dtDepartamentosR.Columns.Add("Campo1")
            dtDepartamentosR.Columns.Add("Campo2")
            dtDepartamentosR.Columns.Add("Campo3")
            dtDepartamentosR.Columns.Add("Campo4")
            dtDepartamentosR.Columns.Add("Campo5")

            For i = 0 To lbDeptos.SelectedItems.Count - 1

                Dim valor As String = lbDeptos.SelectedItems(i)("descripcion")
                dtDepartamentosR.Rows.Add(valor, "", "", "", "")

            Next
            Dim dtPuestoR As New DataTable()
            dtPuestoR.Columns.Add("Campo1")
            dtPuestoR.Columns.Add("Campo2")
            dtPuestoR.Columns.Add("Campo3")
            dtPuestoR.Columns.Add("Campo4")
            dtPuestoR.Columns.Add("Campo5")


            For i = 0 To lbPuestos.SelectedItems.Count - 1

                Dim valor As String = lbPuestos.SelectedItems(i)("descripcion")
                dtPuestoR.Rows.Add(valor, "", "", "", "")

            Next

            Dim ListaAsistenciasMensualXEmp As New FrmModalAsistenciasxUsuario
            ListaAsistenciasMensualXEmp.FechaI = DpFechaIniConsulta.Value.Date
            ListaAsistenciasMensualXEmp.FechaF = DpFechaFinConsulta.Value.Date
            ListaAsistenciasMensualXEmp.Empleado = empleado
            ListaAsistenciasMensualXEmp.DTSucursalesR = dtSucursalesR
            ListaAsistenciasMensualXEmp.DTDepartamentoR = dtDepartamentosR
            ListaAsistenciasMensualXEmp.DTPuestoR = dtPuestoR

            ' ShowDialog blocks until the form closes, and Dispose then releases it.
            ListaAsistenciasMensualXEmp.ShowDialog()
            ListaAsistenciasMensualXEmp.Dispose()

        End If

    End Sub

End Class
