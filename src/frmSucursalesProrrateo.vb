Public Class frmSucursalesProrrateo
    ''' <summary>
    ''' Sent to the procedure as six zero-padded digits, so 42 becomes "000042".
    ''' </summary>
    Public idEmpelado As Integer
    Public _claseGenerica As New claseGenericaNom_Empleados

    Private Sub frmSucursalesProrrateo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargaInformacion()
        ' Runs after CargaInformacion, so it also covers the case where no rows come back and the
        ' grid keeps the columns it already had.
        Grid.Columns(0).ReadOnly = True
    End Sub

    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Me.Close()
    End Sub
    Private Sub CargaInformacion()
        ' Same five text columns that CmdAceptar_Click fills; here the table is sent with no rows.
        Dim tablaSucursales As New DataTable

        tablaSucursales.Columns.Add("Campo1")
        tablaSucursales.Columns.Add("Campo2")
        tablaSucursales.Columns.Add("Campo3")
        tablaSucursales.Columns.Add("Campo4")
        tablaSucursales.Columns.Add("Campo5")

        Try
            ' Limpiar las filas existentes en el grid antes de llenarlo nuevamente
            Grid.Rows.Clear()

            Dim parametros As New Dictionary(Of String, Object) From {
                {"nameProcedure", "dbo.TraerSucursalesProrrateoEmpleado"},
                {"@s_Empleado", idEmpelado.ToString("D6")},
                {"@opc", 1},
                {"@usuario", NetVariables.Glb_Usuario},
                {"@Sucursales", tablaSucursales}
            }

            Dim dtResultado As DataTable = _claseGenerica.GetConsultaSP(parametros)

            ' Columns are rebuilt only when rows come back; otherwise the existing columns stay
            ' and only the rows are cleared.
            If dtResultado.Rows.Count > 0 Then
                ' Limpiar columnas existentes antes de llenarlo nuevamente
                Grid.Columns.Clear()

                ' Agregar columna "Sucursal"
                Grid.Columns.Add("Sucursal", "Sucursal")

                ' Agregar columna "Seleccion" (Checkbox)
                Dim checkBoxColumn As New DataGridViewCheckBoxColumn()
                checkBoxColumn.Name = "Seleccion"
                checkBoxColumn.HeaderText = "Seleccion"
                Grid.Columns.Add(checkBoxColumn)

                ' Configurar propiedades del Grid
                Grid.Columns(0).ReadOnly = True
                Grid.Columns(1).ReadOnly = False

                ' Agregar datos al Grid
                For Each row As DataRow In dtResultado.Rows
                    Dim campo1 As String = row(0).ToString() ' Nombre de la sucursal
                    ' The second result column must be numeric: 1 checks the box, any other number
                    ' leaves it clear.
                    Dim campo2 As Boolean = CInt(row(1)) = 1 ' Seleccionado (convertir a booleano)

                    ' Agregar fila al Grid
                    Grid.Rows.Add(campo1, campo2)
                Next
            Else
                ' No hay datos, dejar el grid vacío
                Grid.Rows.Clear()
            End If
        Catch ex As Exception
            ' Manejar cualquier excepción
            Grid.Rows.Clear()
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        Dim tablaProrrateo As New DataTable
        tablaProrrateo.Columns.Add("Campo1")
        tablaProrrateo.Columns.Add("Campo2")
        tablaProrrateo.Columns.Add("Campo3")
        tablaProrrateo.Columns.Add("Campo4")
        tablaProrrateo.Columns.Add("Campo5")


        ' Recorrer los elementos que tienen True en el checkbox (columna 1)
        For Each fila As DataGridViewRow In Grid.Rows
            ' Skips the blank new-row line and cells that are empty or false, so only checked
            ' branches are sent.
            If Not fila.IsNewRow AndAlso fila.Cells(1).Value IsNot Nothing AndAlso CBool(fila.Cells(1).Value) = True Then
                Dim campo1Valor As String = fila.Cells(0).Value.ToString()
                ' Branch name goes in Campo1 and 1 in Campo2, the rest empty; with nothing checked
                ' an empty table is sent.
                tablaProrrateo.Rows.Add(campo1Valor, 1, "", "", "")
            End If
        Next


        Try
            Dim parametros As New Dictionary(Of String, Object) From {
                {"nameProcedure", "dbo.TraerSucursalesProrrateoEmpleado"},
                {"@s_Empleado", idEmpelado.ToString("D6")},
                {"@opc", 2},
                {"@usuario", NetVariables.Glb_Usuario},
                {"@Sucursales", tablaProrrateo}
            }

            _claseGenerica.GetConsultaSP(parametros)

            ' Reached only when the call did not throw; on an exception the form stays open with
            ' the checks intact.
            MsgBox("Información guardada correctamente.", MsgBoxStyle.Information, "Aviso")
            Me.Close()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

End Class
