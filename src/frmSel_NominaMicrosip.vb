''' <summary>
''' Lets the user pick one payroll from the Microsip list and load it as the detail of the order in
''' TxtPedido. CargaNominas fetches the list into dtNominas and binds the grid through dvNominas.
''' AplicaFiltro narrows that view from the three combos and the search box, then recolours the rows
''' and refreshes the footer. MuestraSeleccion keeps CmdAceptar enabled only for a selected row not
''' yet loaded. CmdAceptar_Click checks again for duplicates and asks for confirmation before it
''' calls the load and closes the form.
''' </summary>
Public Class frmSel_NominaMicrosip

    ''' <summary>
    ''' Holds the full unfiltered list from the last load; the count label's total comes from it.
    ''' </summary>
    Private dtNominas As DataTable
    ''' <summary>
    ''' Filtered view over dtNominas that the grid is bound to; it stays Nothing until the first
    ''' load, and AplicaFiltro checks for that.
    ''' </summary>
    Private dvNominas As DataView

    Private Sub frmSel_NominaMicrosip_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo Err_Carga

        ' Filter values are read by SelectedIndex, so this item order must match the Select Case
        ' in AplicaFiltro: 0 adds YaCargada = 0, 1 adds YaCargada = 1, and 2 adds no filter.
        CboEstado.Items.AddRange(New Object() {"Disponibles", "Ya cargadas", "Todas"})
        CboEstado.SelectedIndex = 0

        ' Index 0 means no type filter; any other item's text is compared exactly with
        ' TipoDescripcion, so these strings must match the stored values.
        CboTipo.Items.AddRange(New Object() {"Todos los tipos", "Quincenal", "Extraordinaria", "Especial"})
        CboTipo.SelectedIndex = 0

        ' CargaNominas maps these indexes to months: 0 gives 6, 1 gives 12 and 2 passes 0.
        CboAntiguedad.Items.AddRange(New Object() {"Ultimos 6 meses", "Ultimos 12 meses", "Todo el historico"})
        CboAntiguedad.SelectedIndex = 0

        ' TxtPedido must already hold the order number when the form loads, or the label shows
        ' only the company.
        LblDestino.Text = "Empresa " & Trim(Glb_Id_Empresa) &
            IIf(Len(Trim(TxtPedido.Text)) > 0, "   ·   se cargara en la orden " & Trim(TxtPedido.Text), "")

        ArmaColumnas()

        CargaNominas()

        Exit Sub
Err_Carga:
        MsgBox(Err.Description, vbCritical, "Error ( Carga de la pantalla )")
    End Sub

    '''<summary>Define las columnas del grid con un estilo formal tipo tabla profesional.</summary>
    Private Sub ArmaColumnas()
        ' Columns are declared by hand, and each one's DataPropertyName ties it to a field of the
        ' returned table.
        Grid.Columns.Clear()
        Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Grid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(232, 237, 242)
        Grid.ColumnHeadersDefaultCellStyle.ForeColor = Color.FromArgb(51, 71, 91)
        Grid.ColumnHeadersDefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
        Grid.ColumnHeadersDefaultCellStyle.Padding = New Padding(6, 0, 6, 0)
        Grid.DefaultCellStyle.Font = New Font("Segoe UI", 9)
        Grid.DefaultCellStyle.SelectionBackColor = Color.FromArgb(214, 228, 240)
        Grid.DefaultCellStyle.SelectionForeColor = Color.FromArgb(20, 30, 45)
        Grid.DefaultCellStyle.Padding = New Padding(6, 0, 6, 0)
        Grid.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(250, 251, 252)
        Grid.GridColor = Color.FromArgb(232, 236, 241)

        Grid.Columns.Add(Col("Estado", "Estado", "Estado", 95))
        Grid.Columns.Add(Col("Fecha_Pago", "Fecha_Pago", "Fecha de pago", 105, "dd/MM/yyyy", DataGridViewContentAlignment.MiddleCenter))
        Grid.Columns.Add(Col("PeriodoTexto", "PeriodoTexto", "Periodo", 195))
        Grid.Columns.Add(Col("TipoDescripcion", "TipoDescripcion", "Tipo", 105))
        Grid.Columns.Add(Col("Empleados", "Empleados", "Empleados", 80, "N0", DataGridViewContentAlignment.MiddleRight))
        Grid.Columns.Add(Col("Percepciones", "Percepciones", "Percepciones", 115, "C2", DataGridViewContentAlignment.MiddleRight))
        Grid.Columns.Add(Col("Deducciones", "Deducciones", "Deducciones", 110, "C2", DataGridViewContentAlignment.MiddleRight))
        Grid.Columns.Add(Col("Neto", "Neto", "Neto a pagar", 120, "C2", DataGridViewContentAlignment.MiddleRight))
        Grid.Columns.Add(Col("OC", "OC", "Orden", 120))
        Grid.Columns.Add(Col("EstatusOC", "EstatusOC", "Estatus", 85))
        Grid.Columns.Add(Col("Nomina_Id", "Nomina_Id", "Id nomina", 80, "", DataGridViewContentAlignment.MiddleCenter))

        ' The net amount is the only column drawn in bold.
        Grid.Columns("Neto").DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Builds a read-only, sortable text column; under Fill mode, ancho becomes a relative
    ''' FillWeight rather than pixels, so Neto at 120 gets 1.5 times the share of Empleados at 80,
    ''' never narrower than 60 px.
    ''' </summary>
    Private Function Col(ByVal nombre As String, ByVal campo As String, ByVal titulo As String, ByVal ancho As Integer, Optional ByVal formato As String = "", Optional ByVal alineacion As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft) As DataGridViewTextBoxColumn
        Dim c As New DataGridViewTextBoxColumn
        c.Name = nombre
        c.DataPropertyName = campo
        c.HeaderText = titulo
        c.FillWeight = ancho
        c.MinimumWidth = 60
        c.ReadOnly = True
        c.SortMode = DataGridViewColumnSortMode.Automatic
        ' An empty formato keeps the cell's default formatting.
        If Len(formato) > 0 Then c.DefaultCellStyle.Format = formato
        c.DefaultCellStyle.Alignment = alineacion
        Return c
    End Function

    '''<summary>Carga la lista de nóminas de Microsip segun la antigüedad elegida.</summary>
    Private Sub CargaNominas()
        On Error GoTo Err_Carga
        ' The error handler below also restores the cursor, so a failed query doesn't leave the
        ' wait cursor showing.
        Me.Cursor = Cursors.WaitCursor

        Dim meses_historia As Integer = 6
        Select Case CboAntiguedad.SelectedIndex
            Case 1 : meses_historia = 12
            Case 2 : meses_historia = 0
        End Select

        dtNominas = Erp_Prorrateo.NOM_SP_ListaNominasMicrosip(False, meses_historia)
        ' Each load builds a new view and rebinds the grid, so any earlier RowFilter is lost;
        ' AplicaFiltro must run afterwards to apply the current filters again.
        dvNominas = New DataView(dtNominas)
        Grid.DataSource = dvNominas

        AplicaFiltro()

        Me.Cursor = Cursors.Default
        Exit Sub
