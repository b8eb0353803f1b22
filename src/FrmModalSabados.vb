Imports System.Data.SqlClient

Public Class FrmModalSabados

    '// Sabados del mes seleccionado; los marcados como descanso se guardan en rh.Sabados_Descanso
    Private Sub FrmModalSabados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Assigning DpMes raises ValueChanged when the date actually changes, which already
        ' refills the grid. The explicit call covers the case where it does not change.
        DpMes.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
        RellenaGrid()
    End Sub

    Private Sub DpMes_ValueChanged(sender As Object, e As EventArgs) Handles DpMes.ValueChanged
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        Grid.Rows.Clear()
        ' The loop walks from day 1 to the first Saturday. For a month starting on a Wednesday,
        ' that is day 4.
        Dim Dia As New Date(DpMes.Value.Year, DpMes.Value.Month, 1)
        While Dia.DayOfWeek <> DayOfWeek.Saturday
            Dia = Dia.AddDays(1)
        End While
        ' Stepping seven days until the month changes gives four or five rows.
        While Dia.Month = DpMes.Value.Month
            ' One query runs per Saturday. The box is checked when at least one row exists for the
            ' company and that date.
            Dim Cmd As New SqlCommand("Select Count(*) From rh.Sabados_Descanso Where Id_Empresa = @Id_Empresa And Fecha = @Fecha", Glb_cnnServer())
            Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
            Cmd.Parameters.AddWithValue("@Fecha", Dia)
            ' The date is kept as dd/MM/yyyy text, which CmdAceptar_Click parses back with the
            ' same format.
            Grid.Rows.Add(Format(Dia, "dd/MM/yyyy"), CInt(Cmd.ExecuteScalar()) > 0)
            Cmd.Dispose()
            Dia = Dia.AddDays(7)
        End While
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        ' EndEdit commits a checkbox still being edited, so its value is read below.
        Grid.EndEdit()
        For Each Fila As DataGridViewRow In Grid.Rows
            Dim Fecha As Date = Date.ParseExact(Fila.Cells("ColFecha").Value, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
            ' Each Saturday is deleted and then reinserted only if checked, so unchecked days are
            ' removed and each day keeps at most one row. There is no transaction, so if one
            ' command fails, the days before it stay written.
            Dim Cmd As New SqlCommand("Delete From rh.Sabados_Descanso Where Id_Empresa = @Id_Empresa And Fecha = @Fecha", Glb_cnnServer())
            Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
            Cmd.Parameters.AddWithValue("@Fecha", Fecha)
            Cmd.ExecuteNonQuery()
            If CBool(Fila.Cells("ColDescanso").Value) Then
                Cmd.CommandText = "Insert Into rh.Sabados_Descanso (Id_Empresa, Fecha, Usuario, Fum) Values (@Id_Empresa, @Fecha, @Usuario, GETDATE())"
                ' @Usuario is added only for the insert; the delete does not use it.
                Cmd.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
                Cmd.ExecuteNonQuery()
            End If
            Cmd.Dispose()
        Next
        MsgBox("Los sabados de descanso se guardaron correctamente", MsgBoxStyle.Information, "Sabados")
        Me.Close()
    End Sub

    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Me.Close()
    End Sub

End Class
