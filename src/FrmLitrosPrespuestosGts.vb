''' <summary>
''' Loads and saves per-month liter values for one employee and fiscal year. The caller must set
''' EmpleadoSelLtr and Ejercicio before the form loads. Loading seeds the grid with twelve zero
''' rows, then calls the stored procedure with option 1 and replaces those rows when a result comes
''' back. The import button sends the grid back through the same procedure with option 2, as a
''' five-column table, and then closes the form.
''' </summary>
Public Class FrmLitrosPrespuestosGts
    'Campos que serán actualizados por el formulario origen (consulta)
    Public EmpleadoSelLtr As String
    Public Ejercicio As Integer
    ''' <summary>
    ''' One instance serves both the load query and the save call.
    ''' </summary>
    Private consultaGenerica As New consultaGeneralGastos ' Instancia de la clase

    Private Sub FrmLitrosPrespuestosGts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblEmpleado.Text = EmpleadoSelLtr
        Dim meses() As String = {
            "Enero",
            "Febrero",
            "Marzo",
            "Abril",
            "Mayo",
            "Junio",
            "Julio",
            "Agosto",
            "Septiembre",
            "Octubre",
            "Noviembre",
            "Diciembre"
        }
        For Each mes As String In meses
            ' Placeholder rows with zero liters stay visible when the query returns no rows or
            ' fails.
            Me.dgv_prorrateos.Rows.Add(mes, 0.0)
        Next
        RellenarGridLitros()
    End Sub

    Private Sub RellenarGridLitros()
        Try
            ' Same five string columns as the save call, but sent empty with option 1.
            Dim tablaTemporal As New DataTable()
            tablaTemporal.Columns.Add("Campo1", GetType(String))
            tablaTemporal.Columns.Add("Campo2", GetType(String))
            tablaTemporal.Columns.Add("Campo3", GetType(String))
            tablaTemporal.Columns.Add("Campo4", GetType(String))
            tablaTemporal.Columns.Add("Campo5", GetType(String))
            ' Llamada al procedimiento almacenado usando el método de la clase
            Dim parameters As New Dictionary(Of String, Object) From {
            {"nameProcedure", "[gto].[CargaConsultaLitrosPresupuesto]"},
            {"@Ejercicio", Ejercicio},
            {"@Empleado", EmpleadoSelLtr},
            {"@Opc", 1},
            {"@Meses", tablaTemporal}
        }


            Dim dt As DataTable = consultaGenerica.GetConsultaSP(parameters)

            ' Only the first result row is read. With no rows, the zero placeholders stay and a
            ' message is shown.
            If dt.Rows.Count > 0 Then
                ' Limpia el DataGridView antes de agregar nuevos datos
                dgv_prorrateos.Rows.Clear()



                ' Itera sobre cada mes de la primera fila del DataTable
                Dim meses() As String = {
                    "Enero_Litros",
                    "Febrero_Litros",
                    "Marzo_Litros",
                    "Abril_Litros",
                    "Mayo_Litros",
                    "Junio_Litros",
                    "Julio_Litros",
                    "Agosto_Litros",
                    "Septiembre_Litros",
                    "Octubre_Litros",
                    "Noviembre_Litros",
                    "Diciembre_Litros"
                }

                ' Each name must match a result column. A missing column throws, and the Catch
                ' below reports it after the grid has already been cleared and partly refilled.
                For Each mes As String In meses
                    Dim indice1 As Integer = dgv_prorrateos.Rows.Add()
                    dgv_prorrateos.Rows(indice1).Cells(1).Value = dt.Rows(0)(mes)
                    ' The display name comes from the column name, for example "Marzo_Litros"
                    ' becomes "MARZO".
                    dgv_prorrateos.Rows(indice1).Cells(0).Value = mes.Replace("_Litros", "").ToUpper()
                Next

            Else
                MessageBox.Show("El DataTable no contiene datos para mostrar.")
            End If

        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub cmdImportar_Click(sender As Object, e As EventArgs) Handles cmdImportar.Click
        Try
            Dim tablaTemporal As New DataTable()
            tablaTemporal.Columns.Add("Campo1", GetType(String))
            tablaTemporal.Columns.Add("Campo2", GetType(String))
            tablaTemporal.Columns.Add("Campo3", GetType(String))
            tablaTemporal.Columns.Add("Campo4", GetType(String))
            tablaTemporal.Columns.Add("Campo5", GetType(String))

            ' Añadir filas a la tabla a partir de las filas del DataGridView
            Dim i As Integer = 1
            ' Month numbers follow grid order: the first row gets 1, the second gets 2, and so on.
            ' Cell 1's liters go into Campo2, and Campo3 to Campo5 stay empty.
            For Each row As DataGridViewRow In dgv_prorrateos.Rows
                ' Tomar solo el número de mes y la columna "Litros"
                tablaTemporal.Rows.Add(i, row.Cells(1).Value, Nothing, Nothing, Nothing)
                i = i + 1
            Next

            ' Llamada al procedimiento almacenado usando el método de la clase
            Dim parameters As New Dictionary(Of String, Object) From {
            {"nameProcedure", "[gto].[CargaConsultaLitrosPresupuesto]"},
            {"@Ejercicio", Ejercicio},
            {"@Empleado", EmpleadoSelLtr},
            {"@Opc", 2},
            {"@Meses", tablaTemporal}
        }


            ' The returned table is ignored. The form closes only if the call does not throw.
            ' Otherwise the error is shown and the edits remain on screen.
            consultaGenerica.GetConsultaSP(parameters)
            Me.Close()

        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try

    End Sub
End Class
