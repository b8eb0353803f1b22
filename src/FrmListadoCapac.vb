'=============================================================================================
'//  Catalogo de capacitaciones de los asesores (FrmCapacitacionesAsesores.btnCapacitaciones) ====
'=============================================================================================
Public Class FrmListadoCapac

    Private Sub FrmListadoCapac_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The list is loaded once, when the form opens. If the query fails, the message is
            ' shown and the grid stays empty.
            dgvCapacitaciones.DataSource = Conexiones.COM_ListadoCapacitaciones()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( FrmListadoCapac )")
        End Try
    End Sub

    Private Sub cmdCerrar_Click(sender As Object, e As EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
