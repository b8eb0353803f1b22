''' <summary>
''' Displays the public DT table in the DGV_Permisos grid when the form loads.
''' </summary>
Public Class FrmEmpleadosConPermisos
    Public DT As New DataTable
    Private Sub FrmEmpleadosConPermisos_Load(sender As Object, e As EventArgs) Handles Me.Load
        DGV_Permisos.DataSource = DT
    End Sub
End Class
