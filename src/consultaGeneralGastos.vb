' Exports query results and grid contents to Excel through Office Interop, and runs SQL Server
' stored procedures whose name and parameters arrive in a dictionary, with @iError and @msg
' treated as outputs. The small grid and DataTable exports each build one sheet, either cell by
' cell or from a 2-D array written in one range assignment. Two larger reports share a set of
' sheet helpers. ExportarGastosConsolidado turns a level 2/level 3 expense balance into 14-value
' detail rows and writes an original sheet, an all-branch sheet and one sheet per branch, each
' laid out as side-by-side company blocks. ExportarEdoResultadosZonaSuc aggregates five result
' sets into a DatosPL, computes income statements per branch with corporate costs prorated by
' liters, and writes branch, zone, summary and source sheets. Both keep Excel hidden with manual
' calculation while writing, restore it at the end or on error, and time their steps through
' _cronometro and Marca.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Public Class consultaGeneralGastos

    ''' <summary>
    ''' Spanish three-letter month abbreviations indexed by month minus one, so index 0 is January;
    ''' period labels, sheet names and P&amp;L titles are all built from this array.
    ''' </summary>
    Private ReadOnly MesesAbrev() As String =
        {"ENE", "FEB", "MAR", "ABR", "MAY", "JUN", "JUL", "AGO", "SEP", "OCT", "NOV", "DIC"}

    ''' <summary>
    ''' Excel accounting format with four sections: positive and negative numbers aligned with
    ''' thousands separators and two decimals, zero shown as a dash, and text passed through. Every
    ''' money cell of the expense summaries and of the P&amp;L matrices uses it.
    ''' </summary>
    Private Const FormatoContable As String = "_-* #,##0.00_-;-* #,##0.00_-;_-* ""-""??_-;_-@_-"

    ''' <summary>
    ''' Started by the two large exports and set back to Nothing in their Finally blocks; while it
    ''' is Nothing, Marca writes nothing, so timing lines appear only during those exports.
    ''' </summary>
    Private _cronometro As Stopwatch

    Private Const FilaTituloBloque As Integer = 1
    ''' <summary>
    ''' Row of the detail table headers; row 1 above it holds the block title band written by
    ''' EscribirTituloBloque, which is why the by-company sheets freeze two rows.
    ''' </summary>
    Private Const FilaEncabezadoBloque As Integer = 2
    ''' <summary>
    ''' Column count of a detail table, equal to EncabezadosDetalle.Length. The same constant also
    ''' serves as the minimum width of amount columns on the original sheet and as a column number
    ''' in the P&amp;L summary.
    ''' </summary>
    Private Const AnchoBloqueDetalle As Integer = 14
    ''' <summary>
    ''' Block width when a summary sits beside the detail: 14 detail columns, one spacer, four
    ''' summary columns (concept, type, amount, percent), one spacer and two concept/name columns,
    ''' 22 in total. It is also reused as the row 1 height in EscribirTituloHoja.
    ''' </summary>
    Private Const AnchoBloqueCompleto As Integer = 22
    ''' <summary>
    ''' Used in two ways: as the number of columns between company blocks (block step = block width
    ''' + 2) and as the column width given to spacer columns.
    ''' </summary>
    Private Const ColumnasSeparador As Integer = 2

    ''' <summary>
    ''' Headers of the 14-value detail rows. The order must match the object arrays built in
    ''' ExportarGastosConsolidado, because the summary reads positions 3 (type), 6 (concept), 9
    ''' (name) and 13 (net), and the detail writer puts text formats on positions 4, 5 and 7.
    ''' </summary>
    Private ReadOnly EncabezadosDetalle() As String =
        {"EMPRESA", "SUCURSAL", "PERIODO", "TIPO", "CUENTA CONTABLE", "CUENTA REF", "CONCEPTO GTO",
         "CTA MAYOR", "NIVEL", "NOMBRE", "SDO ANT", "DEBE", "HABER", "NETO"}

    ''' <summary>
    ''' Column widths computed once per export by CalcularAnchosDetalle from all detail rows, then
    ''' applied to every block of every sheet by AplicarAnchosDetalle, so it has to be filled before
    ''' any block is written.
    ''' </summary>
    Private _anchosDetalle() As Double

    ''' <summary>
    ''' One company block of a by-company sheet: the full name used in titles, the short name used
    ''' in link texts and trace lines, the detail rows of that company, and the color and table
    ''' style chosen by NuevoBloque.
    ''' </summary>
    Private Class BloqueEmpresa
        Public Nombre As String
        Public NombreCorto As String
        Public Filas As List(Of Object())
        Public Color As Integer
        Public EstiloTabla As String
    End Class

    ''' <summary>
    ''' Runs a stored procedure and loads its first result set into a DataTable. The procedure name
    ''' comes from params("nameProcedure"); every other non-null entry becomes a parameter,
    ''' SqlParameter values being added as they are and other values getting a type from
    ''' GetSqlDbType. On any error a message box is shown and the function returns Nothing.
    ''' </summary>
    Public Function GetConsultaSP(params As Dictionary(Of String, Object)) As DataTable
        On Error GoTo err_

        Glb_cnnServer.Dispose()

        Dim cm As SqlClient.SqlCommand = Nothing
        cm = New SqlClient.SqlCommand(params("nameProcedure").ToString(), Glb_cnnServer)
        cm.CommandType = CommandType.StoredProcedure
        ' A CommandTimeout of 0 lets the command wait without limit, so long-running balance
        ' procedures are not cut off by the default timeout.
        cm.CommandTimeout = 0

        ' Skip(1) drops the first enumerated key, so callers must put the procedure name into the
        ' dictionary first; whatever key comes first is never sent as a parameter.
        For Each key As String In params.Keys.Skip(1).ToArray()
            If params.ContainsKey(key) AndAlso params(key) IsNot Nothing Then
                If TypeOf params(key) Is SqlClient.SqlParameter Then
                    cm.Parameters.Add(params(key))  ' Si ya es un parámetro de SQL, lo agregamos directamente
                Else
                    cm.Parameters.Add(key, GetSqlDbType(params(key))).Value = params(key)
                    ' The direction is decided by key name alone: @iError and @msg are outputs and
                    ' every other key is an input, so callers must use exactly these names for the
                    ' output values.
                    cm.Parameters(key).Direction = If(key = "@iError" Or key = "@msg", ParameterDirection.Output, ParameterDirection.Input)
                End If
            End If
        Next

        ' ExecuteReader runs the procedure; dt.Load below copies the first result set, so the
        ' reader is consumed before the function returns and output values are not read here.
        Dim dr As SqlDataReader = cm.ExecuteReader
        'Return Datatable
        Dim dt As DataTable = New DataTable
        dt.Load(dr)
        cm = Nothing
        Return dt
