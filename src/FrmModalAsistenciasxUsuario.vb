Public Class FrmModalAsistenciasxUsuario
    ''' <summary>
    ''' Shared helper that runs the stored procedure in the load handler and does the colored Excel
    ''' export.
    ''' </summary>
    Private _consultasGenerales As New consultasGlobales()
    Dim miBackWorker As New miBackWorker()
    ''' <summary>
    ''' Empleado, FechaI and FechaF are set by the caller before the form is shown. The load handler
    ''' sends them to the procedure, and Empleado is also handed on to the comments form.
    ''' </summary>
    Public Empleado As String
    Public FechaI As Date
    Public FechaF As Date
    Public Property DTSucursalesR As DataTable
    Public Property DTDepartamentoR As DataTable
    Public Property DTPuestoR As DataTable

    ''' <summary>
    ''' The export runs only after the user confirms with Yes, and shows a wait cursor while the
    ''' grid is copied with its cell colors.
    ''' </summary>
    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Call _consultasGenerales.ExportarGridAExcelconColores(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Runs for every row before it is painted. If all four delay codes are "2", the whole row
    ''' turns LightCoral. Otherwise each time field is colored by its own code, "1" yellow and "3"
    ''' light green, and any other code leaves the cell as it is.
    ''' </summary>
    Private Sub Grid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles Grid.RowPrePaint
        Dim row As DataGridViewRow = Me.Grid.Rows(e.RowIndex)

        ' Verificar retardos en los campos y cambiar el color de la fila
        If HasRetardo2(row) Then
            ' Uses column positions 0 to 12, hidden columns included, so the result must have at
            ' least 13 columns.
            For col As Integer = 0 To 12
                row.Cells(col).Style.BackColor = Color.LightCoral
            Next
        Else
            ' Mapeo de cada valor de retardo con su color correspondiente
            Dim colorMapping As New Dictionary(Of String, Color) From {
            {"1", Color.Yellow},
            {"3", Color.LightGreen}
        }

            ' Aplicar los colores en cada campo de retardo y su respectiva columna
            ApplyCellColor(row, "RetardoE", "Entrada", colorMapping)
            ApplyCellColor(row, "RetardoCS", "Comida S", colorMapping)
            ApplyCellColor(row, "RetardoCE", "Comida E", colorMapping)
            ApplyCellColor(row, "RetardoS", "Salida", colorMapping)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when each of the four delay cells holds a value whose text is exactly "2".
    ''' One missing or different code gives False.
    ''' </summary>
    Private Function HasRetardo2(row As DataGridViewRow) As Boolean
        ' Verificar si todos los campos de retardo tienen valor "2"
        Return row.Cells("RetardoE").Value IsNot Nothing AndAlso row.Cells("RetardoE").Value.ToString() = "2" And
               row.Cells("RetardoCS").Value IsNot Nothing AndAlso row.Cells("RetardoCS").Value.ToString() = "2" And
               row.Cells("RetardoCE").Value IsNot Nothing AndAlso row.Cells("RetardoCE").Value.ToString() = "2" And
               row.Cells("RetardoS").Value IsNot Nothing AndAlso row.Cells("RetardoS").Value.ToString() = "2"
    End Function

    ''' <summary>
    ''' Copies a color from the hidden code column onto the visible time column. For example,
    ''' RetardoCS = "3" paints the "Comida S" cell light green.
    ''' </summary>
    Private Sub ApplyCellColor(row As DataGridViewRow, retardoColumn As String, columnName As String, colorMapping As Dictionary(Of String, Color))
        If row.Cells(retardoColumn).Value IsNot Nothing Then
            Dim value As String = row.Cells(retardoColumn).Value.ToString()
            If colorMapping.ContainsKey(value) Then
                ' The visible column is found by name because the code column and the time column
                ' it colors are different columns.
                Dim colIndex As Integer = Me.Grid.Columns(columnName).Index
                row.Cells(colIndex).Style.BackColor = colorMapping(value)
            End If
        End If
    End Sub

    Private Sub FrmModalAsistenciasxUsuario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        miBackWorker.IniciarModal(2)
        Try
            ' -1 means no row was current, so no selection is restored later.
            Dim TareaSelect As Integer = -1
            If (Me.Grid.CurrentRow IsNot Nothing) Then
                TareaSelect = Me.Grid.CurrentRow.Index
            End If
            Dim ScrollPosi As Integer = Me.Grid.FirstDisplayedScrollingRowIndex
            ' The data source is cleared before Rows.Clear, because a bound DataGridView refuses
            ' Rows.Clear. The columns are then cleared so they are rebuilt from the new result.
            Me.Grid.DataSource = Nothing
            Me.Grid.Rows.Clear()

            Me.Grid.Columns.Clear()
            'Objeto del nombre de Procedimiento

            Dim parameters As New Dictionary(Of String, Object) From {
                {"nameProcedure", "rh.ListarAsistencias_Completo"},
                {"@Sucursales", DTSucursalesR},
                {"@Deptos", DTDepartamentoR},
                {"@Puestos", DTPuestoR},
                {"@FechaInicio", FechaI.Date},
                {"@FechaFin", FechaF.Date},
                {"@Nombre", Empleado},
                {"@Retardos", 0},
                {"@Faltas", 0},
                {"@iError", 0},
                {"@msg", ""}
            }

            ' Almacenamos los datos obtenidos de la funcion en la variable dtGeneral, mandando como parametro los parameters del SP
            Dim resultado = _consultasGenerales.GetConsultaSP(parameters)
            ' GetConsultaSP returns a tuple: the table, the procedure's error code and its
            ' message.
            Dim dtGeneral As DataTable = resultado.Item1
            Dim iError As Integer = resultado.Item2
            Dim msg As String = resultado.Item3

            ' Si iError tiene un numero distinto a 0 significa que algo salio mal, e imprimimos el error
            If iError <> 0 Then
                ' On error the modal is closed here and the method returns before anything is
                ' bound.
                MsgBox("Error: " & msg, vbCritical)
                miBackWorker.CancelarModal()
                Return
            End If

            ' An empty or missing result leaves the grid blank and shows no message.
            If dtGeneral IsNot Nothing AndAlso dtGeneral.Rows.Count > 0 AndAlso dtGeneral.Columns.Count > 0 Then
                Me.Grid.DataSource = dtGeneral

                ' Ocultar las columnas de retardo
                Me.Grid.Columns("RetardoE").Visible = False
                ' The hidden columns stay in the grid because the paint handler and the
                ' double-click handler read them. If any of these names is missing from the
                ' result, the error is caught below.
                Me.Grid.Columns("RetardoCS").Visible = False
                Me.Grid.Columns("RetardoCE").Visible = False
                Me.Grid.Columns("RetardoS").Visible = False
                Me.Grid.Columns("FechaC").Visible = False

                ' Restaurar la posición de desplazamiento vertical
                If ScrollPosi >= 0 AndAlso ScrollPosi < Me.Grid.Rows.Count Then
                    ' Saved positions are restored only if they still fit the new row count.
                    Me.Grid.FirstDisplayedScrollingRowIndex = ScrollPosi
                End If

                ' Restaurar la fila seleccionada si es necesario
                If TareaSelect >= 0 AndAlso TareaSelect < Me.Grid.Rows.Count Then
                    Me.Grid.Rows(TareaSelect).Selected = True
                    Me.Grid.CurrentCell = Me.Grid.Rows(TareaSelect).Cells(0)
                End If
            End If
        Catch ex As Exception
            ' On an exception the cursor is reset and the error is shown, then control falls
            ' through so the modal is still closed.
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description, vbCritical, "Error ( RellenaGrid )" & ex.Message)
        End Try
        miBackWorker.CancelarModal()
    End Sub

    ''' <summary>
    ''' A double click on a data row opens the comments form for that employee and for the row's
    ''' hidden FechaC date. Header clicks (row -1) are ignored.
    ''' </summary>
    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        ' Comentario y permiso del dia del renglon
        If e.RowIndex < 0 Then Exit Sub
        Dim comentario As New FrmAsistenciasComentartios With {.Empleado = Empleado, .Fecha = CDate(Grid.Rows(e.RowIndex).Cells("FechaC").Value)}
        comentario.ShowDialog()
    End Sub
End Class
