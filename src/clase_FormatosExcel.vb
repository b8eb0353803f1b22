' Exports tabular data to a new, visible Excel instance through COM interop. Both methods build a
' two-dimensional Object array with column headers in row 0 and data below it. They write that
' array to a range anchored at A1 in one assignment, then turn the range into a styled table that
' treats the first row as headers. They autofit the columns, show Excel without saving or quitting
' it, and pass their COM references to LiberaObjetoCom.
Imports Microsoft.Office.Interop

Public Class clase_FormatosExcel


    Public Sub ExportarDataTableAExcel(ByVal dt As DataTable)

        ' A null or empty table is rejected before any Excel instance is created.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            MsgBox("El DataTable está vacío y no se puede exportar.", MsgBoxStyle.Information)
            Return
        End If

        Dim app As New Excel.Application
        Dim libro As Excel.Workbook = app.Workbooks.Add
        Dim hoja As Excel.Worksheet = libro.Sheets.Item(1)

        Dim totalFilas As Integer = dt.Rows.Count
        Dim totalColumnas As Integer = dt.Columns.Count
        ' VB array bounds are inclusive upper bounds, so this gives totalFilas+1 rows (the extra
        ' row is the header) by totalColumnas columns; for example, 3 rows and 2 columns give a
        ' 4x2 array.
        Dim datos(totalFilas, totalColumnas - 1) As Object

        ' Rellenar cabeceras
        For col As Integer = 0 To totalColumnas - 1
            datos(0, col) = dt.Columns(col).ColumnName
        Next

        ' Rellenar filas
        For fila As Integer = 0 To totalFilas - 1
            For col As Integer = 0 To totalColumnas - 1
                ' The row index is shifted by one because row 0 of the array holds the headers.
                datos(fila + 1, col) = dt.Rows(fila)(col)
            Next
        Next

        ' Insertar datos en Excel
        Dim rng As Excel.Range = hoja.Range("A1").Resize(totalFilas + 1, totalColumnas)
        ' The array shape must match the Resize size; for 3 rows and 2 columns the range is A1:B4,
        ' filled in a single COM call.
        rng.Value = datos

        ' Crear tabla formateada
        Dim tabla As Excel.ListObject = hoja.ListObjects.Add(
                                            Excel.XlListObjectSourceType.xlSrcRange,
                                            rng,
                                            , ' LinkSource
                                            Excel.XlYesNoGuess.xlYes
                                            )

        tabla.TableStyle = "TableStyleLight8"

        ' Autoajustar columnas
        hoja.Columns.AutoFit()

        ' Hacer visible Excel
        app.Visible = True

        ' Liberar objetos
        LiberaObjetoCom(tabla)
        ' References are handed over from the table down to the application; no Close or Quit is
        ' called, so Excel stays open for the user.
        LiberaObjetoCom(rng)
        LiberaObjetoCom(hoja)
        LiberaObjetoCom(libro)
        LiberaObjetoCom(app)

    End Sub

    Public Sub ExportarGridAExcelConFormaTabla(ByVal Grid As DataGridView)

        ' When the grid shows its new-row placeholder (NewRowIndex >= 0), that row is excluded, so
        ' 5 grid rows become 4 data rows. Only visible columns are counted.
        Dim app As New Excel.Application, hoja As Excel.Worksheet = app.Workbooks.Add.Sheets.Item(1), totalFilas As Integer = Grid.Rows.Count - If(Grid.NewRowIndex >= 0, 1, 0), totalColumnas As Integer = Grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Count(), datos(totalFilas, totalColumnas - 1) As Object

        ' Cabeceras
        Dim col As Integer = 0
        ' Columns are taken in collection order and hidden ones are skipped, so col is a compact
        ' position; for example, with A visible, B hidden and C visible, C lands in array column
        ' 1.
        For Each column As DataGridViewColumn In Grid.Columns
            If column.Visible Then
                datos(0, col) = column.HeaderText
                col += 1
            End If
        Next

        ' Datos
        For fila As Integer = 0 To totalFilas - 1
            ' col restarts for each row so that cells line up under their headers.
            col = 0
            For Each column As DataGridViewColumn In Grid.Columns
                If column.Visible Then
                    ' The cell is read by the grid's own column index, while col gives its packed
                    ' position in the array.
                    datos(fila + 1, col) = Grid.Rows(fila).Cells(column.Index).Value
                    col += 1
                End If
            Next
        Next

        Dim rng As Excel.Range = hoja.Range("A1").Resize(totalFilas + 1, totalColumnas)
        rng.Value = datos


        ' Crear tabla formateada
        Dim tabla As Excel.ListObject = hoja.ListObjects.Add(
                                            Excel.XlListObjectSourceType.xlSrcRange,
                                            rng,
                                            , ' LinkSource
                                            Excel.XlYesNoGuess.xlYes
                                            )

        tabla.TableStyle = "TableStyleLight8"

        ' --- Aplicar formato desde el DataGridView ---
        Dim ci As Integer = 1 ' Las columnas en Excel ListObject empiezan en 1
        ' ci follows the same visible-column order used for the array, so it matches the table's
        ' 1-based column numbers.
        For Each colGrid As DataGridViewColumn In Grid.Columns
            If colGrid.Visible Then

                ' --- Formato de cuerpo de celdas ---
                Dim bodyBackColor As Color = colGrid.DefaultCellStyle.BackColor
                ' A column colour is copied only when it is set (not Color.Empty) and differs from
                ' the grid-wide default; per-cell and per-row styles are not copied.
                If Not bodyBackColor.IsEmpty AndAlso bodyBackColor <> Grid.DefaultCellStyle.BackColor Then
                    ' Excel's Color property takes an OLE colour integer, which
                    ' ColorTranslator.ToOle produces.
                    Dim oleColor = ColorTranslator.ToOle(bodyBackColor)
                    tabla.ListColumns(ci).DataBodyRange.Interior.Color = oleColor
                End If

                Dim bodyForeColor As Color = colGrid.DefaultCellStyle.ForeColor
                If Not bodyForeColor.IsEmpty AndAlso bodyForeColor <> Grid.DefaultCellStyle.ForeColor Then
                    Dim oleColor = ColorTranslator.ToOle(bodyForeColor)
                    tabla.ListColumns(ci).DataBodyRange.Font.Color = oleColor
                End If

                ' --- Formato de encabezado ---
                Dim headerBackColor As Color = colGrid.HeaderCell.Style.BackColor
                If Not headerBackColor.IsEmpty AndAlso headerBackColor <> Grid.ColumnHeadersDefaultCellStyle.BackColor Then
                    Dim oleColor = ColorTranslator.ToOle(headerBackColor)
                    tabla.HeaderRowRange(ci).Interior.Color = oleColor
                End If

                Dim headerForeColor As Color = colGrid.HeaderCell.Style.ForeColor
                If Not headerForeColor.IsEmpty AndAlso headerForeColor <> Grid.ColumnHeadersDefaultCellStyle.ForeColor Then
                    Dim oleColor = ColorTranslator.ToOle(headerForeColor)
                    tabla.HeaderRowRange(ci).Font.Color = oleColor
                End If

                ' ci advances only on visible columns, which keeps it in step with the table.
                ci += 1
            End If
        Next

        ' Autoajustar columnas
        hoja.Columns.AutoFit()

        ' Abrir Excel visible
        app.Visible = True

        ' Liberar objetos
        LiberaObjetoCom(tabla)
        LiberaObjetoCom(rng)
        LiberaObjetoCom(hoja)
        LiberaObjetoCom(app)
    End Sub

End Class
