Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Public Class claseGenericaNom_Empleados

    Public Function GetConsultaSP(params As Dictionary(Of String, Object)) As DataTable
        On Error GoTo error_Renamed
        Conexiones.Glb_cnnServer().Dispose()
        Dim cmdTmp As SqlClient.SqlCommand = Nothing
        cmdTmp = New SqlClient.SqlCommand(params("nameProcedure").ToString, Conexiones.Glb_cnnServer)
        cmdTmp.CommandType = CommandType.StoredProcedure
        ' Zero means no timeout, so the call waits as long as the procedure runs.
        cmdTmp.CommandTimeout = 0

        ' The first key is skipped rather than the "nameProcedure" key, so callers must add
        ' "nameProcedure" first. Any other order drops a real parameter and sends the procedure
        ' name as a parameter. Keys whose value is Nothing are not added at all.
        For Each key In params.Keys.Skip(1).ToArray
            If params.ContainsKey(key) Then
                If params(key) IsNot Nothing Then
                    cmdTmp.Parameters.Add(key, GetSqlDbType(params(key)))
                    cmdTmp.Parameters(key).Value = params(key)
                    ' Only "@iError" and "@msg" become output parameters. Their SQL type still
                    ' comes from the value supplied, so callers pass an Integer for "@iError" and
                    ' a String for "@msg".
                    cmdTmp.Parameters(key).Direction = If(key = "@iError" Or key = "@msg", ParameterDirection.Output, ParameterDirection.Input)
                End If
            End If
        Next

        Dim rsTmp As SqlClient.SqlDataReader = cmdTmp.ExecuteReader()
        Dim dataTable As DataTable = New DataTable()
        dataTable.Load(rsTmp)
        cmdTmp = Nothing
        Return dataTable
error_Renamed:
        MsgBox("Error en la consulta (GetConsultaSP). " & Err().Description, vbCritical, Application.ProductName)
        Return Nothing
    End Function

    Public Function GetConsultaSPReader(params As Dictionary(Of String, Object)) As SqlClient.SqlDataReader
        On Error GoTo error_Renamed
        Conexiones.Glb_cnnServer().Dispose()
        Dim cmdTmp As SqlClient.SqlCommand = Nothing
        cmdTmp = New SqlClient.SqlCommand(params("nameProcedure").ToString, Conexiones.Glb_cnnServer)
        cmdTmp.CommandType = CommandType.StoredProcedure
        cmdTmp.CommandTimeout = 0
        For Each key In params.Keys.Skip(1).ToArray
            If params.ContainsKey(key) Then
                If params(key) IsNot Nothing Then
                    cmdTmp.Parameters.Add(key, GetSqlDbType(params(key)))
                    cmdTmp.Parameters(key).Value = params(key)
                    cmdTmp.Parameters(key).Direction = If(key = "@iError" Or key = "@msg", ParameterDirection.Output, ParameterDirection.Input)
                End If
            End If
        Next
        ' The reader is returned open. The caller must close it, and the connection stays busy
        ' until then. On error, Nothing is returned after the message box.
        Return cmdTmp.ExecuteReader()