err_:
        MsgBox("Error en la consulta (GetConsultaSP). " & Err.Description, vbCritical, Application.ProductName) : Exit Function
    End Function

    ''' <summary>
    ''' Same parameter handling as GetConsultaSP, except every value is wrapped in a new parameter,
    ''' but it returns the open SqlDataReader itself: the caller owns it and must read and close it.
    ''' On error it shows a message box and returns Nothing.
    ''' </summary>
    Public Function GetConsultaSPReader(params As Dictionary(Of String, Object)) As SqlDataReader
        On Error GoTo err_

        Glb_cnnServer.Dispose()

        Dim cm As SqlClient.SqlCommand = Nothing
        cm = New SqlClient.SqlCommand(params("nameProcedure").ToString(), Glb_cnnServer)
        cm.CommandType = CommandType.StoredProcedure
        cm.CommandTimeout = 0

        For Each key As String In params.Keys.Skip(1).ToArray()
            If params.ContainsKey(key) AndAlso params(key) IsNot Nothing Then
                cm.Parameters.Add(key, GetSqlDbType(params(key)))
                cm.Parameters(key).Value = params(key)
                cm.Parameters(key).Direction = If(key = "@iError" Or key = "@msg", ParameterDirection.Output, ParameterDirection.Input)
            End If
        Next
        'Return Datareader
        Return cm.ExecuteReader

err_:
        MsgBox("Error en la consulta (GetConsultaSP). " & Err.Description, vbCritical, Application.ProductName) : Exit Function
    End Function


    ''' <summary>
    ''' Maps a .NET value to the SqlDbType of its parameter: Integer, String, Date, DataTable (as a
    ''' table-valued parameter) and Guid get their own type, and every other type, such as Decimal,
    ''' Long or Boolean, falls back to NVarChar.
    ''' </summary>
    Private Function GetSqlDbType(value As Object) As SqlDbType
        If TypeOf value Is Integer Then Return SqlDbType.Int
        If TypeOf value Is String Then Return SqlDbType.NVarChar
        If TypeOf value Is Date Then Return SqlDbType.DateTime
        If TypeOf value Is DataTable Then Return SqlDbType.Structured
        If TypeOf value Is Guid Then Return SqlDbType.UniqueIdentifier
        Return SqlDbType.NVarChar
    End Function

    ''' <summary>
    ''' Writes a DataTable to a new visible workbook cell by cell: column names in row 1 in bold on
    ''' a gray fill and centered, then each value converted with ToString from row 2 down. Errors
    ''' are shown in a message box and the workbook is left as it is.
    ''' </summary>
    Public Sub Exporta_a_Excel_deDT(ByVal dt As DataTable)

        Dim aplicacion = New Excel.Application

        Try
            Dim libro As Excel.Workbook = aplicacion.Workbooks.Add
            'Acceder a la hoja 1 que es la que vamos a manipular
            Dim hoja As Excel.Worksheet = libro.Worksheets(1)

            ' i is the 1-based Excel column, reset for every data row; j is the Excel row,
            ' starting at 2 just below the headers.
            Dim i = 1
            For Each columna As DataColumn In dt.Columns  'Recorremos el Datatable
                hoja.Cells(1, i).Value = columna.ColumnName 'Las cabeceras

                hoja.Cells(1, i).Font.Bold = True
                hoja.Cells(1, i).Interior.Color = RGB(192, 192, 192)
                hoja.Cells(1, i).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                i += 1
            Next
            'Vamos recorriendo el data table
            Dim j = 2 ' el dos es donde azucramos
            For Each row As DataRow In dt.Rows
                i = 1
                For Each col As DataColumn In dt.Columns
                    hoja.Cells(j, i).Value = row(col).ToString()
                    i = i + 1
                Next
                j = j + 1
            Next

            ' Ajuste automático de columnas
            hoja.Columns.AutoFit()
            ' The workbook is shown and left open for the user; dropping the local references does
            ' not close Excel.
            aplicacion.Visible = True
            hoja = Nothing
            aplicacion = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Error al exportar a Excel")
        End Try
    End Sub

    Public Function GetConsultaSPTablas(params As Dictionary(Of String, Object)) As (List(Of DataTable), Integer, String)

        On Error GoTo err_

        Glb_cnnServer.Dispose()

        Dim cm As SqlClient.SqlCommand = Nothing
        cm = New SqlClient.SqlCommand(params("nameProcedure").ToString(), Glb_cnnServer)
        cm.CommandType = CommandType.StoredProcedure
        cm.CommandTimeout = 0

        For Each key As String In params.Keys.Skip(1).ToArray()
            If params.ContainsKey(key) AndAlso params(key) IsNot Nothing Then
                Dim paramSql As SqlParameter

                If TypeOf params(key) Is String Then
                    paramSql = cm.Parameters.Add(key, SqlDbType.NVarChar, 500)
                Else
                    paramSql = cm.Parameters.Add(key, GetSqlDbType(params(key)))
                End If

                paramSql.Value = params(key)

                If key = "@iError" OrElse key = "@msg" Then
                    paramSql.Direction = ParameterDirection.Output
                Else
                    paramSql.Direction = ParameterDirection.Input
                End If
            End If
        Next

        ' Ejecutar y leer varios resultsets
        Dim dr As SqlDataReader = cm.ExecuteReader()
        Dim dt As List(Of DataTable) = New List(Of DataTable)

        ' DataTable.Load consumes the current result set and moves the reader to the next one,
        ' closing the reader after the last; looping until IsClosed therefore gives one DataTable
        ' per result set, and a single result set gives a one-element list.
        Do
            Dim table As New DataTable()
            table.Load(dr)
            dt.Add(table)
        Loop While Not dr.IsClosed

        ' Obtener valores de salida del procedimiento almacenado
        Dim iError As Integer = CInt(cm.Parameters("@iError").Value)
        ' Output parameters only receive their values once the reader is closed, which the loop
        ' above guarantees; a DBNull @msg becomes an empty string through ToString.
        Dim mensaje As String = cm.Parameters("@msg").Value.ToString()

        ' Liberar recursos
        cm = Nothing

        ' Retornar la tupla con las tablas y los valores de salida
        Return (dt, iError, mensaje)

err_:
        MsgBox("Error en la consulta (GetConsultaSP). " & Err.Description, vbCritical, Application.ProductName)
        Return (Nothing, 0, Nothing)
    End Function

    ''' <summary>
    ''' Copies a DataGridView to a new workbook cell by cell, visible columns only, and carries each
    ''' cell's own Style back and fore colors into Excel. Colors inherited from column, row or grid
    ''' defaults live outside Cell.Style and are not copied. The filled area is then made an Excel
    ''' table and Excel is shown.
    ''' </summary>
    Public Sub ExportarGridAExcelconColores(ByVal Grid As DataGridView)

        Dim app2 As New Excel.Application
        Dim libro As Excel.Workbook = app2.Workbooks.Add ' Crea un nuevo libro
        Dim hoja As Excel.Worksheet = libro.Sheets(1) ' Selecciona la primera hoja

        ' Para obtener las cabeceras del grid y pasarlas a Excel
        Dim columna As Integer = 1
        For i As Integer = 0 To Grid.Columns.Count - 1
            If Grid.Columns(i).Visible Then
                hoja.Cells(1, columna).Value = Grid.Columns(i).HeaderText
                columna += 1
            End If
        Next

        ' Recorremos las filas del grid para traspasar las celdas y estilos individualmente
        For i As Integer = 0 To Grid.Rows.Count - 1
            columna = 1 ' Restablece el índice de columna para cada fila
            For j As Integer = 0 To Grid.Columns.Count - 1
                If Grid.Columns(j).Visible Then
                    ' Copia el valor de la celda
                    hoja.Cells(i + 2, columna).Value = Grid.Rows(i).Cells(j).Value

                    ' Aplicar color de fondo
                    Dim backColor As Color = Grid.Rows(i).Cells(j).Style.BackColor
                    ' Color.Empty means the cell style sets no color, so Excel keeps its default;
                    ' RGB packs the components into the integer color Excel expects.
                    If backColor <> Color.Empty Then
                        hoja.Cells(i + 2, columna).Interior.Color = RGB(backColor.R, backColor.G, backColor.B)
                    End If

                    ' Aplicar color de texto
                    Dim foreColor As Color = Grid.Rows(i).Cells(j).Style.ForeColor
                    If foreColor <> Color.Empty Then
                        hoja.Cells(i + 2, columna).Font.Color = RGB(foreColor.R, foreColor.G, foreColor.B)
                    End If

                    columna += 1 ' Avanza a la siguiente columna
                End If
            Next
        Next

        ' Convierte el rango de datos en una tabla de Excel
        hoja.ListObjects.Add(Excel.XlListObjectSourceType.xlSrcRange, hoja.Range("A1").Resize(Grid.Rows.Count + 1, columna - 1), , Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8"

        ' Ajuste automático de columnas
        hoja.Columns.AutoFit()
        app2.Visible = True
    End Sub

    ''' <summary>
    ''' Same grid export without colors, but it fills a 2-D array first and assigns it to the sheet
    ''' in one call, so Excel is crossed once instead of once per cell.
    ''' </summary>
    Public Sub ExportarGridAExcelConFormaTabla(Grid As DataGridView)

        Dim app As New Microsoft.Office.Interop.Excel.Application()
        Dim libro As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Add()
        Dim hoja As Microsoft.Office.Interop.Excel.Worksheet = libro.Sheets(1)

        ' Carga de datos en el Grid a un arreglo bidimensional
        Dim filas As Integer = Grid.Rows.Count
        ' Only visible columns are counted; the header and data loops below skip hidden columns
        ' the same way, so the array columns stay aligned with this count.
        Dim columnas As Integer = Aggregate c As DataGridViewColumn In Grid.Columns Where c.Visible Into Count()

        ' VB array bounds are upper limits, so datos(filas, columnas - 1) has filas + 1 rows
        ' (header plus data) and columnas columns, exactly the size given to Resize below.
        Dim datos(filas, columnas - 1) As Object

        ' Encabezados
        Dim col As Integer = 0
        For Each c As DataGridViewColumn In Grid.Columns
            If c.Visible Then
                datos(0, col) = c.HeaderText
                col += 1
            End If
        Next

        ' Filas de datos
        For i As Integer = 0 To filas - 1
            col = 0
            For Each c As DataGridViewColumn In Grid.Columns
                If c.Visible Then
                    ' Grid cells are addressed by c.Index, the column's position in the grid,
                    ' while col counts only visible columns.
                    datos(i + 1, col) = Grid.Rows(i).Cells(c.Index).Value
                    col += 1
                End If
            Next
        Next

        ' Rango de hoja de Grid
        Dim rng As Microsoft.Office.Interop.Excel.Range = hoja.Range("A1").Resize(filas + 1, columnas)
        ' One assignment writes headers and data together; the Excel table is then built over the
        ' same range.
        rng.Value = datos

        ' Convierte el rango de datos en una tabla de Excel
        hoja.ListObjects.Add(Microsoft.Office.Interop.Excel.XlListObjectSourceType.xlSrcRange, rng, , Microsoft.Office.Interop.Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8"
        hoja.Columns.AutoFit() ' Ajusta el ancho de las columnas
        app.Visible = True ' Hace visible la aplicación de Excel

    End Sub

    ''' <summary>
    ''' Bulk export like ExportarGridAExcelConFormaTabla with value fixes: a column headed
    ''' "Autorizar" holding Booleans becomes 1 or 0, and account-number columns are written as text.
    ''' An empty grid stops with a message before Excel is started, and in Finally the application
    ''' object is passed to LiberaObjetoCom and a collection is forced whether or not the export
    ''' worked.
    ''' </summary>
    Public Sub ExportarGridAExcelConFormaTablaFixDecimales(Grid As DataGridView)

        If Grid.Rows.Count = 0 Then
            MsgBox("No hay datos para exportar.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim app As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            app = New Microsoft.Office.Interop.Excel.Application()
            Dim libro As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Add()
            Dim hoja As Microsoft.Office.Interop.Excel.Worksheet = libro.Sheets(1)

            Dim filas As Integer = Grid.Rows.Count
            Dim columnas As Integer = Aggregate c As DataGridViewColumn In Grid.Columns Where c.Visible Into Count()
            Dim datos(filas, columnas - 1) As Object

            ' Encabezados
            Dim col As Integer = 0
            For Each c As DataGridViewColumn In Grid.Columns
                If c.Visible Then
                    datos(0, col) = c.HeaderText
                    col += 1
                End If
            Next

            ' Filas
            For i As Integer = 0 To filas - 1
                col = 0
                For Each c As DataGridViewColumn In Grid.Columns
                    If c.Visible Then
                        ' For account columns the value is prefixed below with an apostrophe,
                        ' which makes Excel keep the entry as typed text: a code such as 0123
                        ' keeps its leading zero and a dotted code is not read as a number. Null
                        ' and empty values are not prefixed.
                        Dim valorCelda As Object = Grid.Rows(i).Cells(c.Index).Value

                        ' Verificar si el valor del encabezado es "Autorizar"
                        If c.HeaderText.Equals("Autorizar", StringComparison.OrdinalIgnoreCase) AndAlso TypeOf valorCelda Is Boolean Then
                            datos(i + 1, col) = If(CBool(valorCelda), 1, 0) ' Convertir el valor booleano a 1 o 0

                        ElseIf (c.HeaderText.Equals("CUENTA CONTABLE", StringComparison.OrdinalIgnoreCase) OrElse c.HeaderText.Equals("CUENTA MAYOR", StringComparison.OrdinalIgnoreCase) OrElse c.HeaderText.Equals("CuentaContableGasto", StringComparison.OrdinalIgnoreCase)) AndAlso valorCelda IsNot Nothing AndAlso Not String.IsNullOrEmpty(valorCelda.ToString()) Then
                            ' Convertir a texto, excepto si es nulo
                            datos(i + 1, col) = "'" & CStr(valorCelda)

                        Else
                            datos(i + 1, col) = valorCelda
                        End If
                        col += 1
                    End If
                Next
            Next

            ' Escribir los datos en la hoja
            Dim rng As Microsoft.Office.Interop.Excel.Range = hoja.Range("A1").Resize(filas + 1, columnas)
            rng.Value = datos

            ' Aplicar formato de texto a las columnas de cuenta contable
            Dim colIndex As Integer = 1
            For Each c As DataGridViewColumn In Grid.Columns
                If c.Visible Then
                    If c.HeaderText.Equals("CUENTA CONTABLE", StringComparison.OrdinalIgnoreCase) OrElse c.HeaderText.Equals("CUENTA MAYOR", StringComparison.OrdinalIgnoreCase) OrElse c.HeaderText.Equals("CuentaContableGasto", StringComparison.OrdinalIgnoreCase) Then
                        ' This text format is set after the values were written, so it governs
                        ' later edits; the apostrophe added earlier is what keeps the written
                        ' account codes as text.
                        hoja.Columns(colIndex).NumberFormat = "@"
                    End If
                    colIndex += 1
                End If
            Next

            ' Convertir el rango de datos en una tabla de Excel
            hoja.ListObjects.Add(Microsoft.Office.Interop.Excel.XlListObjectSourceType.xlSrcRange, rng, , Microsoft.Office.Interop.Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8"
            hoja.Columns.AutoFit() ' Ajusta el ancho de las columnas
            app.Visible = True ' Hace visible la aplicación de Excel

        Catch ex As Exception
            MsgBox("Ocurrió un error al exportar a Excel: " & ex.Message, MsgBoxStyle.Critical)
        Finally
            If app IsNot Nothing Then
                LiberaObjetoCom(app)
                app = Nothing
            End If
            ' Forcing a collection and waiting for finalizers lets COM wrappers still held by the
            ' local workbook and sheet variables be finalized, in addition to the LiberaObjetoCom
            ' call on the application.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

    End Sub

    ''' <summary>
    ''' Writes a trace line with the elapsed milliseconds right-aligned in seven characters with
    ''' group separators, for example "[Consolidado   1,234 ms] hoja ORIGINAL". Nothing is written
    ''' when no export is being timed.
    ''' </summary>
    Private Sub Marca(ByVal texto As String)
        If _cronometro Is Nothing Then Exit Sub
        Trace.WriteLine(String.Format("[Consolidado {0,7:n0} ms] {1}", _cronometro.ElapsedMilliseconds, texto))
    End Sub

    ''' <summary>
    ''' Builds the expense workbook from a query in the Machote layout. A first pass over the rows
    ''' builds name and type catalogs from level 2 accounts and records which level 2 accounts have
    ''' level 3 children; a second pass turns level 3 rows, and level 2 rows without children, into
    ''' 14-value detail rows matching EncabezadosDetalle. The workbook then gets the original rows,
    ''' one sheet with all branches and one sheet per branch, each split into company blocks.
    ''' </summary>
    Public Sub ExportarGastosConsolidado(ByVal dt As DataTable)

        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            MsgBox("No hay datos para exportar.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Every column read below must exist; a missing one stops the export with a message before
        ' any catalog is built or Excel is started.
        For Each c As String In {"EMPRESA", "SUCURSAL", "PERIODO", "TIPO", "CUENTA CONTABLE", "CUENTA MAYOR", "NIVEL", "NOMBRE", "SALDO ANTERIOR", "DEBE", "HABER", "NETO"}
            If Not dt.Columns.Contains(c) Then
                MsgBox("La consulta actual no tiene el formato Machote (falta la columna " & c & "). Consulta con el filtro Machote para generar el consolidado.", MsgBoxStyle.Information)
                Exit Sub
            End If
        Next

        ' Timing starts only after validation, so Marca lines belong to a run that actually builds
        ' a workbook.
        _cronometro = Stopwatch.StartNew()

        ' ObtenerEtiquetaPeriodo overwrites fechaPeriodo with the latest period found, or the
        ' first of the current month, and the summaries use it as their month header.
        Dim fechaPeriodo As Date = Date.Now
        Dim periodoEtiqueta As String = ObtenerEtiquetaPeriodo(dt, fechaPeriodo)

        ' Catálogo nivel 2 (cuentas de grupo) y nivel 3 (cuenta completa dos niveles + sucursal)
        Dim catEmpresaSuc As New Dictionary(Of String, String)
        Dim catNivel2 As New Dictionary(Of String, String)
        Dim tipoNivel3 As New Dictionary(Of String, String)
        Dim tipoNivel2 As New Dictionary(Of String, String)
        ' Level 2 accounts that some level 3 row names as CUENTA MAYOR; their level 2 totals are
        ' left out of the detail so the same amount does not appear both as total and as its
        ' children.
        Dim hijasNivel2 As New HashSet(Of String)

        ' Level 2 accounts in this set are always left out of the detail, even when they have no
        ' level 3 children.
        Dim ctasExcluidas As New HashSet(Of String)(
            New String() {"6105", "6106"})

        For Each dr As DataRow In dt.Rows
            ' CInt throws on a DBNull or non-numeric NIVEL; this pass runs before the Try block
            ' below, so such an exception reaches the caller and no workbook is created.
            Dim nivel As Integer = CInt(dr("NIVEL"))
            Dim cuenta As String = Convert.ToString(dr("CUENTA CONTABLE")).Trim()
            If nivel = 2 Then
                Dim clave As String = Convert.ToString(dr("EMPRESA")) & "|" & UCase(Convert.ToString(dr("SUCURSAL"))) & "|" & cuenta
                Dim tipoTxt As String = TextoTipo(dr("TIPO"))
                ' A repeated key overwrites the earlier name and type here, while catNivel2 and
                ' tipoNivel2 keep the first value seen; a blank type never enters tipoNivel2.
                catEmpresaSuc(clave) = Convert.ToString(dr("NOMBRE"))
                tipoNivel3(clave) = tipoTxt
                If Not catNivel2.ContainsKey(cuenta) Then catNivel2.Add(cuenta, Convert.ToString(dr("NOMBRE")))
                If tipoTxt <> "" AndAlso Not tipoNivel2.ContainsKey(cuenta) Then tipoNivel2.Add(cuenta, tipoTxt)
            ElseIf nivel = 3 Then
                hijasNivel2.Add(Convert.ToString(dr("CUENTA MAYOR")).Trim())
            End If
        Next

        Dim detalle As New List(Of Object())

        For Each dr As DataRow In dt.Rows

            Dim nivel As Integer = CInt(dr("NIVEL"))
            Dim ctaMayor As String = Convert.ToString(dr("CUENTA MAYOR")).Trim()
            Dim cuenta As String = Convert.ToString(dr("CUENTA CONTABLE")).Trim()

            Dim cuentaCompleta As String
            Dim concepto As String = ""
            Dim tipoTxt As String = TextoTipo(dr("TIPO"))

            If nivel = 3 Then
                Dim partes() As String = cuenta.Split(CChar("."))
                ' A level 3 account is cut to its first two dot-separated segments, so A.B.C is
                ' looked up as the level 2 account A.B; an account without a dot is looked up
                ' whole.
                cuentaCompleta = If(partes.Length >= 2, partes(0) & "." & partes(1), cuenta)
                ' El catálogo nivel 2 trae, por sucursal, a la cuenta consolidada (p. ej. 6207, CORPORATIVO)
                ' y a las cuentas de sucursal con terminación propia si la tienen (p. ej. 6107.01, 6107.02, MATRIZ)
                Dim claveCat As String = Convert.ToString(dr("EMPRESA")) & "|" & UCase(Convert.ToString(dr("SUCURSAL"))) & "|" & cuentaCompleta
                ' Concept name: the level 2 name for the same company, branch and account first,
                ' then the first level 2 name seen for the account anywhere. If neither exists,
                ' TryGetValue leaves concepto as Nothing, which the summary groups as an empty
                ' concept.
                If Not catEmpresaSuc.TryGetValue(claveCat, concepto) Then catNivel2.TryGetValue(cuentaCompleta, concepto)
                ' Type priority: the row's own TIPO, then the level 2 type for the same company
                ' and branch, then the account-wide level 2 type. A failed TryGetValue sets
                ' tipoTxt to Nothing, and VB treats Nothing as equal to "" in these comparisons.
                If tipoTxt = "" AndAlso (Not tipoNivel3.TryGetValue(claveCat, tipoTxt) OrElse tipoTxt = "") Then tipoNivel2.TryGetValue(cuentaCompleta, tipoTxt)
            ElseIf nivel = 2 Then
                ' En nivel 2 CtbSaldos trae el total consolidado de la cuenta (ej. 6207, CORPORATIVO)
                If hijasNivel2.Contains(ctaMayor) OrElse ctasExcluidas.Contains(ctaMayor) Then Continue For
                ' A level 2 row that passes both filters is its own reference account and takes
                ' its own NOMBRE as concept.
                cuentaCompleta = cuenta
                concepto = Convert.ToString(dr("NOMBRE"))
            Else
                ' Rows of any other level are not part of the detail, though they still appear on
                ' the original sheet, which is written from dt.
                Continue For
            End If

            ' Positions follow EncabezadosDetalle. An empty type is stored as Nothing so its cell
            ' stays blank, which the summary's SUMIF for unclassified amounts relies on, and the
            ' four amounts are stored as Doubles through ValorNumerico.
            detalle.Add(New Object() {dr("EMPRESA"), dr("SUCURSAL"), dr("PERIODO"),
                If(tipoTxt = "", CStr(Nothing), tipoTxt), cuenta, cuentaCompleta, concepto, ctaMayor, nivel, dr("NOMBRE"),
                ValorNumerico(dr("SALDO ANTERIOR")), ValorNumerico(dr("DEBE")), ValorNumerico(dr("HABER")), ValorNumerico(dr("NETO"))})
        Next

        Marca("detalle armado: " & detalle.Count & " filas")
        ' Widths are measured over the whole detail, so every block on every sheet shares the same
        ' column widths.
        _anchosDetalle = CalcularAnchosDetalle(detalle)

        Dim app As Excel.Application = Nothing

        Try
            ' Excel stays hidden, with screen updates, events and alerts off, while the sheets are
            ' written; the many range writes then run without redrawing or prompts.
            app = New Excel.Application() With {.Visible = False, .DisplayAlerts = False, .ScreenUpdating = False, .EnableEvents = False}
            Dim libro As Excel.Workbook = app.Workbooks.Add()
            ' Calculation can only be set once a workbook is open, so it is switched to manual
            ' right after Workbooks.Add.
            app.Calculation = Excel.XlCalculation.xlCalculationManual

            ' Hoja 1: registros originales tal cual salen de la consulta
            Dim nombresUsados As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

            Dim shOriginal As Excel.Worksheet = libro.Sheets(1)
            shOriginal.Name = NombreHojaExcel("GTOS " & periodoEtiqueta & " ORIGINAL", nombresUsados)
            EscribirHojaOriginalGastos(shOriginal, dt)
            CongelarEncabezado(shOriginal, 1)
            Marca("hoja ORIGINAL")

            ' Hoja 2: todas las sucursales, bloques en horizontal por empresa + consolidado
            Dim shTodas As Excel.Worksheet = libro.Sheets.Add(After:=shOriginal)
            shTodas.Name = NombreHojaExcel("GTOS " & periodoEtiqueta & " TODAS SUC", nombresUsados)
            EscribirHojaPorEmpresa(shTodas, detalle, "TODAS SUC", fechaPeriodo, False)
            Marca("hoja TODAS SUC")

            ' Una hoja por sucursal, con bloques por empresa y su resumen
            Dim sucursales As New List(Of String)
            ' Branches in order of first appearance in the detail, upper-cased so spellings
            ' differing only in case share one sheet.
            For Each fila As Object() In detalle
                Dim s As String = UCase(Convert.ToString(fila(1)))
                If Not sucursales.Contains(s) Then sucursales.Add(s)
            Next

            Dim hojaAnterior As Excel.Worksheet = shTodas
            For Each sucursal As String In sucursales
                Dim suc As String = sucursal
                ' suc copies the loop variable for use inside the lambda; rows are matched with
                ' the same upper-casing used to build the list.
                Dim detSucursal As List(Of Object()) = detalle.Where(Function(f) UCase(Convert.ToString(f(1))) = suc).ToList()

                Dim shSuc As Excel.Worksheet = libro.Sheets.Add(After:=hojaAnterior)
                shSuc.Name = NombreHojaExcel("GTOS " & periodoEtiqueta & " " & sucursal, nombresUsados)
                ' Branch sheets are written with conResumen True, so each block gets the summary
                ' tables; the TODAS SUC sheet above has detail only.
                EscribirHojaPorEmpresa(shSuc, detSucursal, sucursal, fechaPeriodo, True)
                Marca("hoja " & sucursal & " (" & detSucursal.Count & " filas)")
                hojaAnterior = shSuc
            Next

            ' Settings are restored before Excel is shown; the Catch block restores them too, so a
            ' failed export does not leave the user's Excel in manual calculation with screen
            ' updating off.
            app.Calculation = Excel.XlCalculation.xlCalculationAutomatic
            app.ScreenUpdating = True
            app.EnableEvents = True
            shTodas.Activate()
            app.Visible = True
            Marca("listo")

        Catch ex As Exception
            ' Restoring is wrapped in its own Try so a failure while restoring cannot replace the
            ' message about the original error.
            Try
                If app IsNot Nothing Then
                    app.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                    app.ScreenUpdating = True
                    app.EnableEvents = True
                    app.Visible = True
                End If
            Catch
            End Try
            MsgBox("Ocurrió un error al exportar el consolidado a Excel: " & ex.Message, MsgBoxStyle.Critical)
        Finally
            If app IsNot Nothing Then
                LiberaObjetoCom(app)
                app = Nothing
            End If
            _cronometro = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

    End Sub

    ''' <summary>
    ''' Normalizes a TIPO value for comparison with "FIJO" and "VARIABLE": null or DBNull gives "",
    ''' anything else is trimmed and upper-cased.
    ''' </summary>
    Private Function TextoTipo(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return Convert.ToString(valor).Trim().ToUpper()
    End Function

    ''' <summary>
    ''' Returns the parsed amount boxed as Object so it fits the detail's Object arrays;
    ''' CalcularAnchosDetalle recognizes amounts by these values being Double.
    ''' </summary>
    Private Function ValorNumerico(ByVal valor As Object) As Object
        Return ParsearImporte(valor)
    End Function

    ' Normaliza un importe venga como venga de la consulta (separador de miles, punto o coma
    ' decimal, símbolo de moneda, espacios o paréntesis negativos) a un Double.
    Private Function ParsearImporte(ByVal valor As Object) As Double
        ' Null, DBNull, an empty string and a lone "-" all give 0; values already of a numeric
        ' type are converted directly without any text handling.
        If valor Is Nothing OrElse IsDBNull(valor) Then Return 0
        If TypeOf valor Is Double OrElse TypeOf valor Is Decimal OrElse TypeOf valor Is Single OrElse
           TypeOf valor Is Integer OrElse TypeOf valor Is Long OrElse TypeOf valor Is Short Then
            Return Convert.ToDouble(valor)
        End If

        Dim s As String = Convert.ToString(valor).Trim()
        If s = "" OrElse s = "-" Then Return 0

        ' Only a value wrapped in parentheses on both ends is flagged negative here; a leading
        ' minus sign stays in the text and is read by Double.TryParse.
        Dim negativo As Boolean = s.StartsWith("(") AndAlso s.EndsWith(")")
        s = s.Replace("(", "").Replace(")", "").Replace("$", "").Replace(" ", "")

        ' Separador decimal: el último punto/coma que va seguido de exactamente 2 dígitos
        Dim pos As Integer = Math.Max(s.LastIndexOf("."c), s.LastIndexOf(","c))
        Dim parte As String
        ' A dot or comma is the decimal separator only when it is the last one and exactly two
        ' digits follow it; every other dot and comma is dropped as a thousands separator. So
        ' "1.234,56" gives 1234.56 and "(1,234)" gives -1234.
        If pos >= 0 AndAlso (s.Length - pos - 1) = 2 Then
            parte = s.Substring(0, pos).Replace(".", "").Replace(",", "") & "." & s.Substring(pos + 1)
        Else
            parte = s.Replace(".", "").Replace(",", "")
        End If

        Dim resultado As Double
        ' The invariant culture is used because the decimal separator has already been normalized
        ' to a dot; text that still does not parse throws FormatException quoting the original
        ' value.
        If Not Double.TryParse(parte, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, resultado) Then
            Throw New FormatException("Importe no reconocido en la consulta: '" & Convert.ToString(valor) & "'")
        End If

        Return If(negativo, -resultado, resultado)
    End Function

    ''' <summary>
    ''' Collects the distinct PERIODO values that parse exactly as yyyy-MM; values in any other
    ''' format are ignored. With none, the label is the current month; with one month, its
    ''' abbreviation plus the two-digit year; with several, the earliest and latest joined by a
    ''' hyphen. fechaPeriodo receives the latest month, on day 1, whenever there is data.
    ''' </summary>
    Private Function ObtenerEtiquetaPeriodo(ByVal dt As DataTable, ByRef fechaPeriodo As Date) As String
        Dim periodos As New List(Of Date)
        For Each dr As DataRow In dt.Rows
            Dim f As Date
            If Date.TryParseExact(Convert.ToString(dr("PERIODO")), "yyyy-MM", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, f) AndAlso Not periodos.Contains(f) Then
                periodos.Add(f)
            End If
        Next

        If periodos.Count = 0 Then
            fechaPeriodo = New Date(Date.Now.Year, Date.Now.Month, 1)
            Return MesesAbrev(fechaPeriodo.Month - 1) & Format(fechaPeriodo, "yy")
        End If

        Dim mn As Date = periodos.Min()
        Dim mx As Date = periodos.Max()
        fechaPeriodo = mx

        If mn = mx Then
            Return MesesAbrev(mx.Month - 1) & Format(mx, "yy")
        End If

        Return MesesAbrev(mn.Month - 1) & Format(mn, "yy") & "-" & MesesAbrev(mx.Month - 1) & Format(mx, "yy")
    End Function

    ''' <summary>
    ''' Makes a valid, unique sheet name: characters Excel forbids in sheet names become spaces, the
    ''' name is cut to Excel's 31-character limit, and a repeat gets " (2)", " (3)" and so on, with
    ''' the base shortened so the suffix still fits; a 31-character repeat keeps 27 characters plus
    ''' " (2)". The chosen name is added to usados for later calls.
    ''' </summary>
    Private Function NombreHojaExcel(ByVal nombre As String, ByVal usados As HashSet(Of String)) As String
        For Each c As Char In "[]:*?/\"
            nombre = nombre.Replace(c, " "c)
        Next
        If nombre.Length > 31 Then nombre = nombre.Substring(0, 31).Trim()

        Dim original As String = nombre
        Dim sufijo As Integer = 2
        Do While usados.Contains(nombre)
            Dim suf As String = " (" & sufijo & ")"
            nombre = original.Substring(0, Math.Min(original.Length, 31 - suf.Length)).Trim() & suf
            sufijo += 1
        Loop
        usados.Add(nombre)
        Return nombre
    End Function

    ' Hoja original: encabezados y registros exactamente como salen de la consulta,
    ' sin renombres ni adiciones. Los saldos se escriben como numero; el resto tal cual.
    Private Sub EscribirHojaOriginalGastos(ByVal hoja As Excel.Worksheet, ByVal dt As DataTable)
        ' Writes the whole DataTable in one range assignment and turns it into an Excel table.
        ' Widths are estimated: header length plus 2, raised to the longest value or to 14 for
        ' amount columns, then times 1.1 plus 1, clamped to 6..50; a column whose longest value
        ' has 40 characters gets 45.
        Dim filas As Integer = dt.Rows.Count
        Dim columnas As Integer = dt.Columns.Count

        Dim datos(filas, columnas - 1) As Object
        For c As Integer = 0 To columnas - 1
            datos(0, c) = dt.Columns(c).ColumnName
            If dt.Columns(c).ColumnName.Equals("CUENTA CONTABLE", StringComparison.OrdinalIgnoreCase) OrElse
               dt.Columns(c).ColumnName.Equals("CUENTA MAYOR", StringComparison.OrdinalIgnoreCase) Then
                ' Set before the values are written, so Excel stores account codes as text from
                ' the start and keeps leading zeros.
                hoja.Columns(c + 1).NumberFormat = "@"   ' como texto, no como numero
            End If
        Next

        ' Amount columns are the ones named SALDO ANTERIOR, DEBE, HABER or NETO, compared
        ' upper-cased.
        Dim esImporte(columnas - 1) As Boolean
        For c As Integer = 0 To columnas - 1
            Dim n As String = dt.Columns(c).ColumnName.ToUpper()
            esImporte(c) = (n = "SALDO ANTERIOR" OrElse n = "DEBE" OrElse n = "HABER" OrElse n = "NETO")
        Next

        Dim anchos(columnas - 1) As Integer
        For c As Integer = 0 To columnas - 1
            anchos(c) = dt.Columns(c).ColumnName.Length + 2
        Next

        For r As Integer = 0 To filas - 1
            For c As Integer = 0 To columnas - 1
                Dim valor As Object = dt.Rows(r)(c)
                If IsDBNull(valor) Then
                    datos(r + 1, c) = Nothing
                    Continue For
                End If

                ' Amount columns are parsed to Double so Excel can sum and sort them; their width
                ' is only raised to 14, not measured from the values.
                If esImporte(c) Then
                    datos(r + 1, c) = ParsearImporte(valor)
                    If AnchoBloqueDetalle > anchos(c) Then anchos(c) = AnchoBloqueDetalle
                Else
                    datos(r + 1, c) = valor
                    Dim l As Integer = Convert.ToString(valor).Length
                    If l > anchos(c) Then anchos(c) = l
                End If
            Next
        Next

        For c As Integer = 0 To columnas - 1
            ' The two-decimal format covers whole columns, header included; the header stays text.
            If esImporte(c) Then hoja.Columns(c + 1).NumberFormat = "#,##0.00"
        Next

        Dim rangoTabla As Excel.Range = hoja.Range("A1").Resize(filas + 1, columnas)
        rangoTabla.Value = datos
        hoja.ListObjects.Add(Excel.XlListObjectSourceType.xlSrcRange, rangoTabla, , Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8"

        For c As Integer = 0 To columnas - 1
            hoja.Columns(c + 1).ColumnWidth = Math.Max(6.0, Math.Min(50.0, anchos(c) * 1.1 + 1.0))
        Next
    End Sub

    ' Arma un bloque de empresa con su color y su estilo de tabla
    Private Function NuevoBloque(ByVal nombre As String, ByVal filas As List(Of Object()), ByVal indice As Integer, ByVal esConsolidado As Boolean) As BloqueEmpresa
        ' Chooses a block's look by position: the first and second companies get their own color
        ' and table style, every later company shares a third pair, and the consolidated block is
        ' dark gray whatever index it receives. Color is reused by the title band and summary
        ' headers, EstiloTabla by the detail table.
        Dim bloque As New BloqueEmpresa With {.Nombre = nombre, .NombreCorto = If(esConsolidado, "CONSOLIDADO", nombre), .Filas = filas}
        If esConsolidado Then
            bloque.Color = RGB(64, 64, 64)
            bloque.EstiloTabla = "TableStyleMedium4"
        ElseIf indice = 0 Then
            bloque.Color = RGB(31, 78, 121)
            bloque.EstiloTabla = "TableStyleMedium2"
        ElseIf indice = 1 Then
            bloque.Color = RGB(56, 87, 35)
            bloque.EstiloTabla = "TableStyleMedium7"
        Else
            bloque.Color = RGB(158, 72, 14)
            bloque.EstiloTabla = "TableStyleMedium3"
        End If
        Return bloque
    End Function

    ''' <summary>
    ''' Lays out company blocks side by side from column 1, each step being the block width plus 2
    ''' spacer columns: 24 columns with summaries (blocks at 1, 25, 49) and 16 without (1, 17, 33).
    ''' A CONSOLIDADO block holding all rows is added only when more than one company is present.
    ''' Details and summaries are written first, then the row 1 title bands with links to the other
    ''' blocks, then the top two rows are frozen.
    ''' </summary>
    Private Sub EscribirHojaPorEmpresa(ByVal hoja As Excel.Worksheet, ByVal filas As List(Of Object()),
        ByVal titulo As String, ByVal fechaPeriodo As Date, ByVal conResumen As Boolean)

        Dim empresas As List(Of String) = EmpresasDeLasFilas(filas)
        Dim anchoBloque As Integer = If(conResumen, AnchoBloqueCompleto, AnchoBloqueDetalle)
        Dim anchoPaso As Integer = anchoBloque + ColumnasSeparador

        Dim bloques As New List(Of BloqueEmpresa)
        For e As Integer = 0 To empresas.Count - 1
            Dim emp As String = empresas(e)
            ' Rows are matched on the same trimmed, upper-cased company value that
            ' EmpresasDeLasFilas returns, so each row lands in exactly one company block.
            bloques.Add(NuevoBloque(emp, filas.Where(Function(f) UCase(Convert.ToString(f(0)).Trim()) = emp).ToList(), e, False))
        Next
        If empresas.Count > 1 Then
            bloques.Add(NuevoBloque("CONSOLIDADO " & String.Join(" + ", empresas), filas, bloques.Count, True))
        End If

        ' Detalle de cada empresa uno a la derecha del otro, con su resumen a la derecha si aplica
        For b As Integer = 0 To bloques.Count - 1
            Dim colD As Integer = 1 + b * anchoPaso
            EscribirHojaDetalleGastos(hoja, bloques(b).Filas, FilaEncabezadoBloque, colD, bloques(b).EstiloTabla)
            AplicarAnchosDetalle(hoja, colD)
            Marca("   " & titulo & " / " & bloques(b).NombreCorto & ": detalle (" & bloques(b).Filas.Count & " filas)")
            If conResumen Then
                EscribirResumenSucursalGastos(hoja, bloques(b).Filas, bloques(b).Nombre & " " & titulo, fechaPeriodo, FilaEncabezadoBloque, colD, bloques(b).Color)
                Marca("   " & titulo & " / " & bloques(b).NombreCorto & ": resumen")
            End If
            ' A gray separator follows every block but the last, in the first column past the
            ' block: with summaries block 0 ends at column 22, the gray strip is column 23 and
            ' column 24 is spacing.
            If b < bloques.Count - 1 Then PintarSeparador(hoja, colD + anchoBloque)
        Next b

        ' Banda de bloques sobre el detalle: un titulo (a manera de boton) por cada empresa,
        ' con vinculos para saltar entre bloques
        For b As Integer = 0 To bloques.Count - 1
            Dim colD As Integer = 1 + b * anchoPaso
            Dim enlaces As New List(Of KeyValuePair(Of String, Integer))
            For o As Integer = 0 To bloques.Count - 1
                If o <> b Then
                    ' The link text points left or right depending on where the target block is;
                    ' the target is row 1 of that block's first column.
                    enlaces.Add(New KeyValuePair(Of String, Integer)((If(o < b, "‹ Ir a ", "Ir a ")) & bloques(o).NombreCorto & (If(o > b, " ›", "")), 1 + o * anchoPaso))
                End If
            Next
            EscribirTituloBloque(hoja, colD, anchoBloque, bloques(b).Nombre & "   |   " & titulo, bloques(b).Color, enlaces)
        Next b

        CongelarEncabezado(hoja, 2)
    End Sub

    ''' <summary>
    ''' Distinct companies, trimmed and upper-cased, with the codes in ordenPreferido first in that
    ''' order; all others share sort position 2 and follow alphabetically.
    ''' </summary>
    Private Function EmpresasDeLasFilas(ByVal filas As List(Of Object())) As List(Of String)
        Dim ordenPreferido() As String = {"EAGLE", "LINCOLN"}
        Return filas.Select(Function(f) UCase(Convert.ToString(f(0)).Trim())).Distinct() _
            .OrderBy(Function(e) If(Array.IndexOf(ordenPreferido, e) >= 0, Array.IndexOf(ordenPreferido, e), ordenPreferido.Length)).ThenBy(Function(e) e).ToList()
    End Function

    ''' <summary>
    ''' Builds an A1-style address from a row and a 1-based column, for example row 6, column 18
    ''' gives R6, or $R$6 when absoluta is True.
    ''' </summary>
    Private Function Celda(ByVal hoja As Excel.Worksheet, ByVal fila As Integer, ByVal columna As Integer, Optional ByVal absoluta As Boolean = False) As String
        Dim letras As String = LetraColumna(columna)
        If Not absoluta Then Return letras & fila.ToString()
        Return "$" & letras & "$" & fila.ToString()
    End Function

    ''' <summary>
    ''' Converts a 1-based column number to letters in bijective base 26: for 28, (27 Mod 26) = 1
    ''' gives B, then 27 \ 26 = 1 gives A, so the result is AB. Zero or a negative number gives an
    ''' empty string.
    ''' </summary>
    Private Function LetraColumna(ByVal columna As Integer) As String
        Dim letras As String = ""
        Do While columna > 0
            Dim resto As Integer = (columna - 1) Mod 26
            letras = Chr(65 + resto) & letras
            columna = (columna - 1) \ 26
        Loop
        Return letras
    End Function

    ''' <summary>
    ''' Returns the rectangular range between two cells given as row/column numbers, going through
    ''' their text addresses.
    ''' </summary>
    Private Function Rango(ByVal hoja As Excel.Worksheet, ByVal fila1 As Integer, ByVal col1 As Integer, ByVal fila2 As Integer, ByVal col2 As Integer) As Excel.Range
        Return hoja.Range(Celda(hoja, fila1, col1) & ":" & Celda(hoja, fila2, col2))
    End Function

    ''' <summary>
    ''' Joins many range addresses with commas into multi-area ranges and applies the formatting
    ''' action once per batch, starting a new batch before the joined text would pass 250
    ''' characters. Hundreds of small formatting calls thus become a few calls to Excel. An empty
    ''' list applies nothing.
    ''' </summary>
    Private Sub FormatearPorLotes(ByVal hoja As Excel.Worksheet, ByVal direcciones As List(Of String), ByVal aplicar As Action(Of Excel.Range))
        ' La dirección de un rango admite un número limitado de caracteres; se lotea para no rebasarlo
        Dim acumulado As New System.Text.StringBuilder()
        For Each d As String In direcciones
            ' The check only fires when something is already accumulated, so a single address
            ' longer than 250 characters still goes alone into its own batch.
            If acumulado.Length > 0 AndAlso acumulado.Length + d.Length + 1 > 250 Then
                aplicar(hoja.Range(acumulado.ToString()))
                acumulado.Clear()
            End If
            If acumulado.Length > 0 Then acumulado.Append(","c)
            acumulado.Append(d)
        Next
        If acumulado.Length > 0 Then aplicar(hoja.Range(acumulado.ToString()))
    End Sub

    ' Titulo de bloque con vinculos para saltar entre empresas
    Private Sub EscribirTituloBloque(ByVal hoja As Excel.Worksheet, ByVal colInicio As Integer, ByVal ancho As Integer, ByVal texto As String, ByVal color As Integer, ByVal enlaces As List(Of KeyValuePair(Of String, Integer)))
        ' Paints row 1 across the whole block width as a colored band, writes the title in its
        ' first cell, then places the links from the fifth column of the block on, one every two
        ' columns. Each link targets a cell of this same sheet; the sheet name is quoted with
        ' inner apostrophes doubled, as Excel references require.
        With Rango(hoja, 1, colInicio, 1, colInicio + ancho - 1)
            .Interior.Color = color
            .Font.Bold = True
            .Font.Size = 12
            .Font.Color = RGB(255, 255, 255)
            .VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
            .RowHeight = 24
        End With
        hoja.Cells(1, colInicio).Value = texto

        Dim colL As Integer = colInicio + 4
        For Each pareja As KeyValuePair(Of String, Integer) In enlaces
            Try
                Dim celdaV As Excel.Range = hoja.Cells(1, colL)
                hoja.Hyperlinks.Add(celdaV, "", "'" & hoja.Name.Replace("'", "''") & "'!" & Celda(hoja, 1, pareja.Value), , pareja.Key)
                With celdaV.Font
                    .Bold = False
                    .Italic = True
                    .Size = 10
                    .Color = RGB(255, 255, 255)
                    .Underline = True
                End With
            Catch
            End Try
            ' Each link sits in its own Try, so one failing link does not stop the others, and the
            ' column still advances by two.
            colL += 2
        Next
    End Sub

    ''' <summary>
    ''' A narrow gray column right after a block plus one plain column of width 2; together they
    ''' fill the two-column step between blocks.
    ''' </summary>
    Private Sub PintarSeparador(ByVal hoja As Excel.Worksheet, ByVal columna As Integer)
        With CType(hoja.Columns(columna), Excel.Range)
            .ColumnWidth = 1.5
            .Interior.Color = RGB(191, 191, 191)
        End With
        CType(hoja.Columns(columna + 1), Excel.Range).ColumnWidth = ColumnasSeparador
    End Sub

    ' Calcula anchos de columna del detalle en caracteres (se capan a los anchos maximos definidos)
    Private Function CalcularAnchosDetalle(ByVal detalle As List(Of Object())) As Double()
        ' Upper limits per detail column, in EncabezadosDetalle order. Each width starts at header
        ' length + 2 and is raised to the longest value, Doubles being measured as #,##0.00 text;
        ' the result is length × 1.1 + 1, kept between 6 and the limit. For example 1234567.5
        ' formats as 1,234,567.50 (12 characters) and gives 14.2, under the limit of 16.
        Dim anchosMax() As Double = {14, 14, 9, 10, 20, 12, 32, 10, 6, 45, 16, 16, 16, 16}
        Dim anchos(EncabezadosDetalle.Length - 1) As Integer
        For i As Integer = 0 To EncabezadosDetalle.Length - 1
            anchos(i) = EncabezadosDetalle(i).Length + 2
        Next

        For Each fila As Object() In detalle
            For i As Integer = 0 To EncabezadosDetalle.Length - 1
                Dim valor As Object = fila(i)
                If valor IsNot Nothing Then
                    Dim longitud As Integer
                    If TypeOf valor Is Double Then
                        longitud = CDbl(valor).ToString("#,##0.00", Globalization.CultureInfo.InvariantCulture).Length
                    Else
                        longitud = Convert.ToString(valor).Length
                    End If
                    If longitud > anchos(i) Then anchos(i) = longitud
                End If
            Next
        Next

        Dim resultado(EncabezadosDetalle.Length - 1) As Double
        For i As Integer = 0 To resultado.Length - 1
            resultado(i) = Math.Max(6.0, Math.Min(anchosMax(i), anchos(i) * 1.1 + 1.0))
        Next
        Return resultado
    End Function

    ''' <summary>
    ''' Applies the shared widths to the 14 detail columns starting at colInicio; _anchosDetalle
    ''' must already be set by CalcularAnchosDetalle.
    ''' </summary>
    Private Sub AplicarAnchosDetalle(ByVal hoja As Excel.Worksheet, ByVal colInicio As Integer)
        For i As Integer = 0 To _anchosDetalle.Length - 1
            CType(hoja.Columns(colInicio + i), Excel.Range).ColumnWidth = _anchosDetalle(i)
        Next
    End Sub

    ' Detalle: renglon por cuenta y sucursal con tabla de Excel e importes numericos
    Private Sub EscribirHojaDetalleGastos(ByVal hoja As Excel.Worksheet, ByVal filasDetalle As List(Of Object()), ByVal filaInicio As Integer, ByVal colInicio As Integer, ByVal estiloTabla As String)
        ' Header row and one row per detail entry are written in one range assignment at
        ' filaInicio/colInicio and made an Excel table with the block's style; the array has Count
        ' + 1 rows, so an empty list still writes the header row.
        Dim datos(filasDetalle.Count, EncabezadosDetalle.Length - 1) As Object
        For c As Integer = 0 To EncabezadosDetalle.Length - 1
            datos(0, c) = EncabezadosDetalle(c)
        Next
        For f As Integer = 0 To filasDetalle.Count - 1
            For c As Integer = 0 To EncabezadosDetalle.Length - 1
                datos(f + 1, c) = filasDetalle(f)(c)
            Next
        Next

        ' Cuentas como texto para no perder ceros a la izquierda
        hoja.Columns(colInicio + 4).NumberFormat = "@"   ' CUENTA CONTABLE
        hoja.Columns(colInicio + 5).NumberFormat = "@"   ' CUENTA REF
        hoja.Columns(colInicio + 7).NumberFormat = "@"   ' CTA MAYOR

        ' The range covers the header plus every data row, the same shape as datos; the text
        ' formats above were set before this write so account codes stay text.
        Dim rangoTabla As Excel.Range = hoja.Cells(filaInicio, colInicio).Resize(filasDetalle.Count + 1, EncabezadosDetalle.Length)
        rangoTabla.Value = datos
        hoja.ListObjects.Add(Excel.XlListObjectSourceType.xlSrcRange, rangoTabla, , Excel.XlYesNoGuess.xlYes).TableStyle = estiloTabla

        ' Importes numericos para que sumen, ordenen y se puedan filtrar
        If filasDetalle.Count > 0 Then
            ' Amounts are at offsets 10 to 13 (SDO ANT, DEBE, HABER, NETO); the format is skipped
            ' when there are no rows, since a zero-row Resize is not a valid range in Excel.
            CType(hoja.Cells(filaInicio + 1, colInicio + 10).Resize(filasDetalle.Count, 4), Excel.Range).NumberFormat = "#,##0.00"
        End If
    End Sub

    ' Congela las primeras filas de la hoja como encabezado
    Private Sub CongelarEncabezado(ByVal hoja As Excel.Worksheet, Optional ByVal filas As Integer = 1)
        ' FreezePanes acts on the active window, so the sheet is activated first; panes are
        ' unfrozen, split below the given rows with no column split, and frozen again. Any error
        ' is ignored so freezing never stops an export.
        Try
            hoja.Activate()
            With hoja.Application.ActiveWindow
                .FreezePanes = False
                .SplitColumn = 0
                .SplitRow = filas
                .FreezePanes = True
            End With
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Fills the columns at block offsets 15 to 18 and 20 to 21 beside a detail block with three
    ''' tables: net by concept with type and share, FIJO/VARIABLE/unclassified totals below it, and
    ''' a concept-by-name breakdown. Concepts are grouped by detail position 6, typed by the first
    ''' non-empty type in the group and sorted by net, largest first. Returns the furthest row used,
    ''' or filaInicio when there are no rows.
    ''' </summary>
    Private Function EscribirResumenSucursalGastos(ByVal hoja As Excel.Worksheet, ByVal filasSuc As List(Of Object()),
        ByVal sucursal As String, ByVal fechaPeriodo As Date, ByVal filaInicio As Integer, ByVal colInicio As Integer, ByVal colorEncabezado As Integer) As Integer

        Dim conceptos = filasSuc.GroupBy(Function(f) Convert.ToString(f(6))) _
                    .Select(Function(g) New With {.Concepto = g.Key,
                        .Tipo = If(g.Select(Function(f) Convert.ToString(f(3))).FirstOrDefault(Function(t) t <> ""), ""),
                        .Neto = g.Sum(Function(f) Convert.ToDouble(f(13)))}) _
                    .OrderByDescending(Function(x) x.Neto).ToList()

        If conceptos.Count = 0 Then Return filaInicio

        ' With a block at column 1 these are columns P, Q, R, S and U, V; offset 19 (column T) is
        ' the spacer between the two summary areas.
        Dim c2 As Integer = colInicio + 15
        Dim c3 As Integer = colInicio + 16
        Dim c4 As Integer = colInicio + 17
        Dim c5 As Integer = colInicio + 18
        Dim c7 As Integer = colInicio + 20
        Dim c8 As Integer = colInicio + 21
        ' Rows: title at filaInicio, concepts from filaInicio + 1, totals right after the last
        ' concept. With filaInicio 2 and three concepts, concepts use rows 3 to 5 and totals row
        ' 6.
        Dim filaTot As Integer = filaInicio + 1
        Dim filaUltima As Integer = filaInicio + conceptos.Count + 1

        Dim colorEtiqueta As Integer = RGB(217, 217, 217)
        Dim colorBorde As Integer = RGB(191, 191, 191)
        Dim colorFila As Integer = RGB(191, 191, 191)
        Dim colorFijo As Integer = RGB(221, 235, 247)
        Dim colorVariable As Integer = RGB(252, 228, 214)

        ' Titulo, encabezados y formatos de la tabla
        Dim titulo(0, 3) As Object
        titulo(0, 0) = "GASTOS POR CONCEPTO " & sucursal
        titulo(0, 1) = "TIPO"
        ' The period header is a Date, shown as month-year by the format set just below.
        titulo(0, 2) = fechaPeriodo
        titulo(0, 3) = "%"
        Rango(hoja, filaInicio, c2, filaInicio, c5).Value = titulo
        hoja.Cells(filaInicio, c4).NumberFormat = "mmm-yy"
        With Rango(hoja, filaInicio, c2, filaInicio, c5)
            .Font.Bold = True
            .Font.Color = RGB(255, 255, 255)
            .Interior.Color = colorEncabezado
        End With
        ' Absolute address of the amount total, for example $R$6, so every share formula divides
        ' by the same cell.
        Dim totalesAbs As String = Celda(hoja, filaUltima, c4, True)

        ' Filas de conceptos con su porcentaje de participacion sobre el total
        Dim itemsDatos(conceptos.Count - 1, 3) As Object
        Dim huboSinTipo As Boolean = False
        For i As Integer = 0 To conceptos.Count - 1
            itemsDatos(i, 0) = conceptos(i).Concepto
            ' A blank type is written as Nothing, leaving an empty cell that the SIN CLASIFICAR
            ' SUMIF (criterion "") matches; huboSinTipo records that such a concept exists.
            itemsDatos(i, 1) = If(conceptos(i).Tipo = "", CStr(Nothing), conceptos(i).Tipo)
            itemsDatos(i, 2) = conceptos(i).Neto
            ' Share of each concept over the total, for example =R3/$R$6 for the first concept in
            ' the layout above.
            itemsDatos(i, 3) = "=" & Celda(hoja, filaTot + i, c4, False) & "/" & totalesAbs
            If conceptos(i).Tipo = "" Then huboSinTipo = True
        Next
        ' Writing through Formula lets texts, numbers and formula strings share one array; entries
        ' starting with = are evaluated by Excel.
        Rango(hoja, filaTot, c2, filaUltima - 1, c5).Formula = itemsDatos
        Dim colImp As String = Celda(hoja, filaTot, c4, False) & ":" & Celda(hoja, filaUltima - 1, c4, False)
        Dim colTipo As String = Celda(hoja, filaTot, c3, False) & ":" & Celda(hoja, filaUltima - 1, c3, False)

        ' Renglon de totales de la tabla
        Dim totales(0, 3) As Object
        totales(0, 0) = "TOTALES"
        totales(0, 1) = Nothing
        totales(0, 2) = "=SUM(" & colImp & ")"
        totales(0, 3) = "=SUM(" & Celda(hoja, filaTot, c5, False) & ":" & Celda(hoja, filaUltima - 1, c5, False) & ")"
        Rango(hoja, filaUltima, c2, filaUltima, c5).Formula = totales
        With Rango(hoja, filaUltima, c2, filaUltima, c5)
            .Font.Bold = True
            .Interior.Color = colorFila
        End With

        ' Formatos numericos, barras de datos en el porcentaje y color por tipo
        Rango(hoja, filaTot, c4, filaUltima, c4).NumberFormat = FormatoContable
        Rango(hoja, filaTot, c5, filaUltima, c5).NumberFormat = "0.00%"
        Rango(hoja, filaTot, c3, filaUltima - 1, c3).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        Rango(hoja, filaInicio, c2, filaUltima, c5).Borders.Color = colorBorde
        Try
            ' Data bars and the FIJO/VARIABLE fills are extras; any failure here is ignored so the
            ' rest of the summary is still written.
            Rango(hoja, filaTot, c5, filaUltima - 1, c5).FormatConditions.AddDatabar()
            With CType(hoja.Range(colTipo, Type.Missing), Excel.Range)
                CType(.FormatConditions.Add(Excel.XlFormatConditionType.xlCellValue, Excel.XlFormatConditionOperator.xlEqual, "=""FIJO""", Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing), Excel.FormatCondition).Interior.Color = colorFijo
                CType(.FormatConditions.Add(Excel.XlFormatConditionType.xlCellValue, Excel.XlFormatConditionOperator.xlEqual, "=""VARIABLE""", Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing), Excel.FormatCondition).Interior.Color = colorVariable
            End With
        Catch
        End Try

        ' Resumen: fijo vs variable vs sin clasificar, con importe y porcentaje
        Dim filaGrupo As Integer = filaUltima + 2
        Dim grupos As New List(Of String) From {"FIJO", "VARIABLE"}
        If huboSinTipo Then grupos.Add("SIN CLASIFICAR")

        ' Importes del resumen con formula SUMIF sobre los conceptos (FIJO / VARIABLE / "")
        Dim resumen(grupos.Count, 3) As Object
        resumen(0, 0) = "RESUMEN FIJO / VARIABLE " & sucursal
        resumen(0, 1) = Nothing
        resumen(0, 2) = "IMPORTE"
        resumen(0, 3) = "%"

        For g As Integer = 0 To grupos.Count - 1
            Dim filaG As Integer = filaGrupo + 1 + g
            Dim cond As String = If(grupos(g) = "SIN CLASIFICAR", """""", """" & grupos(g) & """")
            resumen(g + 1, 0) = grupos(g)
            resumen(g + 1, 1) = Nothing
            ' Each group sums the concept amounts whose type cell equals the group name, or is
            ' blank for SIN CLASIFICAR; the share returns 0 when the total is 0.
            resumen(g + 1, 2) = "=SUMIF(" & colTipo & "," & cond & "," & colImp & ")"
            resumen(g + 1, 3) = "=IF(" & totalesAbs & "=0,0," & Celda(hoja, filaG, c4, False) & "/" & totalesAbs & ")"
        Next
        Dim filaUltimoGrupo As Integer = filaGrupo + grupos.Count
        Rango(hoja, filaGrupo, c2, filaUltimoGrupo, c5).Formula = resumen

        With Rango(hoja, filaGrupo, c2, filaGrupo, c5)
            .Font.Bold = True
            .Font.Color = RGB(255, 255, 255)
            .Interior.Color = colorEncabezado
        End With
        Rango(hoja, filaGrupo + 1, c2, filaUltimoGrupo, c2).Font.Bold = True
        Rango(hoja, filaGrupo + 1, c4, filaUltimoGrupo, c4).NumberFormat = FormatoContable
        Rango(hoja, filaGrupo + 1, c5, filaUltimoGrupo, c5).NumberFormat = "0.00%"
        Rango(hoja, filaGrupo, c2, filaUltimoGrupo, c5).Borders.Color = colorBorde
        ' Row offsets 1 and 2 are FIJO and VARIABLE because grupos always starts with those two.
        hoja.Cells(filaGrupo + 1, c2).Interior.Color = colorFijo
        hoja.Cells(filaGrupo + 2, c2).Interior.Color = colorVariable

        ' Tercera parte: concepto y empleado de cada concepto, con subtotales y total
        Dim filas2 As New List(Of Object())
        ' Third table, in the last two columns from filaInicio: a header, then each concept
        ' followed by one row per NOMBRE (detail position 9) within it, largest net first, and a
        ' closing TOTAL GENERAL row.
        Dim subRangos As New List(Of String)      ' renglones de concepto, en negritas y sombreados
        Dim subRangosEmp As New List(Of String)   ' renglones de empleado/proveedor, con sangria

        filas2.Add({"CONCEPTO / EMPLEADO", "NETO"})

        Dim totalGen As Double = 0
        For Each concepto In conceptos
            Dim c As String = concepto.Concepto
            totalGen += concepto.Neto
            filas2.Add({c, concepto.Neto})
            ' Row of the concept just added: the header sits at filaInicio, so the first concept
            ' is at filaInicio + 1 and its names follow directly below it.
            Dim renglonConcepto As Integer = filaInicio + filas2.Count - 1
            subRangos.Add(Celda(hoja, renglonConcepto, c7, False) & ":" & Celda(hoja, renglonConcepto, c8, False))
            ' Names are grouped only within this concept, so the same name can appear under
            ' several concepts.
            Dim porEmpleado = filasSuc.Where(Function(f) Convert.ToString(f(6)) = c) _
                        .GroupBy(Function(f) Convert.ToString(f(9))) _
                        .Select(Function(g) New With {.Nombre = g.Key, .Neto = g.Sum(Function(f) Convert.ToDouble(f(13)))}) _
                        .OrderByDescending(Function(x) x.Neto).ToList()
            For Each empleado In porEmpleado
                filas2.Add({empleado.Nombre, empleado.Neto})
            Next
            If porEmpleado.Count > 0 Then
                subRangosEmp.Add(Celda(hoja, renglonConcepto + 1, c7, False) & ":" &
                    Celda(hoja, renglonConcepto + porEmpleado.Count, c7, False))
            End If
        Next
        filas2.Add({"TOTAL GENERAL", totalGen})

        Dim filaTotal As Integer = filaInicio + filas2.Count - 1
        Dim datos2(filas2.Count - 1, 1) As Object
        For i As Integer = 0 To filas2.Count - 1
            datos2(i, 0) = filas2(i)(0)
            datos2(i, 1) = filas2(i)(1)
        Next
        ' The third table is written in one assignment from the header row down to TOTAL GENERAL.
        Rango(hoja, filaInicio, c7, filaTotal, c8).Value = datos2
        Rango(hoja, filaInicio + 1, c8, filaTotal, c8).NumberFormat = FormatoContable
        With Rango(hoja, filaInicio, c7, filaInicio, c8)
            .Font.Bold = True
            .Font.Color = RGB(255, 255, 255)
            .Interior.Color = colorEncabezado
        End With
        ' Concept rows and name rows are formatted through batched multi-area ranges, since a
        ' branch can produce hundreds of them.
        FormatearPorLotes(hoja, subRangos, Sub(r As Excel.Range)
                                               r.Font.Bold = True
                                               r.Interior.Color = colorEtiqueta
                                           End Sub)
        FormatearPorLotes(hoja, subRangosEmp, Sub(r As Excel.Range) r.IndentLevel = 2)
        ' Renglon de total general
        With Rango(hoja, filaTotal, c7, filaTotal, c8)
            .Font.Bold = True
            .Interior.Color = colorFila
        End With
        Rango(hoja, filaInicio, c7, filaTotal, c8).Borders.Color = colorBorde

        ' Separadores y anchos de columna
        CType(hoja.Columns(colInicio + AnchoBloqueDetalle), Excel.Range).ColumnWidth = ColumnasSeparador
        ' Fixed widths for the summary columns; the spacer columns at offsets 14 and 19 get the
        ' narrow spacer width.
        CType(hoja.Columns(c2), Excel.Range).ColumnWidth = 44
        CType(hoja.Columns(c3), Excel.Range).ColumnWidth = 11
        CType(hoja.Columns(c4), Excel.Range).ColumnWidth = 15
        CType(hoja.Columns(c5), Excel.Range).ColumnWidth = 12
        CType(hoja.Columns(colInicio + 19), Excel.Range).ColumnWidth = ColumnasSeparador
        CType(hoja.Columns(c7), Excel.Range).ColumnWidth = 48
        CType(hoja.Columns(c8), Excel.Range).ColumnWidth = 15
        ' Furthest row used by either summary area.
        Return Math.Max(filaUltimoGrupo, filaTotal)
    End Function

    ' Exporta el estado de resultados por sucursal y por zona (P&L) a partir de las 5 tablas
    ' de la consulta: 1) saldos agregados por empresa/sucursal/concepto, 2) litros por sucursal,
    ' 3) intercia, 4) rep com y 5) zonas. Aqui se pivotea a columnas por sucursal (o por
    ' empresa consolidada), CORPORATIVO se prorratea por litros y se calcula el pie ejecutivo.
    Public Sub ExportarEdoResultadosZonaSuc(ByVal tablas As List(Of DataTable), ByVal empresaFiltro As String, ByVal ejercicio As Integer, ByVal mesInicio As Integer, ByVal mesFin As Integer)

        ' The five tables are read by position; extra tables are accepted and ignored. Without
        ' balances there is nothing to report, so the export stops with a message.
        If tablas Is Nothing OrElse tablas.Count < 5 Then
            MsgBox("El procedimiento no regreso las 5 tablas del P&L (saldos, litros, intercia, rep com y zonas).", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If tablas(0).Rows.Count = 0 Then
            MsgBox("No hay saldos contables para el periodo y las sucursales seleccionadas.", MsgBoxStyle.Information)
            Exit Sub
        End If

        _cronometro = Stopwatch.StartNew()
        ' All five tables are read and aggregated once; every sheet below works from this DatosPL.
        Dim d As DatosPL = CargarDatosPL(tablas)

        ' Si el filtro pide todas las empresas ("-"), queda una hoja CONSOLIDADO antes
        ' de las hojas por empresa, igual que en el consolidado de gastos
        Dim conConsolidado As Boolean = (empresaFiltro = "-" OrElse empresaFiltro = "CONCILIADO") AndAlso d.Empresas.Count > 1

        ' The long label names the month or month range plus the four-digit year for titles; the
        ' short one appends the two-digit year for sheet names, so mesInicio 1 and mesFin 3 give
        ' ENE-MAR followed by the last two digits of ejercicio.
        Dim periodoLargo As String = If(mesInicio = mesFin,
            MesesAbrev(mesFin - 1) & " " & CStr(ejercicio),
            MesesAbrev(mesInicio - 1) & "-" & MesesAbrev(mesFin - 1) & " " & CStr(ejercicio))
        Dim periodoCorto As String = If(mesInicio = mesFin,
            MesesAbrev(mesFin - 1) & Format(ejercicio Mod 100, "00"),
            MesesAbrev(mesInicio - 1) & "-" & MesesAbrev(mesFin - 1) & Format(ejercicio Mod 100, "00"))

        Marca("P&L datos cargados: " & d.Sucursales.Count & " sucursales, empresas " & String.Join("+", d.Empresas))

        Dim app As Excel.Application = Nothing
        Try
            app = New Excel.Application() With {.Visible = False, .DisplayAlerts = False, .ScreenUpdating = False, .EnableEvents = False}
            Dim libro As Excel.Workbook = app.Workbooks.Add()
            app.Calculation = Excel.XlCalculation.xlCalculationManual

            ' Sheet-name registry for this workbook, so repeated names get a numbered suffix.
            Dim usados As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim sh As Excel.Worksheet = libro.Sheets(1)
            Dim primera As Boolean = True

            ' Una hoja por ambito (empresa o CONSOLIDADO), cada una con sus propias zonas,
            ' litros, CORPORATIVO prorrateado y pie ejecutivo
            Dim ambitos As New List(Of String)
            ' With the consolidated view the sheets are CONSOLIDADO followed by the two company
            ' codes listed here, in that fixed order; otherwise a single sheet for the first
            ' company in CargarDatosPL's ordering.
            If conConsolidado Then
                ambitos.Add("CONSOLIDADO")
                ambitos.Add("EAGLE")
                ambitos.Add("LINCOLN")
            Else
                ambitos.Add(d.Empresas(0))
            End If

            For Each ambito As String In ambitos
                ' The first scope reuses the workbook's initial sheet; every later one is inserted
                ' after the previous, so sheet order matches ambitos.
                If Not primera Then sh = libro.Sheets.Add(After:=sh)
                primera = False
                sh.Name = NombreHojaExcel("P&L " & ambito & " " & periodoCorto, usados)
                EscribirHojaPLSucursales(sh, d, ambito, periodoLargo)
                Marca("P&L hoja " & ambito)
            Next ambito

            ' La hoja por zona arma las zonas del ambito principal;
            ' CORPORATIVO se prorratea por litros dentro de cada zona
            Dim ambitoZona As String = ambitos(0)
            sh = libro.Sheets.Add(After:=sh)
            sh.Name = NombreHojaExcel("P&L ZONAS " & periodoCorto, usados)
            EscribirHojaPLZonas(sh, d, ambitoZona, periodoLargo)
            Marca("P&L hoja ZONAS")

            sh = libro.Sheets.Add(After:=sh)
            sh.Name = NombreHojaExcel("RESUMEN SUC " & periodoCorto, usados)
            EscribirHojaPLResumen(sh, d, ambitoZona, periodoLargo)
            Marca("P&L hoja RESUMEN")

            sh = libro.Sheets.Add(After:=sh)
            sh.Name = NombreHojaExcel("FUENTES " & periodoCorto, usados)
            ' The sources sheet receives the raw tables rather than the DatosPL aggregation, so
            ' every figure can be traced back to the query.
            EscribirHojaPLFuentes(sh, tablas, periodoLargo)
            Marca("P&L hoja FUENTES")

            app.Calculation = Excel.XlCalculation.xlCalculationAutomatic
            app.ScreenUpdating = True
            app.EnableEvents = True
            ' The first sheet, the P&L of the first scope, is active when Excel is shown.
            CType(libro.Sheets(1), Excel.Worksheet).Activate()
            app.Visible = True
            Marca("P&L listo")

        Catch ex As Exception
            Try
                If app IsNot Nothing Then
                    app.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                    app.ScreenUpdating = True
                    app.EnableEvents = True
                    app.Visible = True
                End If
            Catch
            End Try
            MsgBox("Ocurrió un error al exportar el P&L a Excel: " & ex.Message, MsgBoxStyle.Critical)
        Finally
            If app IsNot Nothing Then
                LiberaObjetoCom(app)
                app = Nothing
            End If
            _cronometro = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

    End Sub

    ''' <summary>
    ''' Aggregated P&amp;L inputs, with every company, branch and concept key trimmed and
    ''' upper-cased by CargarDatosPL. Saldos sums all rows sharing a key; Litros, Intercia and
    ''' RepCom are totals per branch; the zone maps and OrdenZona come from the zones table.
    ''' </summary>
    Private Class DatosPL
        Public Saldos As New Dictionary(Of String, Double)          ' EMPRESA|SUCURSAL|CONCEPTO -> importe
        Public Litros As New Dictionary(Of String, Double)          ' SUCURSAL -> litros
        Public Intercia As New Dictionary(Of String, Double)        ' SUCURSAL -> intercia del periodo
        Public RepCom As New Dictionary(Of String, Double)          ' SUCURSAL -> rep com del periodo
        Public SubzonaDe As New Dictionary(Of String, String)       ' SUCURSAL -> subzona
        Public ZonaDe As New Dictionary(Of String, String)          ' SUCURSAL -> zona
        Public OrdenZona As New List(Of String)                     ' sucursales que si tienen zona, en el orden de la tabla de zonas
        Public Empresas As New List(Of String)
        Public Sucursales As New List(Of String)                    ' sin CORPORATIVO
        Public HayCorporativo As Boolean

        ''' <summary>
        ''' A missing company/branch/concept combination counts as 0, so concepts absent from the
        ''' query add nothing.
        ''' </summary>
        Public Function Saldo(ByVal emp As String, ByVal suc As String, ByVal concepto As String) As Double
            Dim r As Double
            If Saldos.TryGetValue(emp & "|" & suc & "|" & concepto, r) Then Return r
            Return 0
        End Function

        ''' <summary>
        ''' Sums the liters of the given branches; a branch with no liters row adds 0.
        ''' </summary>
        Public Function LitrosDe(ByVal sucs As IEnumerable(Of String)) As Double
            Dim total As Double = 0
            For Each s As String In sucs
                Dim l As Double
                If Litros.TryGetValue(s, l) Then total += l
            Next
            Return total
        End Function
    End Class

    ''' <summary>
    ''' One row of the P&amp;L layout: the key into the computed dictionaries, the printed label,
    ''' the row kind that decides number format and per-liter handling, and whether the row is
    ''' shaded as a subtotal.
    ''' </summary>
    Private Class RenglonPL
        Public Clave As String
        Public Etiqueta As String
        Public Tipo As String            ' M=importe, P=porcentaje, L=$ por litro, Q=litros, B=blanco, T=titulo
        Public Subtotal As Boolean
        Public Sub New(ByVal clave As String, ByVal etiqueta As String, ByVal tipo As String, Optional ByVal subtotal As Boolean = False)
            Me.Clave = clave
            Me.Etiqueta = etiqueta
            Me.Tipo = tipo
            Me.Subtotal = subtotal
        End Sub
    End Class

    ''' <summary>
    ''' Order of the rows on every P&amp;L matrix. Blank (B) and title (T) rows have an empty key
    ''' and print only their label; every other key is looked up in the computed dictionaries, and a
    ''' key missing there prints as 0.
    ''' </summary>
    Private ReadOnly RenglonesPL As RenglonPL() = {
        New RenglonPL("LITROS", "LITROS VENDIDOS", "Q"),
        New RenglonPL("", "", "B"),
        New RenglonPL("VENTAS", "VENTAS", "M"),
        New RenglonPL("DSCTOS", "DSCTOS. Y DEV. S/VENTAS", "M"),
        New RenglonPL("INGNETOS", "INGRESOS NETOS", "M", True),
        New RenglonPL("", "", "B"),
        New RenglonPL("COSTO", "COSTO DE VENTAS", "M"),
        New RenglonPL("DESCCOMP", "DESCUENTOS Y DEV S/COMPRAS", "M"),
        New RenglonPL("COSTONETO", "COSTO DE VENTAS NETO", "M", True),
        New RenglonPL("", "", "B"),
        New RenglonPL("UTBRUTA", "UTILIDAD BRUTA", "M", True),
        New RenglonPL("UTBRUTA_PCT", "UTILIDAD BRUTA (%)", "P"),
        New RenglonPL("UTBRUTA_LT", "UTILIDAD BRUTA $/Lto", "L"),
        New RenglonPL("", "", "B"),
        New RenglonPL("GADMIN", "GASTOS ADMINISTRATIVOS", "M"),
        New RenglonPL("GVENTA", "GASTOS DE VENTA", "M"),
        New RenglonPL("GPERSONAL", "GASTOS OPERATIVOS DEL PERSONAL", "M"),
        New RenglonPL("GOPER", "GASTOS DE OPERACION", "M"),
        New RenglonPL("GCORP", "GASTOS CORPORATIVOS (prorrateo x litros)", "M"),
        New RenglonPL("GTOTAL", "GASTOS TOTALES", "M", True),
        New RenglonPL("", "", "B"),
        New RenglonPL("UTOPER", "UTILIDAD DE OPERACION", "M", True),
        New RenglonPL("UTOPER_PCT", "UTILIDAD DE OPERACION (%)", "P"),
        New RenglonPL("UTOPER_LT", "UTILIDAD DE OPERACION $/Lto", "L"),
        New RenglonPL("", "", "B"),
        New RenglonPL("OTROSING", "OTROS INGRESOS", "M"),
        New RenglonPL("PRODFIN", "PRODUCTOS FINANCIEROS", "M"),
        New RenglonPL("CVAF", "COSTO DE VENTA ACTIVO FIJO", "M"),
        New RenglonPL("GFIN", "GASTOS FINANCIEROS", "M"),
        New RenglonPL("GDEP", "GASTOS DEPRECIACION", "M"),
        New RenglonPL("OGCORP", "OTROS GASTOS CORPORATIVOS (prorrateo x litros)", "M"),
        New RenglonPL("TOTOTROS", "TOTAL OTROS GTOS E INGRESOS", "M", True),
        New RenglonPL("", "", "B"),
        New RenglonPL("UTANTES", "UTILIDAD O PERDIDA ANTES DE IMPUESTOS", "M", True),
        New RenglonPL("UTANTES_PCT", "UTILIDAD O PERDIDA ANTES DE IMPUESTOS (%)", "P"),
        New RenglonPL("UTANTES_LT", "UTILIDAD O PERDIDA ANTES DE IMPUESTOS $/Lto", "L"),
        New RenglonPL("", "", "B"),
        New RenglonPL("IMP", "IMPUESTOS DEL EJERCICIO ACTUAL", "M"),
        New RenglonPL("IMPPRO", "IMPUESTOS PRORRATEADOS X SUC", "M"),
        New RenglonPL("UTDESP", "UTILIDAD O PERDIDA DESPUES DE IMPUESTOS", "M", True),
        New RenglonPL("UTDESP_PCT", "UTILIDAD O PERDIDA DESPUES DE IMPUESTOS (%)", "P"),
        New RenglonPL("UTDESP_LT", "UTILIDAD O PERDIDA DESPUES DE IMPUESTOS $/Lto", "L"),
        New RenglonPL("", "", "B"),
        New RenglonPL("", "ANALISIS POR LITRO Y PUNTO DE EQUILIBRIO", "T"),
        New RenglonPL("PRECIO_LT", "Precio de venta $/Lto (ingresos netos)", "L"),
        New RenglonPL("COSTO_LT", "Costo de venta $/Lto", "L"),
        New RenglonPL("MARGEN_LT", "Margen de contribucion $/Lto", "L"),
        New RenglonPL("GTOS_TODOS", "Gastos operacion + financieros + impuestos", "M"),
        New RenglonPL("PEQ_LT", "Punto de equilibrio (litros)", "Q"),
        New RenglonPL("PEQ_VECES", "Litros vendidos / punto de equilibrio", "L")
    }

    ''' <summary>
    ''' Keys that can be added across columns to build subtotal and total columns. Percentages,
    ''' $/liter values and break-even figures are ratios and are left out; SumarColumnasPL
    ''' recomputes them from the summed amounts. CalcularPL sets every key listed here, which
    ''' SumarColumnasPL relies on when it reads col(clave).
    ''' </summary>
    Private ReadOnly RenglonesAditivos As String() = {
        "LITROS", "VENTAS", "DSCTOS", "INGNETOS", "COSTO", "DESCCOMP", "COSTONETO",
        "UTBRUTA", "GADMIN", "GVENTA", "GPERSONAL", "GOPER", "GCORP", "GTOTAL",
        "UTOPER", "OTROSING", "PRODFIN", "CVAF", "GFIN", "GDEP", "OGCORP", "TOTOTROS",
        "UTANTES", "IMP", "IMPPRO", "UTDESP", "GTOS_TODOS"}

    ' Lee las 5 tablas del P&L y las consolida
    Private Function CargarDatosPL(ByVal tablas As List(Of DataTable)) As DatosPL
        ' Reads the five tables by position. Table 0 fills Saldos, Empresas and Sucursales, with
        ' CORPORATIVO kept out of Sucursales and only raising HayCorporativo. Tables 1 to 4 give
        ' liters, intercia, rep com and zones per branch. Amounts go through ParsearImporte, so
        ' null amounts count as 0 and unreadable ones throw.
        Dim d As New DatosPL

        For Each dr As DataRow In tablas(0).Rows
            Dim emp As String = Convert.ToString(dr("EMPRESA")).Trim().ToUpper()
            Dim suc As String = Convert.ToString(dr("SUCURSAL")).Trim().ToUpper()
            Dim clave As String = emp & "|" & suc & "|" & Convert.ToString(dr("CONCEPTO")).Trim().ToUpper()
            Dim importe As Double = ParsearImporte(dr("IMPORTE"))
            If d.Saldos.ContainsKey(clave) Then
                d.Saldos(clave) += importe
            Else
                d.Saldos.Add(clave, importe)
            End If
            If Not d.Empresas.Contains(emp) Then d.Empresas.Add(emp)
            If suc = "CORPORATIVO" Then
                d.HayCorporativo = True
            ElseIf Not d.Sucursales.Contains(suc) Then
                d.Sucursales.Add(suc)
            End If
        Next
        ' Order: the first known code, then the second, then any other code alphabetically;
        ' Empresas(0) is therefore the primary scope when no consolidated view is built.
        d.Empresas = d.Empresas.OrderBy(Function(e) If(e = "EAGLE", 0, If(e = "LINCOLN", 1, 2))).ThenBy(Function(e) e).ToList()

        ' Litros: una sola fuente, la empresa principal o, si no esta, la primera de la lista
        Dim empLit As String = If(d.Empresas.Contains("EAGLE"), "EAGLE", d.Empresas(0))
        For Each dr As DataRow In tablas(1).Rows
            If Convert.ToString(dr("EMPRESA")).Trim().ToUpper() <> empLit Then Continue For
            Dim suc As String = Convert.ToString(dr("SUCURSAL")).Trim().ToUpper()
            Dim litros As Double = ParsearImporte(dr("LITROS"))
            If d.Litros.ContainsKey(suc) Then
                d.Litros(suc) += litros
            Else
                d.Litros.Add(suc, litros)
            End If
        Next

        For Each dr As DataRow In tablas(2).Rows
            Dim suc As String = Convert.ToString(dr("SUCURSAL")).Trim().ToUpper()
            Dim imp As Double = ParsearImporte(dr("IMPORTE"))
            If d.Intercia.ContainsKey(suc) Then
                d.Intercia(suc) += imp
            Else
                d.Intercia.Add(suc, imp)
            End If
        Next

        For Each dr As DataRow In tablas(3).Rows
            Dim suc As String = Convert.ToString(dr("SUCURSAL")).Trim().ToUpper()
            Dim imp As Double = ParsearImporte(dr("IMPORTE"))
            If d.RepCom.ContainsKey(suc) Then
                d.RepCom(suc) += imp
            Else
                d.RepCom.Add(suc, imp)
            End If
        Next

        ' A branch listed twice keeps its last subzone and zone but is appended to OrdenZona each
        ' time; the ordering below uses its first position.
        For Each dr As DataRow In tablas(4).Rows
            Dim suc As String = Convert.ToString(dr("SUCURSAL")).Trim().ToUpper()
            d.SubzonaDe(suc) = Convert.ToString(dr("SUBZONA")).Trim()
            d.ZonaDe(suc) = Convert.ToString(dr("ZONA")).Trim()
            d.OrdenZona.Add(suc)
        Next

        ' Branches follow the zones table order; branches missing from it get 999 and go last,
        ' alphabetically.
        d.Sucursales = d.Sucursales.OrderBy(Function(s) If(d.OrdenZona.IndexOf(s) >= 0, d.OrdenZona.IndexOf(s), 999)).ThenBy(Function(s) s).ToList()

        ' Toda sucursal sin zona explicita cae en el grupo OTRAS de la hoja por zona
        For Each s As String In d.Sucursales
            If Not d.SubzonaDe.ContainsKey(s) Then
                d.SubzonaDe(s) = "OTRAS"
                d.ZonaDe(s) = "OTRAS"
            End If
        Next

        Return d
    End Function

    ''' <summary>
    ''' Sums one concept over the given branches for one company, or over every company when the
    ''' scope is CONSOLIDADO; a scope that matches no company gives 0.
    ''' </summary>
    Private Function SumaConcepto(ByVal d As DatosPL, ByVal ambito As String, ByVal sucs As IEnumerable(Of String), ByVal concepto As String) As Double
        Dim total As Double = 0
        For Each emp As String In d.Empresas
            If ambito = "CONSOLIDADO" OrElse emp = ambito Then
                For Each suc As String In sucs
                    total += d.Saldo(emp, suc, concepto)
                Next
            End If
        Next
        Return total
    End Function

    ''' <summary>
    ''' Sums per-branch values from one of DatosPL's branch dictionaries, treating absent branches
    ''' as 0.
    ''' </summary>
    Private Function SumaDiccionario(ByVal dic As Dictionary(Of String, Double), ByVal sucs As IEnumerable(Of String)) As Double
        Dim total As Double = 0
        For Each s As String In sucs
            Dim v As Double
            If dic.TryGetValue(s, v) Then total += v
        Next
        Return total
    End Function

    ' Calcula el estado de resultados para un conjunto de sucursales.
    ' La rep com se descuenta de las ventas cuando el ambito incluye a la empresa que la factura;
    ' en el consolidado se eliminan ademas la intercia (de ventas y costo) y la rep com de los gastos de venta.
    ' Los gastos de CORPORATIVO se reparten con el factor de prorrateo recibido (participacion en litros).
    Private Function CalcularPL(ByVal d As DatosPL, ByVal ambito As String, ByVal sucs As List(Of String), ByVal factorProrrateo As Double, ByVal esCorporativo As Boolean) As Dictionary(Of String, Double)
        Dim r As New Dictionary(Of String, Double)
        ' Rep com is removed when the company code tested here is loaded and the scope is that
        ' company or CONSOLIDADO; intercia is removed only in CONSOLIDADO with more than one
        ' company. In the consolidated view rep com thus comes off both ventas and gastos de
        ' venta.
        Dim aplicaEliminaciones As Boolean = (d.Empresas.Contains("LINCOLN") AndAlso (ambito = "LINCOLN" OrElse ambito = "CONSOLIDADO"))
        Dim aplicaIntercia As Boolean = (ambito = "CONSOLIDADO" AndAlso d.Empresas.Count > 1)

        Dim repCom As Double = If(aplicaEliminaciones, SumaDiccionario(d.RepCom, sucs), 0)
        Dim intercia As Double = If(aplicaIntercia, SumaDiccionario(d.Intercia, sucs), 0)

        ' The corporate column carries no liters, so its per-liter ratios come out as 0.
        r("LITROS") = If(esCorporativo, 0, d.LitrosDe(sucs))

        r("VENTAS") = SumaConcepto(d, ambito, sucs, "VENTAS") - repCom - intercia
        ' Discount balances are negated and then added, so INGNETOS is ventas minus the discount
        ' balance; DESCCOMP, OTROSING and PRODFIN use the same sign flip.
        r("DSCTOS") = -SumaConcepto(d, ambito, sucs, "DSCTOS. Y DEV. S/VENTAS")
        r("INGNETOS") = r("VENTAS") + r("DSCTOS")

        r("COSTO") = SumaConcepto(d, ambito, sucs, "COSTO DE VENTAS") - intercia
        r("DESCCOMP") = -SumaConcepto(d, ambito, sucs, "DESCUENTOS Y DEV S/COMPRAS")
        r("COSTONETO") = r("COSTO") + r("DESCCOMP")
        r("UTBRUTA") = r("INGNETOS") - r("COSTONETO")

        r("GADMIN") = SumaConcepto(d, ambito, sucs, "GASTOS ADMINISTRATIVOS")
        r("GVENTA") = SumaConcepto(d, ambito, sucs, "GASTOS DE VENTA") - If(aplicaIntercia, repCom, 0)
        r("GPERSONAL") = SumaConcepto(d, ambito, sucs, "GASTOS OPERATIVOS DEL PERSONAL")
        r("GOPER") = SumaConcepto(d, ambito, sucs, "GASTOS DE OPERACION")

        Dim sucsCorp As New List(Of String) From {"CORPORATIVO"}
        Dim gastoCorp As Double = 0
        Dim otrosCorp As Double = 0
        Dim impCorp As Double = 0
        ' Corporate totals are collected only for branch columns; the corporate column itself
        ' keeps its own figures without prorating. OTROS INGRESOS and PRODUCTOS FINANCIEROS are
        ' subtracted, matching the sign flip of the branch lines.
        If d.HayCorporativo AndAlso Not esCorporativo Then
            gastoCorp = SumaConcepto(d, ambito, sucsCorp, "GASTOS ADMINISTRATIVOS") +
                SumaConcepto(d, ambito, sucsCorp, "GASTOS DE VENTA") +
                SumaConcepto(d, ambito, sucsCorp, "GASTOS OPERATIVOS DEL PERSONAL") +
                SumaConcepto(d, ambito, sucsCorp, "GASTOS DE OPERACION")
            otrosCorp = -SumaConcepto(d, ambito, sucsCorp, "OTROS INGRESOS") -
                SumaConcepto(d, ambito, sucsCorp, "PRODUCTOS FINANCIEROS") +
                SumaConcepto(d, ambito, sucsCorp, "COSTO DE VENTA ACTIVO FIJO") +
                SumaConcepto(d, ambito, sucsCorp, "GASTOS FINANCIEROS") +
                SumaConcepto(d, ambito, sucsCorp, "GASTOS DEPRECIACION")
            impCorp = SumaConcepto(d, ambito, sucsCorp, "IMPUESTOS DEL EJERCICIO ACTUAL")
        End If

        ' Worked example: corporate expenses of 1,000 and a branch with 30 of the 120 liters of
        ' all branches give a factor of 0.25, so 250 here; factors over all branches with liters
        ' add up to 1.
        r("GCORP") = gastoCorp * factorProrrateo
        r("GTOTAL") = r("GADMIN") + r("GVENTA") + r("GPERSONAL") + r("GOPER") + r("GCORP")
        r("UTOPER") = r("UTBRUTA") - r("GTOTAL")

        r("OTROSING") = -SumaConcepto(d, ambito, sucs, "OTROS INGRESOS")
        r("PRODFIN") = -SumaConcepto(d, ambito, sucs, "PRODUCTOS FINANCIEROS")
        r("CVAF") = SumaConcepto(d, ambito, sucs, "COSTO DE VENTA ACTIVO FIJO")
        r("GFIN") = SumaConcepto(d, ambito, sucs, "GASTOS FINANCIEROS")
        r("GDEP") = SumaConcepto(d, ambito, sucs, "GASTOS DEPRECIACION")
        r("OGCORP") = otrosCorp * factorProrrateo
        r("TOTOTROS") = r("OTROSING") + r("PRODFIN") + r("CVAF") + r("GFIN") + r("GDEP") + r("OGCORP")
        r("UTANTES") = r("UTOPER") - r("TOTOTROS")

        r("IMP") = SumaConcepto(d, ambito, sucs, "IMPUESTOS DEL EJERCICIO ACTUAL")
        r("IMPPRO") = impCorp * factorProrrateo
        ' The corporate column leaves out its own IMP here and in GTOS_TODOS; a branch column
        ' subtracts its own taxes and its prorated share of corporate taxes.
        r("UTDESP") = r("UTANTES") - If(esCorporativo, 0, r("IMP")) - r("IMPPRO")

        r("GTOS_TODOS") = r("GTOTAL") + r("TOTOTROS") + If(esCorporativo, 0, r("IMP")) + r("IMPPRO")

        ' Ratios are derived last, from the finished amounts.
        CalcularRazonesPL(r)
        Return r
    End Function

    ' Recalcula razones sobre ingresos netos, litros y punto de equilibrio
    Private Sub CalcularRazonesPL(ByVal r As Dictionary(Of String, Double))
        ' Every ratio gives 0 when its divisor is 0. Worked example: net income 1,000,000 over
        ' 50,000 liters is 20 per liter; net cost 800,000 is 16 per liter, so the margin is 4;
        ' with 120,000 of total expenses the break-even is 30,000 liters and PEQ_VECES is 50,000 /
        ' 30,000 ≈ 1.67.
        Dim ingresos As Double = r("INGNETOS")
        Dim litros As Double = r("LITROS")
        r("UTBRUTA_PCT") = If(ingresos = 0, 0, r("UTBRUTA") / ingresos)
        r("UTOPER_PCT") = If(ingresos = 0, 0, r("UTOPER") / ingresos)
        r("UTANTES_PCT") = If(ingresos = 0, 0, r("UTANTES") / ingresos)
        r("UTDESP_PCT") = If(ingresos = 0, 0, r("UTDESP") / ingresos)
        r("UTBRUTA_LT") = If(litros = 0, 0, r("UTBRUTA") / litros)
        r("UTOPER_LT") = If(litros = 0, 0, r("UTOPER") / litros)
        r("UTANTES_LT") = If(litros = 0, 0, r("UTANTES") / litros)
        r("UTDESP_LT") = If(litros = 0, 0, r("UTDESP") / litros)
        r("PRECIO_LT") = If(litros = 0, 0, ingresos / litros)
        r("COSTO_LT") = If(litros = 0, 0, r("COSTONETO") / litros)
        r("MARGEN_LT") = r("PRECIO_LT") - r("COSTO_LT")
        r("PEQ_LT") = If(r("MARGEN_LT") = 0, 0, r("GTOS_TODOS") / r("MARGEN_LT"))
        r("PEQ_VECES") = If(r("PEQ_LT") = 0, 0, litros / r("PEQ_LT"))
    End Sub

    ' Suma las partidas aditivas de varias columnas y recalcula las razones: se usa para los totales del P&L
    Private Function SumarColumnasPL(ByVal columnas As IEnumerable(Of Dictionary(Of String, Double))) As Dictionary(Of String, Double)
        ' Every additive key starts at 0, so an empty set of columns yields an all-zero column
        ' with zero ratios; each input column must hold all additive keys, as CalcularPL results
        ' do.
        Dim r As New Dictionary(Of String, Double)
        For Each clave As String In RenglonesAditivos
            r(clave) = 0
        Next
        For Each col As Dictionary(Of String, Double) In columnas
            For Each clave As String In RenglonesAditivos
                r(clave) += col(clave)
            Next
        Next
        CalcularRazonesPL(r)
        Return r
    End Function

    ' Columnas del P&L por sucursal con su prorrateo de corporativo por litros dentro del ambito
    Private Function ColumnasPorSucursal(ByVal d As DatosPL, ByVal ambito As String) As Dictionary(Of String, Dictionary(Of String, Double))
        ' The prorating base is the liters of all non-corporate branches whatever the scope; when
        ' it is 0 every factor is 0 and no corporate cost is assigned to any branch.
        Dim litrosAmbito As Double = d.LitrosDe(d.Sucursales)
        Dim res As New Dictionary(Of String, Dictionary(Of String, Double))
        For Each s As String In d.Sucursales
            Dim factor As Double = If(litrosAmbito = 0, 0, d.LitrosDe({s}) / litrosAmbito)
            res(s) = CalcularPL(d, ambito, New List(Of String) From {s}, factor, False)
        Next
        Return res
    End Function

    ''' <summary>
    ''' Header color per scope, matching the first two company colors of NuevoBloque; CONSOLIDADO
    ''' and any other value get dark gray.
    ''' </summary>
    Private Function ColorAmbito(ByVal ambito As String) As Integer
        Select Case ambito
            Case "EAGLE" : Return RGB(31, 78, 121)
            Case "LINCOLN" : Return RGB(56, 87, 35)
            Case Else : Return RGB(64, 64, 64)
        End Select
    End Function

    ''' <summary>
    ''' Long title printed in row 1 of P&amp;L sheets; every value other than the two known codes,
    ''' CONSOLIDADO included, gets the consolidated title.
    ''' </summary>
    Private Function NombreLargoAmbito(ByVal ambito As String) As String
        Select Case ambito
            Case "EAGLE" : Return "COMERCIALIZADORA NORTE"
            Case "LINCOLN" : Return "DISTRIBUIDORA SUR"
            Case Else : Return "CONSOLIDADO NORTE + SUR (sin intercia ni contrato de representacion)"
        End Select
    End Function

    ''' <summary>
    ''' One column per branch in zone order, then an unprorated CORPORATIVO column when corporate
    ''' rows exist, then TOTAL. TOTAL sums the branch columns only; corporate cost reaches them
    ''' through the prorated GCORP, OGCORP and IMPPRO lines.
    ''' </summary>
    Private Sub EscribirHojaPLSucursales(ByVal hoja As Excel.Worksheet, ByVal d As DatosPL, ByVal ambito As String, ByVal periodo As String)
        Dim cols As Dictionary(Of String, Dictionary(Of String, Double)) = ColumnasPorSucursal(d, ambito)
        Dim encabezados As New List(Of String)(d.Sucursales)
        Dim grupos As New List(Of Dictionary(Of String, Double))
        For Each s As String In d.Sucursales
            grupos.Add(cols(s))
        Next
        Dim etiquetas As New List(Of String)
        For Each s As String In d.Sucursales
            ' The label above each header is subzone / zone; every branch has both because
            ' CargarDatosPL assigns OTRAS to branches missing from the zones table.
            etiquetas.Add(d.SubzonaDe(s) & " / " & d.ZonaDe(s))
        Next
        If d.HayCorporativo Then
            encabezados.Add("CORPORATIVO")
            grupos.Add(CalcularPL(d, ambito, New List(Of String) From {"CORPORATIVO"}, 0, True))
            etiquetas.Add("sin prorratear")
        End If
        encabezados.Add("TOTAL")
        grupos.Add(SumarColumnasPL(cols.Values))
        etiquetas.Add("suma de sucursales")
        EscribirMatrizPL(hoja, NombreLargoAmbito(ambito),
            "ESTADO DE RESULTADOS POR SUCURSAL  |  " & periodo, encabezados, etiquetas, grupos,
            ColorAmbito(ambito), Nothing)
    End Sub

    ''' <summary>
    ''' Groups branch columns into subzones and zones in the order they first appear among the
    ''' sorted branches. For each zone it writes one column per subzone and then TOTAL ZONA, and
    ''' finally a TOTAL of all branches; every column is summed from per-branch columns, so
    ''' corporate cost arrives already prorated. Passing "$ / LITRO" adds the per-liter block to the
    ''' right.
    ''' </summary>
    Private Sub EscribirHojaPLZonas(ByVal hoja As Excel.Worksheet, ByVal d As DatosPL, ByVal ambito As String, ByVal periodo As String)
        Dim cols As Dictionary(Of String, Dictionary(Of String, Double)) = ColumnasPorSucursal(d, ambito)
        Dim subzonas As New List(Of String)
        Dim zonaDeSubzona As New Dictionary(Of String, String)
        For Each s As String In d.Sucursales
            Dim sz As String = d.SubzonaDe(s)
            If Not subzonas.Contains(sz) Then
                subzonas.Add(sz)
                ' A subzone keeps the zone of its first branch; if its branches list different
                ' zones, only that first zone is used.
                zonaDeSubzona(sz) = d.ZonaDe(s)
            End If
        Next
        Dim ZONAS As New List(Of String)
        For Each z As String In subzonas
            If Not ZONAS.Contains(zonaDeSubzona(z)) Then ZONAS.Add(zonaDeSubzona(z))
        Next
        Dim encabezados As New List(Of String)
        Dim etiquetas As New List(Of String)
        Dim grupos As New List(Of Dictionary(Of String, Double))
        For Each zo As String In ZONAS
            Dim sucsZona As New List(Of Dictionary(Of String, Double))
            For Each sz As String In subzonas
                If zonaDeSubzona(sz) <> zo Then Continue For
                Dim sucsSz As New List(Of Dictionary(Of String, Double))
                For Each s As String In d.Sucursales
                    If d.SubzonaDe(s) = sz Then sucsSz.Add(cols(s))
                Next
                Dim totSz As Dictionary(Of String, Double) = SumarColumnasPL(sucsSz)
                encabezados.Add(sz)
                etiquetas.Add("ZONA " & zo)
                grupos.Add(totSz)
                sucsZona.AddRange(sucsSz)
            Next
            encabezados.Add("TOTAL ZONA " & zo)
            etiquetas.Add("ZONA " & zo)
            grupos.Add(SumarColumnasPL(sucsZona))
        Next
        encabezados.Add("TOTAL")
        etiquetas.Add("")
        grupos.Add(SumarColumnasPL(cols.Values))
        EscribirMatrizPL(hoja, NombreLargoAmbito(ambito),
            "ESTADO DE RESULTADOS POR ZONA  |  " & periodo & "   (CORPORATIVO prorrateado por litros)",
            encabezados, etiquetas, grupos, ColorAmbito(ambito), "$ / LITRO")
    End Sub

    ''' <summary>
    ''' One row per branch and a TOTAL row with key amounts and shares; the total is the branch sum,
    ''' so CORPORATIVO only appears through its prorated share. Headers go on row 4 below the title
    ''' band, branches from row 5, and the total on row 5 + number of branches.
    ''' </summary>
    Private Sub EscribirHojaPLResumen(ByVal hoja As Excel.Worksheet, ByVal d As DatosPL, ByVal ambito As String, ByVal periodo As String)
        Dim cols As Dictionary(Of String, Dictionary(Of String, Double)) = ColumnasPorSucursal(d, ambito)
        Dim totAmbito As Dictionary(Of String, Double) = SumarColumnasPL(cols.Values)
        Dim encabezados() As String = {"SUCURSAL", "ZONA", "LITROS", "% LITROS", "INGRESOS NETOS",
            "UTILIDAD BRUTA", "% UT. BRUTA", "GASTOS TOTALES", "% GASTOS", "UTILIDAD DE OPERACION",
            "GTOS FINANC. / OTROS", "UT. ANTES DE IMPTOS", "UT. DESPUES DE IMPTOS", "UT. OPER. $/Lto"}
        Dim n As Integer = d.Sucursales.Count
        Dim datos(n + 1, encabezados.Length - 1) As Object
        For c As Integer = 0 To encabezados.Length - 1
            datos(0, c) = encabezados(c)
        Next
        Dim f As Integer = 1
        For Each s As String In d.Sucursales
            Dim col As Dictionary(Of String, Double) = cols(s)
            datos(f, 0) = s
            datos(f, 1) = d.SubzonaDe(s) & " / " & d.ZonaDe(s)
            datos(f, 2) = col("LITROS")
            ' Share of the scope's liters; the total row is fixed at 100%.
            datos(f, 3) = If(totAmbito("LITROS") = 0, 0, col("LITROS") / totAmbito("LITROS"))
            datos(f, 4) = col("INGNETOS")
            datos(f, 5) = col("UTBRUTA")
            datos(f, 6) = col("UTBRUTA_PCT")
            datos(f, 7) = col("GTOTAL")
            datos(f, 8) = If(col("INGNETOS") = 0, 0, col("GTOTAL") / col("INGNETOS"))
            datos(f, 9) = col("UTOPER")
            datos(f, 10) = col("TOTOTROS")
            datos(f, 11) = col("UTANTES")
            datos(f, 12) = col("UTDESP")
            datos(f, 13) = col("UTOPER_LT")
            f += 1
        Next
        datos(f, 0) = "TOTAL"
        datos(f, 1) = ""
        datos(f, 2) = totAmbito("LITROS")
        datos(f, 3) = 1
        datos(f, 4) = totAmbito("INGNETOS")
        datos(f, 5) = totAmbito("UTBRUTA")
        datos(f, 6) = totAmbito("UTBRUTA_PCT")
        datos(f, 7) = totAmbito("GTOTAL")
        datos(f, 8) = If(totAmbito("INGNETOS") = 0, 0, totAmbito("GTOTAL") / totAmbito("INGNETOS"))
        datos(f, 9) = totAmbito("UTOPER")
        datos(f, 10) = totAmbito("TOTOTROS")
        datos(f, 11) = totAmbito("UTANTES")
        datos(f, 12) = totAmbito("UTDESP")
        datos(f, 13) = totAmbito("UTOPER_LT")

        Dim ce As Integer = ColorAmbito(ambito)
        EscribirTituloHoja(hoja, NombreLargoAmbito(ambito), "RESUMEN POR SUCURSAL  |  " & periodo, encabezados.Length, ce)
        Dim fI As Integer = 4
        Dim fF As Integer = fI + n + 1
        Rango(hoja, fI, 1, fF, encabezados.Length).Value = datos
        With Rango(hoja, fI, 1, fI, encabezados.Length)
            .Font.Bold = True
            .Font.Color = RGB(255, 255, 255)
            .Interior.Color = ce
            .WrapText = True
            .VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
            .RowHeight = 32
        End With
        With Rango(hoja, fF, 1, fF, encabezados.Length)
            .Font.Bold = True
            .Interior.Color = RGB(217, 217, 217)
        End With
        Rango(hoja, fI + 1, 3, fF, 3).NumberFormat = "#,##0"
        Rango(hoja, fI + 1, 4, fF, 4).NumberFormat = "0.0%"
        Rango(hoja, fI + 1, 5, fF, 6).NumberFormat = FormatoContable
        Rango(hoja, fI + 1, 7, fF, 7).NumberFormat = "0.0%"
        Rango(hoja, fI + 1, 8, fF, 8).NumberFormat = FormatoContable
        Rango(hoja, fI + 1, 9, fF, 9).NumberFormat = "0.0%"
        Rango(hoja, fI + 1, 10, fF, 13).NumberFormat = FormatoContable
        ' AnchoBloqueDetalle is 14 here, the number of the last column, UT. OPER. $/Lto, which
        ' gets a two-decimal format.
        Rango(hoja, fI + 1, AnchoBloqueDetalle, fF, AnchoBloqueDetalle).NumberFormat = "#,##0.00"
        Rango(hoja, fI, 1, fF, encabezados.Length).Borders.Color = RGB(191, 191, 191)
        Try
            ' Data bars on operating profit cover the branch rows and leave out the total row.
            Rango(hoja, fI + 1, 10, fF - 1, 10).FormatConditions.AddDatabar()
        Catch
        End Try

        CType(hoja.Columns(1), Excel.Range).ColumnWidth = 16
        CType(hoja.Columns(2), Excel.Range).ColumnWidth = 34
        For c As Integer = 3 To encabezados.Length
            CType(hoja.Columns(c), Excel.Range).ColumnWidth = 15
        Next
        ' Freezes rows 1 to 4, the title band and the header row.
        CongelarEncabezado(hoja, fI)
    End Sub

    ' Pestaña de auditoria: las cinco tablas fuente tal como las devuelve la consulta
    Private Sub EscribirHojaPLFuentes(ByVal hoja As Excel.Worksheet, ByVal tablas As List(Of DataTable), ByVal periodo As String)
        ' Section titles in table order; the loop below reads at most these five entries.
        Dim titulos() As String = {
            "BALANZA NIVEL 1 POR SUCURSAL (CtbSaldos, movimiento neto por naturaleza y signo de configuracion)",
            "LITROS POR SUCURSAL (reporte de facturacion diaria det)",
            "INTERCIA: NORTE FACTURA A SUR (neto de cancelaciones del periodo)",
            "REP COM: SUR FACTURA A NORTE (contrato de representacion comercial, articulo 80141600)",
            "ZONAS (agrupacion del P&L del contador)"}
        EscribirTituloHoja(hoja, "FUENTES DEL P&L", periodo, 12, RGB(64, 64, 64))

        Dim f As Integer = 4
        ' Each table takes a title row, a header row and its data, then two empty rows: a title on
        ' row 4 with 10 rows puts the header on 5, data on 6 to 15 and the next title on 18.
        For i As Integer = 0 To Math.Min(4, tablas.Count - 1)
            Dim tabla As DataTable = tablas(i)
            CType(hoja.Cells(f, 1), Excel.Range).Value = titulos(i)
            CType(hoja.Cells(f, 1), Excel.Range).Font.Bold = True
            f += 1

            Dim datos(tabla.Rows.Count, tabla.Columns.Count - 1) As Object
            For c As Integer = 0 To tabla.Columns.Count - 1
                datos(0, c) = tabla.Columns(c).ColumnName
            Next
            For r As Integer = 0 To tabla.Rows.Count - 1
                For c As Integer = 0 To tabla.Columns.Count - 1
                    Dim v As Object = tabla.Rows(r)(c)
                    ' DBNull becomes Nothing so the cell is left empty.
                    datos(r + 1, c) = If(IsDBNull(v), Nothing, v)
                Next
            Next
            Dim rangoTabla As Excel.Range = Rango(hoja, f, 1, f + tabla.Rows.Count, tabla.Columns.Count)
            rangoTabla.Value = datos
            ' Tables without rows keep their header text but get no Excel table.
            If tabla.Rows.Count > 0 Then
                hoja.ListObjects.Add(Excel.XlListObjectSourceType.xlSrcRange, rangoTabla, , Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8"
            End If
            For c As Integer = 0 To tabla.Columns.Count - 1
                Dim tipo As Type = tabla.Columns(c).DataType
                If tipo Is GetType(Decimal) OrElse tipo Is GetType(Double) Then
                    ' Math.Max keeps the range at least one row tall, so a decimal column of an
                    ' empty table still gets a valid range.
                    Rango(hoja, f + 1, c + 1, f + Math.Max(1, tabla.Rows.Count), c + 1).NumberFormat = "#,##0.00"
                End If
            Next
            f += tabla.Rows.Count + 3
        Next
        ' AutoFit covers columns A to L, then column A is set to 16 so the long section titles
        ' written there do not widen it.
        hoja.Range("A:L").EntireColumn.AutoFit()
        CType(hoja.Columns(1), Excel.Range).ColumnWidth = 16
    End Sub

    ''' <summary>
    ''' Paints a two-row band across at least two columns, with the large title in A1 and the
    ''' subtitle in A2, the text spilling across the band. Callers start their data on row 4,
    ''' leaving row 3 blank.
    ''' </summary>
    Private Sub EscribirTituloHoja(ByVal hoja As Excel.Worksheet, ByVal titulo1 As String, ByVal titulo2 As String, ByVal ancho As Integer, ByVal color As Integer)
        With Rango(hoja, 1, 1, 2, Math.Max(ancho, 2))
            .Interior.Color = color
            .Font.Color = RGB(255, 255, 255)
            .Font.Bold = True
        End With
        CType(hoja.Cells(1, 1), Excel.Range).Value = titulo1
        CType(hoja.Cells(1, 1), Excel.Range).Font.Size = 13
        CType(hoja.Cells(2, 1), Excel.Range).Value = titulo2
        CType(hoja.Cells(2, 1), Excel.Range).Font.Size = 10
        ' Row 1 height is 22 points, the value of AnchoBloqueCompleto.
        CType(hoja.Cells(1, 1), Excel.Range).RowHeight = AnchoBloqueCompleto
    End Sub

    ' Escribe el bloque de estado de resultados: titulos de grupo, encabezados de columna,
    ' matriz de conceptos (importes y razones), formatos, sombreado de subtotales y
    ' databars sobre la utilidad de operacion para leer la rentabilidad de un golpe de vista
    Private Sub EscribirMatrizPL(ByVal hoja As Excel.Worksheet, ByVal titulo1 As String, ByVal titulo2 As String,
        ByVal encabezados As List(Of String), ByVal grupos As List(Of String), ByVal columnas As List(Of Dictionary(Of String, Double)),
        ByVal color As Integer, ByVal bloqueLitrosTitulo As String)

        ' Layout: title band on rows 1 and 2, group labels on row 4, headers on row 5, and one row
        ' per RenglonesPL entry from row 6; column 1 holds the labels and columns 2 to nCol + 1
        ' the values.
        Dim nCol As Integer = columnas.Count
        Dim fGrupo As Integer = 4
        Dim fEncab As Integer = 5
        Dim fPrimerRow As Integer = 6
        Dim nRen As Integer = RenglonesPL.Length

        ' Bloque de $/litro: mismos conceptos y estructura, importes entre litros,
        ' separado por dos columnas vacias
        Dim nCols As Integer = 1 + nCol
        Dim colInicioLit As Integer = 0
        If bloqueLitrosTitulo IsNot Nothing Then
            ' With 5 data columns the amounts use columns 1 to 6, and the per-liter block starts
            ' at column 9. nCols is then 14, the width of the title band.
            colInicioLit = 1 + nCol + 3
            nCols = colInicioLit + nCol
        End If
        EscribirTituloHoja(hoja, titulo1, titulo2, nCols, color)

        ' Grupo y encabezado de cada columna
        Dim gAbajo(0, nCol) As Object
        Dim eAbajo(0, nCol) As Object
        gAbajo(0, 0) = ""
        eAbajo(0, 0) = "CONCEPTO"
        For c As Integer = 0 To nCol - 1
            gAbajo(0, c + 1) = grupos(c)
            eAbajo(0, c + 1) = encabezados(c)
        Next
        ' One-row arrays of nCol + 1 cells: the label column plus one cell per data column.
        Rango(hoja, fGrupo, 1, fGrupo, 1 + nCol).Value = gAbajo
        Rango(hoja, fEncab, 1, fEncab, 1 + nCol).Value = eAbajo

        ' Matrices de importes y de razones, alineadas con los concepto
        Dim matImporte(nRen - 1, nCol) As Object
        Dim matRazon(nRen - 1, nCol) As Object
        ' matImporte holds the values as computed; matRazon holds the same rows for the per-liter
        ' block, where money (M) rows are divided by that column's liters and the other kinds,
        ' already ratios or liters, are copied unchanged. Blank and title rows keep only their
        ' label.
        For r As Integer = 0 To nRen - 1
            Dim ren As RenglonPL = RenglonesPL(r)
            matImporte(r, 0) = ren.Etiqueta
            matRazon(r, 0) = ren.Etiqueta
            If ren.Tipo <> "B" AndAlso ren.Tipo <> "T" Then
                For c As Integer = 0 To nCol - 1
                    Dim v As Double = 0
                    columnas(c).TryGetValue(ren.Clave, v)
                    matImporte(r, c + 1) = v
                    If ren.Tipo = "M" Then
                        ' A column without liters, such as CORPORATIVO, shows 0 per liter.
                        Dim lt As Double = columnas(c)("LITROS")
                        matRazon(r, c + 1) = If(lt = 0, 0, v / lt)
                    Else
                        matRazon(r, c + 1) = v
                    End If
                Next
            End If
        Next
        Rango(hoja, fPrimerRow, 1, fPrimerRow + nRen - 1, 1 + nCol).Value = matImporte
        ' The per-liter block is written only when a title is passed; of the callers here, only
        ' the zones sheet passes one.
        If bloqueLitrosTitulo IsNot Nothing Then
            ' Bloque de $/litro: misma estructura de tabla con su propio titulo, encabezados y rango
            Dim eLit(0, nCol) As Object
            eLit(0, 0) = "CONCEPTO ($ / LITRO)"
            For c As Integer = 0 To nCol - 1
                eLit(0, c + 1) = encabezados(c)
            Next
            CType(hoja.Cells(fGrupo, colInicioLit), Excel.Range).Value = bloqueLitrosTitulo
            Rango(hoja, fEncab, colInicioLit, fEncab, colInicioLit + nCol).Value = eLit
            Rango(hoja, fPrimerRow, colInicioLit, fPrimerRow + nRen - 1, colInicioLit + nCol).Value = matRazon
        End If

        ' Titulos de grupo y encabezados de la tabla (por bloque)
        Dim inBlocks As New List(Of Integer)(New Integer() {1})
        If colInicioLit > 0 Then inBlocks.Add(colInicioLit)
        For Each cb As Integer In inBlocks
            With Rango(hoja, fGrupo, cb, fGrupo, cb + nCol)
                .Font.Italic = True
                .Font.Size = 8
                .Font.Color = RGB(89, 89, 89)
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .WrapText = True
            End With
            With Rango(hoja, fEncab, cb, fEncab, cb + nCol)
                .Font.Bold = True
                .Font.Color = RGB(255, 255, 255)
                .Interior.Color = color
                .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .WrapText = True
            End With
            Rango(hoja, fEncab, cb, fPrimerRow + nRen - 1, cb + nCol).Borders.Color = RGB(191, 191, 191)
        Next cb
        CType(hoja.Rows(fGrupo), Excel.Range).RowHeight = 24
        CType(hoja.Rows(fEncab), Excel.Range).RowHeight = 30

        ' Formatos por tipo de renglon y sombreado de subtotales
        Dim formMoneda As New List(Of String)
        Dim formMoneda0 As New List(Of String)
        Dim formRazon As New List(Of String)
        Dim formLitros As New List(Of String)
        Dim sombSub As New List(Of String)
        Dim sombTitulo As New List(Of String)
        Dim formLitroImporte As New List(Of String)
        ' Addresses are collected by row kind so each number format or shading is applied in a few
        ' batched calls through FormatearPorLotes. In the per-liter block, money rows get a
        ' two-decimal format with red negatives instead of the accounting format.
        For r As Integer = 0 To nRen - 1
            Dim ren As RenglonPL = RenglonesPL(r)
            Dim f As Integer = fPrimerRow + r
            Dim rImporte As String = Celda(hoja, f, 2, False) & ":" & Celda(hoja, f, 1 + nCol, False)
            Dim rLitros As String = If(colInicioLit > 0,
                Celda(hoja, f, colInicioLit + 1, False) & ":" & Celda(hoja, f, colInicioLit + nCol, False), "")
            Select Case ren.Tipo
                Case "M"
                    formMoneda.Add(rImporte)
                    If colInicioLit > 0 Then formLitroImporte.Add(rLitros)
                Case "P"
                    formRazon.Add(rImporte)
                    If colInicioLit > 0 Then formRazon.Add(rLitros)
                Case "L"
                    formMoneda0.Add(rImporte)
                    If colInicioLit > 0 Then formMoneda0.Add(rLitros)
                Case "Q"
                    formLitros.Add(rImporte)
                    If colInicioLit > 0 Then formLitros.Add(rLitros)
                Case "T"
                    ' Title rows are shaded across the label column and all value columns of each
                    ' block.
                    sombTitulo.Add(Celda(hoja, f, 1, False) & ":" & Celda(hoja, f, 1 + nCol, False))
                    If colInicioLit > 0 Then sombTitulo.Add(Celda(hoja, f, colInicioLit, False) & ":" & Celda(hoja, f, colInicioLit + nCol, False))
            End Select
            If ren.Subtotal Then
                sombSub.Add(Celda(hoja, f, 1, False) & ":" & Celda(hoja, f, 1 + nCol, False))
                If colInicioLit > 0 Then sombSub.Add(Celda(hoja, f, colInicioLit, False) & ":" & Celda(hoja, f, colInicioLit + nCol, False))
            End If
        Next
        FormatearPorLotes(hoja, formMoneda, Sub(rg As Excel.Range) rg.NumberFormat = FormatoContable)
        FormatearPorLotes(hoja, formLitroImporte, Sub(rg As Excel.Range) rg.NumberFormat = "#,##0.00;[Red]-#,##0.00")
        FormatearPorLotes(hoja, formRazon, Sub(rg As Excel.Range) rg.NumberFormat = "0.0%;[Red]-0.0%")
        FormatearPorLotes(hoja, formMoneda0, Sub(rg As Excel.Range) rg.NumberFormat = "#,##0.00;[Red]-#,##0.00")
        FormatearPorLotes(hoja, formLitros, Sub(rg As Excel.Range) rg.NumberFormat = "#,##0")
        FormatearPorLotes(hoja, sombSub, Sub(rg As Excel.Range)
                                             rg.Font.Bold = True
                                             rg.Interior.Color = RGB(226, 226, 226)
                                         End Sub)
        FormatearPorLotes(hoja, sombTitulo, Sub(rg As Excel.Range)
                                                rg.Font.Bold = True
                                                rg.Font.Color = RGB(255, 255, 255)
                                                rg.Interior.Color = RGB(127, 127, 127)
                                            End Sub)

        ' Databars sobre la utilidad de operacion (bloque de importes)
        Try
            ' The UTOPER row is found by key, so reordering RenglonesPL keeps the bars on the
            ' operating profit row.
            Dim iUtOper As Integer = Array.FindIndex(RenglonesPL, Function(x) x.Clave = "UTOPER")
            Rango(hoja, fPrimerRow + iUtOper, 2, fPrimerRow + iUtOper, 1 + nCol).FormatConditions.AddDatabar()
        Catch
        End Try

        ' Anchos
        CType(hoja.Columns(1), Excel.Range).ColumnWidth = 46
        For c As Integer = 2 To 1 + nCol
            CType(hoja.Columns(c), Excel.Range).ColumnWidth = 15
        Next
        If colInicioLit > 0 Then
            ' The two columns between the blocks become narrow spacers.
            CType(hoja.Columns(colInicioLit - 1), Excel.Range).ColumnWidth = ColumnasSeparador
            CType(hoja.Columns(colInicioLit - 2), Excel.Range).ColumnWidth = ColumnasSeparador
            CType(hoja.Columns(colInicioLit), Excel.Range).ColumnWidth = 40     ' CONCEPTO
            For c As Integer = colInicioLit + 1 To colInicioLit + nCol
                CType(hoja.Columns(c), Excel.Range).ColumnWidth = 12
            Next
        End If

        ' Congela la columna de conceptos y los encabezados
        Try
            ' Freezes the label column and every row down to the header row (row 5).
            hoja.Activate()
            With hoja.Application.ActiveWindow
                .FreezePanes = False
                .SplitColumn = 1
                .SplitRow = fEncab
                .FreezePanes = True
            End With
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Bulk grid export as in ExportarGridAExcelConFormaTabla, then colors the header row by
    ''' zero-based position among visible columns: fixed position ranges get blue, purple, a darker
    ''' blue or black fills with bold white text. The ranges follow column positions, not header
    ''' names, so they move with whatever columns are visible.
    ''' </summary>
    Public Sub ExportarGridAExcelConFormaTablav3(Grid As DataGridView)

        Dim app As New Microsoft.Office.Interop.Excel.Application()
        Dim libro As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Add()
        Dim hoja As Microsoft.Office.Interop.Excel.Worksheet = libro.Sheets(1)

        ' Carga de datos en el Grid a un arreglo bidimensional
        Dim filas As Integer = Grid.Rows.Count
        Dim columnas As Integer = Aggregate c As DataGridViewColumn In Grid.Columns Where c.Visible Into Count()

        Dim datos(filas, columnas - 1) As Object

        ' Encabezados
        Dim col As Integer = 0
        For Each c As DataGridViewColumn In Grid.Columns
            If c.Visible Then
                datos(0, col) = c.HeaderText
                col += 1
            End If
        Next

        ' Filas de datos
        For i As Integer = 0 To filas - 1
            col = 0
            For Each c As DataGridViewColumn In Grid.Columns
                If c.Visible Then
                    datos(i + 1, col) = Grid.Rows(i).Cells(c.Index).Value
                    col += 1
                End If
            Next
        Next

        ' Rango de hoja de Grid
        Dim rng As Microsoft.Office.Interop.Excel.Range = hoja.Range("A1").Resize(filas + 1, columnas)
        rng.Value = datos

        ' Convierte el rango de datos en una tabla de Excel
        hoja.ListObjects.Add(Microsoft.Office.Interop.Excel.XlListObjectSourceType.xlSrcRange, rng, , Microsoft.Office.Interop.Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8"
        hoja.Columns.AutoFit() ' Ajusta el ancho de las columnas

        ' Colores de los encabezados por grupo de columnas
        For i As Integer = 0 To columnas - 1
            Dim celdaEncabezado As Microsoft.Office.Interop.Excel.Range = hoja.Cells(1, i + 1)
            Dim colorFondo As Integer
            Dim colorTexto As Integer = RGB(255, 255, 255)
            ' Cases are zero-based positions among visible columns, matching the array built
            ' above; the Excel column is i + 1.
            Select Case i
                Case 0 To 16 : colorFondo = RGB(0, 112, 192)
                Case 17 To 21 : colorFondo = RGB(112, 48, 160)
                Case 22 To 23 : colorFondo = RGB(0, 103, 178)
                Case 24 To 27 : colorFondo = RGB(0, 0, 0)
                Case 28 To 29 : colorFondo = RGB(0, 103, 178)
                Case Else : colorFondo = RGB(255, 255, 255)
            End Select
            With celdaEncabezado
                .Interior.Color = colorFondo
                .Font.Color = colorTexto
                .Font.Bold = True
            End With
        Next

        app.Visible = True ' Hace visible la aplicación de Excel

    End Sub
End Class
