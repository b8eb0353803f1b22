Public Class FrmCapacitacionesAsesores

    Private dtVtsRegiones As DataTable = Nothing
    Private dtVtsZonas As DataTable = Nothing
    Private dtVtsSucursales As DataTable = Nothing
    Private dtVtsEmpleados As DataTable = Nothing
    ''' <summary>
    ''' True while a list handler is updating ChkRegiones or ChkZonas, so their CheckedChanged
    ''' handlers exit at once.
    ''' </summary>
    Private aminlb As Boolean = False
    Dim consultaGenerica As New consultaGeneralGastos
    ''' <summary>
    ''' Holds rows of advisor id, training id and state that are sent with every procedure call;
    ''' Aplicar fills it, and the other calls leave it with a single 0,0,0 row.
    ''' </summary>
    Dim Asignaciones As New DataTable


    Private Sub btnCapacitaciones_Click(sender As Object, e As EventArgs) Handles btnCapacitaciones.Click
        Dim frm As New FrmListadoCapac
        frm.ShowDialog()
    End Sub

    Private Sub FrmCapacitacionesAsesores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            dtVtsRegiones = New DataTable("dtVtsRegiones")
            ' Each table needs a "valor" column, because ValoresSelecciones writes to it.
            CrearDtTempString(dtVtsRegiones)
            dtVtsZonas = New DataTable("dtVtsZonas")
            CrearDtTempString(dtVtsZonas)
            dtVtsSucursales = New DataTable("dtVtsSucursales")
            CrearDtTempString(dtVtsSucursales)
            dtVtsEmpleados = New DataTable("dtVtsEmpleados")
            CrearDtTempString(dtVtsEmpleados)

            'Sentencias para que cargue las regiones
            Conexiones.RellenarListaRegiones(lbRegion, Nothing)

            seleccionarTodo(lbRegion)
            seleccionarTodo(lbZonas)
            ' CargarFechas and EstructuraCapacitaciones must run before ConsultaVendedores, which
            ' reads the year combo and adds three-value rows to Asignaciones.
            CargarFechas()
            EstructuraCapacitaciones()
            ConsultaVendedores()
        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message & vbCrLf & "Inner: " & If(ex.InnerException?.Message, "Sin inner"))
        End Try
    End Sub

    Private Sub CargarFechas()
        Dim año As Integer = Year(Date.Now)
        Dim mes As Integer = Month(Date.Now) - 1
        ' Lists each year from 2023 through the current one, so in 2025 the items are "2023",
        ' "2024" and "2025".
        For i = 2023 To año
            cmb_Ejercicio_Obj.Items.Add(i.ToString)
        Next
        ' Selects the month before the current one. In March, mes is 2 and index 1 is "Febrero".
        ' In January the previous month is December of the year before.
        cmb_Perido_Obj.SelectedIndex = If(mes = 0, 11, mes - 1)
        cmb_Ejercicio_Obj.Text = If(mes = 0, año - 1, año).ToString
    End Sub

    Private Sub lbRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbRegion.SelectedIndexChanged
        ' Stops the checkbox assignments below from running their handlers' select-all or clear
        ' logic.
        aminlb = True
        ' Starts unchecked and is checked again only when every region is selected.
        ChkRegiones.Checked = False

        If lbRegion.SelectedItems.Count = 0 Then
            ChkRegiones.Checked = False
        End If

        If lbRegion.Items.Count = lbRegion.SelectedItems.Count Then
            ChkRegiones.Checked = True
        End If

        ' All three filter tables are rebuilt, because a region change invalidates the zones and
        ' branches picked before.
        dtVtsRegiones.Rows.Clear()
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()

        ValoresSelecciones(dtVtsRegiones, lbRegion, 0, 2)

        'Sentencia para que cargen las zonas
        Conexiones.RellenarListaZonas(lbZonas, dtVtsRegiones, Nothing)
        ' Zones are read after the refill, so only zones still selected in the new list are kept.
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)

        aminlb = False
        ' The flag is already off here, so if ChkZonas was checked its handler runs and clears the
        ' zone selection.
        ChkZonas.Checked = False
    End Sub

    ''' <summary>
    ''' Adds one row to dt per selected item and returns True if at least one item was selected.
    ''' When opt is 0 and nLen is above 0, only the leading run of digits is kept, so "12 - Norte"
    ''' stores "12" while "Norte", which has no leading digits, is stored whole. nLen's size is not
    ''' used, only whether it is positive. For any other opt, an empty row is added.
    ''' </summary>
    Private Function ValoresSelecciones(dt As DataTable, lista As ListBox, opt As Integer, Optional nLen As Integer = 0) As Boolean
        Dim hayDatos As Boolean = False
        ' Each selected item is cast to String.
        For Each valor As String In lista.SelectedItems
            Dim nFilaR As DataRow = dt.NewRow()
            If opt = 0 Then


                If nLen > 0 Then
                    Dim soloNumeros As String = ""
                    For j = 0 To valor.Length - 1
                        If Not Char.IsDigit(valor.Chars(j)) Then Exit For
                        soloNumeros &= valor.Chars(j)
                    Next
                    If soloNumeros.Length > 0 Then
                        nFilaR("valor") = soloNumeros
                    Else
                        nFilaR("valor") = valor
                    End If
                Else
                    nFilaR("valor") = valor
                End If

            End If
            dt.Rows.Add(nFilaR)
            hayDatos = True
        Next
        Return hayDatos
    End Function

    Private Sub ChkRegiones_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRegiones.CheckedChanged
        If aminlb Then Exit Sub
        ' Runs only for a user click: checking selects every region, and unchecking clears them.
        ' Either way, the region list handler then rebuilds the filters.
        If ChkRegiones.Checked Then
            seleccionarTodo(lbRegion)
        Else
            lbRegion.ClearSelected()
        End If
        ChkZonas.Checked = False
    End Sub

    Private Sub ChkZonas_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZonas.CheckedChanged
        If aminlb Then Exit Sub
        If ChkZonas.Checked Then
            seleccionarTodo(lbZonas)
        Else
            lbZonas.ClearSelected()
        End If
    End Sub

    Private Sub ChkSucursales_CheckedChanged(sender As Object, e As EventArgs)
        If aminlb Then Exit Sub

    End Sub

    ''' <summary>
    ''' Works like the region handler but rebuilds only the zone table, leaving the region table as
    ''' it is.
    ''' </summary>
    Private Sub lbZonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbZonas.SelectedIndexChanged
        aminlb = True
        ChkZonas.Checked = False
        If lbZonas.SelectedItems.Count = 0 Then
            ChkZonas.Checked = False
        End If

        If lbZonas.Items.Count = lbZonas.SelectedItems.Count Then
            ChkZonas.Checked = True
        End If

        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()

        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)

        aminlb = False
    End Sub
    
    ''' <summary>
    ''' Called once from Load; a second call would fail because the columns already exist.
    ''' </summary>
    Public Sub EstructuraCapacitaciones()
        Asignaciones.Columns.Add("Id_Asesor", GetType(Integer))
        Asignaciones.Columns.Add("Id_Capacitacion", GetType(Integer))
        Asignaciones.Columns.Add("Completado", GetType(Integer))
    End Sub

    Public Sub ConsultaVendedores()
        ' An empty period becomes the current month number as text before NumMes converts it.
        If cmb_Perido_Obj.Text.Length <= 0 Then cmb_Perido_Obj.Text = Date.Now.Month

        ' Throws if the year combo does not hold an integer; Load catches that and shows a
        ' message.
        Dim nEjercicio As Integer = CType(cmb_Ejercicio_Obj.Text, Integer)

        Dim nMes As Integer = NumMes(UCase(cmb_Perido_Obj.Text))

        ' Makes sure Asignaciones is never sent empty for the listing call.
        If Asignaciones.Rows.Count = 0 Then
            Asignaciones.Rows.Add(0, 0, 0)
        End If

        Dim values As New Dictionary(Of String, Object) From {
            {"nameProcedure", "com.ABC_ListadoCapacitaciones_Vendedores"},
            {"@Opc", 1},
            {"@IdEmpleado", 0},
            {"@Zonas", dtVtsZonas},
            {"@Asignaciones", Asignaciones},
            {"@Ejercicio", nEjercicio},
            {"@Mes", nMes}
        }
        Dim dtCon As DataTable = consultaGenerica.GetConsultaSP(values)

        ' DataSource is cleared first, because Rows.Clear throws on a data-bound DataGridView.
        dgv_asesores.DataSource = Nothing
        dgv_asesores.Rows.Clear()
        dgv_asesores.DataSource = dtCon
    End Sub


    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        ConsultaVendedores()
    End Sub


    ''' <summary>
    ''' Despite its name, this runs on a single cell click. Aplicar also calls it directly with
    ''' Nothing arguments, which is fine because neither argument is read.
    ''' </summary>
    Private Sub dgv_asesores_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_asesores.CellClick
        If dgv_asesores.SelectedRows.Count > 0 Then
            ' The first cell of the advisor row is taken as the advisor id.
            Dim dato = dgv_asesores.SelectedRows(0).Cells(0).Value
            Dim num As Integer
            ' Old assignments are dropped, so this call sends only the 0,0,0 row.
            Asignaciones.Rows.Clear()

            ' Intenta convertir el valor a un número
            If Integer.TryParse(Convert.ToString(dato), num) Then
                If cmb_Perido_Obj.Text.Length <= 0 Then cmb_Perido_Obj.Text = Date.Now.Month

                Dim nEjercicio As Integer = CType(cmb_Ejercicio_Obj.Text, Integer)

                Dim nMes As Integer = NumMes(UCase(cmb_Perido_Obj.Text))

                If Asignaciones.Rows.Count = 0 Then
                    Asignaciones.Rows.Add(0, 0, 0)
                End If
                Dim values As New Dictionary(Of String, Object) From {
                    {"nameProcedure", "com.ABC_ListadoCapacitaciones_Vendedores"},
                    {"@Opc", 2},
                    {"@IdEmpleado", num},
                    {"@Zonas", dtVtsZonas},
                    {"@Asignaciones", Asignaciones},
                    {"@Ejercicio", nEjercicio},
                    {"@Mes", nMes}
                }

                Dim dtCon As DataTable = consultaGenerica.GetConsultaSP(values)
                ' The columns are made writable so the user can change the state cells before
                ' Aplicar reads them.
                For Each column As DataColumn In dtCon.Columns
                    column.ReadOnly = False
                Next

                dgvCapacitaciones.DataSource = Nothing
                dgvCapacitaciones.Rows.Clear()
                ' With auto-generation off, data shows only in the grid's predefined columns.
                dgvCapacitaciones.AutoGenerateColumns = False
                dgvCapacitaciones.DataSource = dtCon
            Else
                MessageBox.Show("El registro seleccionado no contiene un número válido en la primera columna.")
            End If
        Else
            MessageBox.Show("No hay un registro seleccionado.")
        End If
    End Sub

    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        ' Needs a selected advisor and a selected training row, though every training row is read
        ' below.
        If dgv_asesores.SelectedRows.Count > 0 AndAlso dgvCapacitaciones.SelectedRows.Count > 0 Then
            Dim dato = dgv_asesores.SelectedRows(0).Cells(0).Value
            Dim num As Integer
            Asignaciones.Rows.Clear()

            ' Intenta convertir el valor a un número
            If Integer.TryParse(Convert.ToString(dato), num) Then
                If cmb_Perido_Obj.Text.Length <= 0 Then cmb_Perido_Obj.Text = Date.Now.Month

                Dim nEjercicio As Integer = CType(cmb_Ejercicio_Obj.Text, Integer)

                Dim nMes As Integer = NumMes(UCase(cmb_Perido_Obj.Text))

                ' Cells 2 and 3 are read as the pending and taken flags, and a null or DBNull cell
                ' counts as 0.
                For Each row As DataGridViewRow In dgvCapacitaciones.Rows
                    Dim pendiente As Integer = 0
                    Dim tomada As Integer = 0

                    ' Verificar que las celdas no estén vacías o con valor null
                    If row.Cells(2).Value IsNot Nothing AndAlso Not IsDBNull(row.Cells(2).Value) Then
                        pendiente = If(CBool(row.Cells(2).Value), 1, 0)
                    End If

                    If row.Cells(3).Value IsNot Nothing AndAlso Not IsDBNull(row.Cells(3).Value) Then
                        tomada = If(CBool(row.Cells(3).Value), 1, 0)
                    End If

                    Dim estado As Integer = 0

                    ' Determinar el estado: 1 si Tomada = 1, 2 si Tomada = 0 y Pendiente = 1
                    If pendiente = 1 Then
                        estado = 1
                    ElseIf tomada = 1 Then
                        estado = 2
                    End If

                    ' Si el estado es 1 o 2, agregar a Asignaciones
                    If estado = 1 OrElse estado = 2 Then
                        ' Cell 0 of the training row is used as the training id.
                        Dim idCapacitacion As Integer = CType(row.Cells(0).Value.ToString(), Integer)
                        Asignaciones.Rows.Add(num, idCapacitacion, estado)
                    End If
                Next
                ' No placeholder is added here, so if no row is marked, Asignaciones is sent with
                ' no rows.
                Dim values As New Dictionary(Of String, Object) From {
                    {"nameProcedure", "com.ABC_ListadoCapacitaciones_Vendedores"},
                    {"@Opc", 3},
                    {"@IdEmpleado", num},
                    {"@Zonas", dtVtsZonas},
                    {"@Asignaciones", Asignaciones},
                    {"@Ejercicio", nEjercicio},
                    {"@Mes", nMes}
                }

                Dim dtCon As DataTable = consultaGenerica.GetConsultaSP(values)

                MsgBox("Capacitaciones actualizadas.")
                ' Reloads the training grid for the same advisor, which also resets Asignaciones
                ' to the single placeholder row.
                dgv_asesores_CellDoubleClick(Nothing, Nothing)
            Else
                MessageBox.Show("El registro seleccionado no contiene un número válido en la primera columna.")
            End If
        Else
            MessageBox.Show("No hay un registro seleccionado.")
        End If
    End Sub
End Class
