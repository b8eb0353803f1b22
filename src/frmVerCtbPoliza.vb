Imports System.Data.SqlClient

'// Poliza contable de un pedido (CtbPolizasDet): empresa, poliza y accion ("CONSULTA") los pone quien la abre.
Public Class frmVerCtbPoliza

    ''' <summary>
    ''' Loads the lines of the poliza picked by CmbEmpresa and TxtPoliza, sorted by Renglon, and
    ''' shows their cargo and abono totals.
    ''' </summary>
    Private Sub frmVerCtbPoliza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        Using da As New SqlDataAdapter("Select Renglon, Id_CuentaCtb As Cuenta, Concepto, Cargo, Abono From CtbPolizasDet " &
                                       "Where Id_Empresa = @Id_Empresa And Poliza = @Poliza Order By Renglon", Glb_cnnServer())
            da.SelectCommand.Parameters.AddWithValue("@Id_Empresa", Trim(CmbEmpresa.Text))
            da.SelectCommand.Parameters.AddWithValue("@Poliza", Trim(TxtPoliza.Text))
            da.Fill(dt)
        End Using
        Grid.DataSource = dt
        ' With no rows, Compute returns DBNull. That result goes through Valor before it is
        ' formatted to two decimals.
        TxtCargos.Text = FormatNumber(Valor(dt.Compute("Sum(Cargo)", "")), 2)
        TxtAbonos.Text = FormatNumber(Valor(dt.Compute("Sum(Abono)", "")), 2)
        ' The title joins the poliza and the action, for example "Poliza 15 ( CONSULTA )".
        Me.Text = "Poliza " & Trim(TxtPoliza.Text) & " ( " & Trim(TxtAccion.Text) & " )"
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

End Class
