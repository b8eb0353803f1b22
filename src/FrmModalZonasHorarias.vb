' Modal form that shows per-branch schedule rows from a stored procedure and saves the edited grid
' back through the same procedure. On load it sets up the columns of a DataTable that both calls
' share. Option 1 sends that table, still empty, and binds the returned table to the grid. On
' accept, the grid rows are copied into the table and sent with option 2. In both calls a nonzero
' error code shows the returned message and stops.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Public Class FrmModalZonasHorarias
    Dim _consultasGenerales As New consultasGlobales
    ''' <summary>
    ''' Shared parameter table; its column names must match the grid's column names, because saving
    ''' copies cells by column name.
    ''' </summary>
    Dim DTHorario As New DataTable
    Private Sub FrmModalZonasHorarias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The columns are defined before Refrescar runs, because the table is passed as the @Tabla
        ' parameter even on the first load.
        DTHorario.Columns.Add("Id_Sucursal", GetType(String))
        DTHorario.Columns.Add("HoraEntrada", GetType(TimeSpan))
        DTHorario.Columns.Add("HoraComidaS", GetType(TimeSpan))
        DTHorario.Columns.Add("HoraComidaE", GetType(TimeSpan))
        DTHorario.Columns.Add("HoraSalida", GetType(TimeSpan))
        DTHorario.Columns.Add("DiaSemana", GetType(Char))

        Refrescar()
    End Sub

    Private Sub Refrescar()
        Try
            ' The data source is detached first, because a bound DataGridView does not allow its
            ' rows to be cleared directly.
            Grid.DataSource = Nothing
            Grid.Rows.Clear()
            Grid.Columns.Clear()

            Dim parameters As New Dictionary(Of String, Object) From {
               {"nameProcedure", "ModificarZonasHorariasReportes"},
              {"@opc", 1},
              {"@Tabla", DTHorario},
              {"@iError", 0},
                {"@msg", ""}
               }
            Dim resultTuple1 As (DataTable, Integer, String) = _consultasGenerales.GetConsultaSP(parameters)

            Dim table1 As DataTable = resultTuple1.Item1
            Dim myError As Integer = resultTuple1.Item2
            Dim msg As String = resultTuple1.Item3

            If myError <> 0 Then
                MsgBox("Error: " & msg, 16)
                Exit Sub
            End If

            ' When no table, no rows or no columns come back, the grid is left empty and no
            ' message is shown.
            If Not table1 Is Nothing Then
                If table1.Rows.Count > 0 Then
                    If table1.Columns.Count > 0 Then
                        Grid.DataSource = table1
                    End If
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Close()
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        Try
            ' The table is emptied first, so rows from an earlier failed attempt are not sent
            ' again.
            Me.DTHorario.Rows.Clear()

            For Each row As DataGridViewRow In Grid.Rows
                ' The new-row placeholder at the bottom of the grid holds no data and is skipped.
                If Not row.IsNewRow Then
                    Dim dataRow As DataRow = Me.DTHorario.NewRow()
                    For Each col As DataGridViewColumn In Me.Grid.Columns
                        ' If a grid column has no matching column in DTHorario, this throws, and
                        ' the catch shows the error.
                        dataRow(col.Name) = row.Cells(col.Name).Value
                    Next
                    Me.DTHorario.Rows.Add(dataRow)
                End If
            Next

            Dim parameters As New Dictionary(Of String, Object) From {
               {"nameProcedure", "ModificarZonasHorariasReportes"},
               {"@opc", 2},
                {"@Tabla", DTHorario},
               {"@iError", 0},
                {"@msg", ""}
               }
            Dim resultTuple1 As (DataTable, Integer, String) = _consultasGenerales.GetConsultaSP(parameters)

            Dim table1 As DataTable = resultTuple1.Item1
            Dim myError As Integer = resultTuple1.Item2
            Dim msg As String = resultTuple1.Item3

            If myError <> 0 Then
                MsgBox("Error: " & msg, 16)
                Exit Sub
            End If

            ' The form closes only when the procedure returns a non-empty table; otherwise it
            ' stays open with no message.
            If Not table1 Is Nothing Then
                If table1.Rows.Count > 0 Then
                    If table1.Columns.Count > 0 Then
                        MsgBox("Horarios actualizados.")
                        Me.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Removes the row under the current cell; with no current cell the exception is caught
            ' and shown.
            Grid.Rows.RemoveAt(Grid.CurrentCell.RowIndex)
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
End Class
