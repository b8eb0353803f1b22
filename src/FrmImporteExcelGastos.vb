Imports OfficeOpenXml

'// Carga del presupuesto de gastos desde un archivo de Excel (.xlsx): renglon 1 de titulos y
'// desde el 2 una fila por clave (empleado o sucursal, segun tipo) y concepto, con los doce
'// importes de enero a diciembre (columnas A = clave, B = concepto, C a N = meses). Los
'// renglones van a [gto].[CargaPresupuestoGastos] sin autorizar, como los que se editan en
'// frmCargaPrespuestosGts.
Public Class FrmImporteExcelGastos

    ''' <summary>
    ''' Set by the caller before the form loads. It is shown in the label and stamped on every row
    ''' read.
    ''' </summary>
    Public ejercicio As Integer
    Public tipo As Integer

    Private consultaGenerica As New consultaGeneralGastos

    Private Sub FrmImporteExcelGastos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblEjercicio.Text = "Ejercicio : " & ejercicio & "   Agrupacion : " & IIf(tipo = 2, "SUCURSAL", "EMPLEADO")
    End Sub

    Private Sub btnExaminar_Click(sender As Object, e As EventArgs) Handles btnExaminar.Click
        Dim dlg As New OpenFileDialog()
        dlg.Filter = "Archivos Excel(*.xlsx)|*.xlsx"
        If dlg.ShowDialog() = DialogResult.OK Then txtArchivo.Text = dlg.FileName
    End Sub

    ''' <summary>
    ''' This runs on every change of the text, typed or set by btnExaminar.
    ''' </summary>
    Private Sub txtArchivo_TextChanged(sender As Object, e As EventArgs) Handles txtArchivo.TextChanged
        ' The grid is cleared first, so a missing path or a failed read leaves no table for
        ' btnCargar_Click to load.
        dgv_Datos.DataSource = Nothing
        If Not IO.File.Exists(txtArchivo.Text) Then Exit Sub
        Try
            dgv_Datos.DataSource = LeerArchivo(txtArchivo.Text)
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    Private Function LeerArchivo(Archivo As String) As DataTable
        ' Nineteen columns: four key columns, twelve monthly amounts and three audit columns. The
        ' whole table is later passed as @DTGastos.
        Dim dtGastos As New DataTable
        dtGastos.Columns.Add("Agrupacion", GetType(String))
        dtGastos.Columns.Add("Subcuenta", GetType(String))
        dtGastos.Columns.Add("Para", GetType(String))
        dtGastos.Columns.Add("Ejercicio", GetType(Integer))
        For mes As Integer = 1 To 12
            dtGastos.Columns.Add(NombreMes(mes) & "_Importe", GetType(Decimal))
        Next
        dtGastos.Columns.Add("Id_usuario", GetType(String))
        dtGastos.Columns.Add("Fum", GetType(Date))
        dtGastos.Columns.Add("Autorizacion", GetType(Integer))
        Using Paquete As New ExcelPackage(New IO.FileInfo(Archivo))
            ' Only the sheet at index 1 is read; any other sheets in the workbook are ignored.
            Dim Hoja = Paquete.Workbook.Worksheets(1)
            Dim Renglon As Integer = 2
            ' Reading stops at the first row whose column A is blank after trimming. With rows 2
            ' to 5 filled, 6 blank and 7 filled, only four rows are loaded.
            While Trim(Hoja.Cells(Renglon, 1).Text) <> ""
                Dim Fila As DataRow = dtGastos.NewRow()
                Fila("Agrupacion") = IIf(tipo = 2, "Sucursal", "Empleado")
                ' In the sheet, column A is the key and column B the concept. Here they go to Para
                ' and Subcuenta, in the reverse of the table's column order.
                Fila("Para") = Trim(Hoja.Cells(Renglon, 1).Text)
                Fila("Subcuenta") = Trim(Hoja.Cells(Renglon, 2).Text)
                Fila("Ejercicio") = ejercicio
                For mes As Integer = 1 To 12
                    ' mes + 2 maps January to column C (3) and December to column N (14). The raw
                    ' cell Value, not its displayed Text, goes to Valor.
                    Fila(NombreMes(mes) & "_Importe") = Valor(Hoja.Cells(Renglon, mes + 2).Value)
                Next
                Fila("Id_usuario") = Glb_Usuario
                Fila("Fum") = Date.Now
                ' Every imported row starts unauthorized (0).
                Fila("Autorizacion") = 0
                dtGastos.Rows.Add(Fila)
                Renglon += 1
            End While
        End Using
        Return dtGastos
    End Function

    Private Sub btnCargar_Click(sender As Object, e As EventArgs) Handles btnCargar.Click
        ' TryCast yields Nothing when no file has been read into the grid.
        Dim dtGastos As DataTable = TryCast(dgv_Datos.DataSource, DataTable)
        If dtGastos Is Nothing OrElse dtGastos.Rows.Count = 0 Then
            MsgBox("Selecciona un archivo con renglones a cargar", MsgBoxStyle.Exclamation, "Cargar Presupuesto")
            Exit Sub
        End If
        Dim parameters As New Dictionary(Of String, Object) From {
            {"nameProcedure", "[gto].[CargaPresupuestoGastos]"},
            {"@DTGastos", dtGastos},
            {"@Opc", tipo},
            {"@Usuario", Glb_Usuario}
        }
        ' Success is judged only by a non-Nothing result. Otherwise the form stays open and
        ' nothing is shown here.
        If consultaGenerica.GetConsultaSP(parameters) IsNot Nothing Then
            ' The count shown is the rows of the grid's table, not a count returned by the
            ' procedure.
            MessageBox.Show(dtGastos.Rows.Count & " renglones cargados al presupuesto " & ejercicio, "Proceso Completado", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

End Class