Err_Carga:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, vbCritical, "Error ( CargaNominas )")
    End Sub

    '''<summary>Aplica el filtro con los combos y el buscador sobre la vista de datos.</summary>
    Private Sub AplicaFiltro()
        If dvNominas Is Nothing Then Exit Sub

        ' Conditions are joined with AND; with none, the joined string is empty and every row is
        ' shown.
        Dim filtros As New List(Of String)

        Select Case CboEstado.SelectedIndex
            Case 0 : filtros.Add("YaCargada = 0")
            Case 1 : filtros.Add("YaCargada = 1")
        End Select

        If CboTipo.SelectedIndex > 0 Then
            filtros.Add("TipoDescripcion = '" & CboTipo.Text.Replace("'", "''") & "'")
        End If

        ' Escapes the search text for DataView expressions: quotes are doubled, and [, % and * are
        ' bracketed so LIKE treats them as literal characters. For example, typing 10% yields LIKE
        ' '%10[%]%'.
        Dim texto As String = Trim(TxtBuscar.Text).Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]")
        If Len(texto) > 0 Then
            ' Numeric columns are converted to strings so they can be matched as substrings;
            ' searching 45 matches id 1450 or a net amount of 4500.
            filtros.Add("(CONVERT(Nomina_Id, 'System.String') LIKE '%" & texto & "%' OR " &
                        "PeriodoTexto LIKE '%" & texto & "%' OR " &
                        "TipoDescripcion LIKE '%" & texto & "%' OR " &
                        "OC LIKE '%" & texto & "%' OR " &
                        "UsuarioOC LIKE '%" & texto & "%' OR " &
                        "CONVERT(Neto, 'System.String') LIKE '%" & texto & "%')")
        End If

        Try
            dvNominas.RowFilter = String.Join(" AND ", filtros.ToArray())
        Catch ex As Exception
            ' If the expression is rejected, the filter is cleared and all rows are shown instead
            ' of an error.
            dvNominas.RowFilter = ""
        End Try

        ' Shows visible rows against the loaded total, e.g. "12 de 40".
        LblConteo.Text = dvNominas.Count & " de " & dtNominas.Rows.Count
        PintaFilas()
        MuestraSeleccion()
    End Sub

    '''<summary>Pinta las filas y resalta visualmente las que ya se cargaron en una orden.</summary>
    Private Sub PintaFilas()
        ' Styles are set per row from the bound YaCargada value: rows already loaded are greyed,
        ' and available ones get a bold green Estado cell.
        For Each fila As DataGridViewRow In Grid.Rows
            Dim rv As DataRowView = TryCast(fila.DataBoundItem, DataRowView)
            If rv IsNot Nothing Then
                If CBool(rv("YaCargada")) Then
                    fila.DefaultCellStyle.ForeColor = Color.FromArgb(150, 158, 168)
                    fila.DefaultCellStyle.SelectionForeColor = Color.FromArgb(90, 98, 108)
                Else
                    fila.DefaultCellStyle.ForeColor = Color.FromArgb(33, 43, 58)
                    fila.Cells("Estado").Style.ForeColor = Color.FromArgb(46, 125, 50)
                    fila.Cells("Estado").Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                End If
            End If
        Next
    End Sub

    Private Sub Grid_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles Grid.DataBindingComplete
        ' The grid can rebuild its rows after a binding change, which drops per-row styles, so the
        ' colours are applied again here.
        PintaFilas()
    End Sub

    Private Sub TxtBuscar_TextChanged(sender As Object, e As EventArgs) Handles TxtBuscar.TextChanged
        AplicaFiltro()
    End Sub

    Private Sub CboEstado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboEstado.SelectedIndexChanged
        AplicaFiltro()
    End Sub

    Private Sub CboTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipo.SelectedIndexChanged
        AplicaFiltro()
    End Sub

    Private Sub CboAntiguedad_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboAntiguedad.SelectedIndexChanged
        CargaNominas()
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        CargaNominas()
    End Sub

    Private Function FilaActual() As DataRowView
        ' Returns Nothing when there is no current row, for example after a filter that leaves the
        ' view empty.
        If Grid.CurrentRow Is Nothing Then Return Nothing
        Return TryCast(Grid.CurrentRow.DataBoundItem, DataRowView)
    End Function

    '''<summary>Muestra en el pie la nómina seleccionada y decide si se puede aplicar.</summary>
    Private Sub MuestraSeleccion()
        Dim rv As DataRowView = FilaActual()

        ' With no row, the accept button is disabled and greyed so nothing can be applied.
        If rv Is Nothing Then
            LblSeleccion.Text = "Selecciona una nomina de la lista"
            LblImportes.Text = ""
            LblAviso.Text = ""
            CmdAceptar.Enabled = False
            CmdAceptar.BackColor = Color.FromArgb(190, 200, 212)
            Exit Sub
        End If

        ' Concatenating with "" before Trim turns DBNull fields into empty text.
        LblSeleccion.Text = "Nomina " & rv("Nomina_Id").ToString &
            "   ·   " & Trim("" & rv("PeriodoTexto")) &
            "   ·   " & Format(CInt(rv("Empleados")), "N0") & " empleados"
        LblImportes.Text = "Neto " & FormatCurrency(rv("Neto"), 2) &
            "      Percepciones " & FormatCurrency(rv("Percepciones"), 2) &
            "      Deducciones " & FormatCurrency(rv("Deducciones"), 2)

        ' A row already loaded can be viewed but not applied; the warning names its order, status
        ' and user.
        If CBool(rv("YaCargada")) Then
            LblAviso.Text = "Esta nomina ya se cargo en la orden " & Trim("" & rv("OC")) & " (" & Trim("" & rv("EstatusOC")) & ", " & Trim("" & rv("UsuarioOC")) & "). Cargarla otra vez duplicaria el gasto."
            CmdAceptar.Enabled = False
            CmdAceptar.BackColor = Color.FromArgb(190, 200, 212)
        Else
            LblAviso.Text = ""
            CmdAceptar.Enabled = True
            CmdAceptar.BackColor = Color.FromArgb(46, 125, 50)
        End If
    End Sub

    Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs) Handles Grid.SelectionChanged
        MuestraSeleccion()
    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' RowIndex >= 0 ignores header double-clicks, and the Enabled check applies the same rule
        ' as the button, so rows already loaded can't be applied this way.
        If e.RowIndex >= 0 AndAlso CmdAceptar.Enabled Then CmdAceptar_Click(sender, e)
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        Dim rv As DataRowView = FilaActual()
        If rv Is Nothing Then Exit Sub

        ' Without a target order nothing can be loaded, so the method stops before any database
        ' call.
        If Len(Trim(TxtPedido.Text)) <= 0 Then
            MsgBox("No existe la orden de RH a la cual cargar la informacion", vbCritical, "Orden RH")
            Exit Sub
        End If

        Dim idnomina As Integer = CInt(rv("Nomina_Id"))

        '----------
        'PROTECCION CONTRA DUPLICADOS: se vuelve a preguntar en el momento de aplicar.
        Dim mensaje_duplicado As String = ""
        ' Result 1 blocks the load, result 2 asks the user with No as the default button, and any
        ' other value continues to the confirmation.
        Dim estado_carga As Integer = Erp_Prorrateo.NOM_SP_ProrrateoValidaNominaOC(idnomina, Trim(TxtPedido.Text), mensaje_duplicado)
        If estado_carga = 1 Then
            MsgBox(mensaje_duplicado, vbCritical, "Nomina ya cargada")
            Exit Sub
        ElseIf estado_carga = 2 Then
            If MsgBox(mensaje_duplicado & vbCr & vbCr &
                      "Deseas cargarla de todos modos?", vbYesNo + vbQuestion + vbDefaultButton2, "Posible carga duplicada") = vbNo Then Exit Sub
        End If

        ' The confirmation warns that the order's existing detail will be replaced, so No here
        ' leaves the order untouched.
        If MsgBox("Se va a cargar a la orden " & Trim(TxtPedido.Text) & ":" & vbCr & vbCr &
                  Trim("" & rv("PeriodoTexto")) & " (" & Trim("" & rv("TipoDescripcion")) & ")" & vbCr &
                  Format(CInt(rv("Empleados")), "N0") & " empleados por " & FormatCurrency(rv("Neto"), 2) & vbCr & vbCr &
                  "El detalle que tenga la orden se reemplaza. Continuar?",
                  vbQuestion + vbYesNo, "Cargar la nomina") = vbNo Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Dim resultado As Boolean = Conexiones.NOM_SP_CargaDetallePedidosMicrosipRH(Trim(TxtPedido.Text), CInt(idnomina.ToString))
        Me.Cursor = Cursors.Default

        ' The form closes only when the load reports success; otherwise it stays open so the user
        ' can try again or cancel.
        If resultado Then Me.Close()
    End Sub

    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        ' Closes without loading anything.
        Me.Close()
    End Sub
End Class