error_Renamed:
        MsgBox("Error en la consulta (GetConsultaSP). " & Err().Description, vbCritical, Application.ProductName)
        Return Nothing
    End Function

    ''' <summary>
    ''' Only Integer, String, DateTime and DataTable are mapped. Long, Decimal, Boolean and any
    ''' other type are sent as NVarChar and left for SQL Server to convert. A DataTable is sent as a
    ''' table-valued parameter.
    ''' </summary>
    Private Function GetSqlDbType(value As Object) As SqlDbType
        If TypeOf value Is Integer Then
            Return SqlDbType.Int
        ElseIf TypeOf value Is String Then
            Return SqlDbType.NVarChar
        ElseIf TypeOf value Is DateTime Then
            Return SqlDbType.DateTime
        ElseIf TypeOf value Is DataTable Then
            Return SqlDbType.Structured
        Else
            Return SqlDbType.NVarChar
        End If
    End Function

    Public Sub Exporta_a_Excel_deDT(dt As DataTable)
        Dim xlApp As Excel.Application = New Excel.Application()
        Dim xlWS As Excel.Worksheet
        Dim i As Integer, j As Integer
        Try
            ' Crea un libro y la hoja de trabajo.
            xlWS = DirectCast(xlApp.Workbooks.Add().Worksheets(1), Excel.Worksheet)
            ' Pasa la cadena de títulos a la hoja de trabajo fila #1.
            j = 1
            For Each col As DataColumn In dt.Columns
                xlWS.Cells(1, j).Value = col.ColumnName
                xlWS.Cells(1, j).Font.Bold = True
                ' RGB puts red in the low byte, which is the order Excel's Color property expects;
                ' RGB(192, 192, 192) is 12632256.
                xlWS.Cells(1, j).Interior.Color = RGB(192, 192, 192) ' CUSTOMIZE HEADER
                xlWS.Cells(1, j).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter 'CUSTOMIZE HEADER
                j += 1
            Next
            ' Transfiere el dataset al libro.
            i = 2
            For Each row As DataRow In dt.Rows
                j = 1
                For Each col As DataColumn In dt.Columns
                    ' ToString stores every value as text, so numbers and dates are not numeric in
                    ' Excel, and DBNull becomes an empty cell.
                    xlWS.Cells(i, j).Value = row(col).ToString()
                    j += 1
                Next
                i += 1
            Next
            ' Expande las columnas automáticamente para mostrar todos los datos.
            xlWS.Columns.AutoFit()
            ' Hace visible el libro, lo que a la vez conecta a Excel.
            xlApp.Visible = True
            ' Suelta las referencias a la hoja de trabajo.
            xlWS = Nothing
            ' Dropping the references does not close Excel; the visible workbook stays open for
            ' the user.
            xlApp = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly Or vbCritical, "Error al exportar a Excel")
            If xlApp IsNot Nothing Then
                xlApp.DisplayAlerts = False
                xlApp.Quit()
                LiberaObjetoCom(xlApp)
                xlApp = Nothing
            End If
        End Try
    End Sub

    Public Function GetConsultaSPTablas(params As Dictionary(Of String, Object)) As (tabla As List(Of DataTable), iError As Integer, msg As String)
        On Error GoTo error_Renamed
        ' Cierra cualquier conexión previa y obtiene una nueva
        Conexiones.Glb_cnnServer().Dispose()
        Dim cmdTmp As SqlClient.SqlCommand = Nothing
        ' Crea el comando con la conexión y el nombre del procedimiento almacenado
        cmdTmp = New SqlClient.SqlCommand(params("nameProcedure").ToString, Conexiones.Glb_cnnServer)
        cmdTmp.CommandType = CommandType.StoredProcedure
        cmdTmp.CommandTimeout = 0
        ' Itera sobre los parámetros (omitiendo el primero que es el nombre del procedimiento)
        For Each key In params.Keys.Skip(1).ToArray
            If params.ContainsKey(key) Then
                If params(key) IsNot Nothing Then
                    Dim param As SqlParameter
                    ' Si el parámetro es un string, especifica un tamaño (500).
                    If TypeOf params(key) Is String Then
                        ' A size of 500 caps String inputs and lets the "@msg" output return up to
                        ' 500 characters.
                        param = cmdTmp.Parameters.Add(key, SqlDbType.NVarChar, 500)
                    Else
                        param = cmdTmp.Parameters.Add(key, GetSqlDbType(params(key)))
                    End If
                    param.Value = params(key)
                    param.Direction = If(key = "@iError" Or key = "@msg", ParameterDirection.Output, ParameterDirection.Input)

                End If
            End If
        Next
        ' Ejecuta el comando y obtiene el SqlDataReader
        Dim rsTmp As SqlClient.SqlDataReader = cmdTmp.ExecuteReader()
        ' Crea una lista para almacenar todos los DataTables
        Dim listaTablas As New List(Of DataTable)()
        ' Carga cada result set en un DataTable
        Do While Not rsTmp.IsClosed
            Dim dataTable As New DataTable()
            dataTable.Load(rsTmp)
            listaTablas.Add(dataTable)
        Loop
        ' Una vez cerrado el reader, se pueden leer los parámetros de salida.
        Dim iError As Integer = CType(cmdTmp.Parameters("@iError").Value, Integer)
        Dim msg As String = cmdTmp.Parameters("@msg").Value.ToString()
        ' Libera recursos
        cmdTmp = Nothing
        ' Retorna la tupla con la lista de tablas, iError y msg
        Return (listaTablas, iError, msg)

error_Renamed:
        MsgBox("Error en la consulta (GetConsultaSP). " & Err().Description, vbCritical, Application.ProductName)
        ' Returning Nothing here yields the default tuple: tabla is Nothing, iError is 0 and msg
        ' is Nothing. Callers must test tabla, because iError alone looks like success.
        Return Nothing
    End Function

    Public Sub ExportarGridAExcelconColores(Grid As DataGridView)
        ' Crear la aplicación de Excel
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application()
        ' Crear un nuevo libro y obtener la primera hoja de trabajo
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(xlApp.Workbooks.Add().Sheets(1), Microsoft.Office.Interop.Excel.Worksheet)
        ' Inicializar el contador de columnas visibles
        Dim visibleColumnIndex As Integer = 1 ' Empezamos en 1 para Excel
        ' Agregar encabezados
        For j As Integer = 0 To Grid.Columns.Count - 1
            If Grid.Columns(j).Visible Then
                xlWorkSheet.Cells(1, visibleColumnIndex).Value = Grid.Columns(j).HeaderText
                visibleColumnIndex += 1
            End If
        Next
        ' Guardar estilos y datos
        For i As Integer = 0 To Grid.Rows.Count - 1
            visibleColumnIndex = 1 ' Resetear el índice de columna para cada nueva fila
            For j As Integer = 0 To Grid.Columns.Count - 1
                If Grid.Columns(j).Visible Then
                    ' Copia el valor
                    xlWorkSheet.Cells(i + 2, visibleColumnIndex).Value = Grid.Rows(i).Cells(j).Value
                    ' Copia el color de fondo
                    Dim backColor As Color = Grid.Rows(i).Cells(j).Style.BackColor
                    If backColor <> Color.Empty Then
                        xlWorkSheet.Cells(i + 2, visibleColumnIndex).Interior.Color = RGB(backColor.R, backColor.G, backColor.B)
                    End If
                    ' Copia el color de la tipografía
                    Dim fontColor As Color = Grid.Rows(i).Cells(j).Style.ForeColor
                    If fontColor <> Color.Empty Then
                        xlWorkSheet.Cells(i + 2, visibleColumnIndex).Font.Color = RGB(fontColor.R, fontColor.G, fontColor.B)
                    End If
                    visibleColumnIndex += 1
                End If
            Next
        Next
        ' Dar formato de tabla con realce de fondo y alternancia de colores
        xlWorkSheet.ListObjects.Add(Microsoft.Office.Interop.Excel.XlListObjectSourceType.xlSrcRange, xlWorkSheet.Range("A1").Resize(Grid.Rows.Count + 1, visibleColumnIndex - 1), , Microsoft.Office.Interop.Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8"
        ' Ajustar automáticamente el tamaño de las columnas
        xlWorkSheet.Columns.AutoFit()
        ' Mostrar el archivo en Excel
        xlApp.Visible = True
    End Sub

    Public Sub ExportarGridAExcelConFormaTabla(Grid As DataGridView)
        ' Crear la aplicación de Excel
        Dim xlApp As Excel.Application = New Excel.Application()
        Dim xlWorkBook As Excel.Workbook = xlApp.Workbooks.Add()
        Dim xlWorkSheet As Excel.Worksheet = DirectCast(xlWorkBook.Sheets(1), Excel.Worksheet)
        ' Rows.Count includes the blank new row when the grid allows adding rows, so that row is
        ' left out.
        Dim totalRows As Integer = Grid.Rows.Count - If(Grid.NewRowIndex >= 0, 1, 0)
        Dim visibleColumnsCount As Integer = Grid.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Visible)
        ' VB array bounds are upper bounds, so this holds totalRows + 1 rows (header plus data) by
        ' visibleColumnsCount columns. 10 rows and 3 visible columns give an 11 by 3 array written
        ' to A1:C11.
        Dim data(totalRows, visibleColumnsCount - 1) As Object
        ' Agregar encabezados solo para columnas visibles
        Dim colIndex As Integer = 0
        For Each column As DataGridViewColumn In Grid.Columns
            If column.Visible Then data(0, colIndex) = column.HeaderText : colIndex += 1
        Next
        ' Agregar datos solo para columnas visibles
        For row As Integer = 0 To totalRows - 1
            colIndex = 0
            For Each column As DataGridViewColumn In Grid.Columns
                If column.Visible Then data(row + 1, colIndex) = Grid.Rows(row).Cells(column.Index).Value : colIndex += 1
            Next
        Next
        ' Escribir datos a Excel
        Dim dataRange As Excel.Range = xlWorkSheet.Range("A1").Resize(totalRows + 1, visibleColumnsCount)
        ' Assigning the whole array at once makes a single COM call instead of one per cell.
        dataRange.Value = data
        ' Crear la tabla de Excel y aplicar formato
        xlWorkSheet.ListObjects.Add(Excel.XlListObjectSourceType.xlSrcRange, dataRange, , Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8"
        ' AutoFit de las columnas
        xlWorkSheet.Columns.AutoFit()
        ' Hacer visible el archivo Excel
        xlApp.Visible = True
    End Sub

    Public Sub ExportarGridAExcelConFormaTablaFixDecimales(Grid As DataGridView)
        ' Returning before Excel starts avoids opening an empty workbook.
        If Grid.Rows.Count = 0 Then MsgBox("No hay datos para exportar.", vbInformation + vbOKOnly) : Exit Sub
        Dim xlApp As Excel.Application = Nothing
        Try
            xlApp = New Excel.Application
            Dim xlWorkBook As Excel.Workbook = xlApp.Workbooks.Add
            Dim xlWorkSheet As Excel.Worksheet = DirectCast(xlWorkBook.Sheets(1), Excel.Worksheet)
            Dim totalRows As Integer = Grid.Rows.Count
            Dim visibleColumnsCount As Integer = Grid.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Visible)
            Dim data(totalRows, visibleColumnsCount - 1) As Object
            ' Agregar encabezados solo para columnas visibles
            Dim colIndex As Integer = 0
            For Each column As DataGridViewColumn In Grid.Columns
                If column.Visible Then data(0, colIndex) = column.HeaderText : colIndex += 1
            Next
            ' Agregar datos solo para columnas visibles
            For row As Integer = 0 To totalRows - 1
                colIndex = 0
                For Each column As DataGridViewColumn In Grid.Columns
                    If column.Visible Then
                        Dim cellValue = Grid.Rows(row).Cells(column.Index).Value
                        ' Exportar "Autorizar" como número (1 = activo, 0 = inactivo)
                        If column.HeaderText.Equals("Autorizar", StringComparison.OrdinalIgnoreCase) AndAlso TypeOf cellValue Is Boolean Then
                            data(row + 1, colIndex) = If(CBool(cellValue), 1, 0)
                        Else
                            data(row + 1, colIndex) = cellValue
                        End If
                        colIndex += 1
                    End If
                Next
            Next
            ' Volcar datos al rango en la hoja
            Dim dataRange As Excel.Range = xlWorkSheet.Range("A1").Resize(totalRows + 1, visibleColumnsCount)
            dataRange.Value = data
            ' Crear tabla
            xlWorkSheet.ListObjects.Add(Excel.XlListObjectSourceType.xlSrcRange, dataRange, , Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8"
            ' AutoFit
            xlWorkSheet.Columns.AutoFit()
            ' Mostrar Excel
            xlApp.Visible = True
        Catch ex As Exception
            MsgBox("Ocurrió un error al exportar a Excel: " & ex.Message, vbCritical)
        Finally
            If xlApp IsNot Nothing Then
                ' Only the Application reference is released here; the Workbook and Worksheet
                ' wrappers are left to the forced collection below. Excel itself stays open
                ' because it was made visible.
                LiberaObjetoCom(xlApp)
                xlApp = Nothing
            End If
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try
    End Sub

End Class
