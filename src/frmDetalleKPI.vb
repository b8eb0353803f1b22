'=============================================================================================
'//  Detalle de un indicador (KPI) del estado de comision de un agente en un mes            ====
'//  Opcion: 1 agenda, 2 censos, 3 litros cotizados, 5 precios, 6 dias de pago,              ====
'//  7 control de informacion, 8 capacitaciones (frmComision_modalDash.abrirDetale)           ====
'=============================================================================================
Public Class frmDetalleKPI
    Public idEmpleado As Integer?
    Public Mes As Integer?
    Public Anio As Integer?
    Public Opcion As Integer

    Private Sub frmDetalleKPI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            dgDetalle.DataSource = Conexiones.COM_SPR_Comisiones_DetalleKpi(idEmpleado, Anio, Mes, Opcion)
            Me.Text = "Detalle KPI (" & dgDetalle.Rows.Count & ") Registros"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( frmDetalleKPI )")
        End Try
    End Sub

    Private Sub cmdCerrar_Click(sender As Object, e As EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
