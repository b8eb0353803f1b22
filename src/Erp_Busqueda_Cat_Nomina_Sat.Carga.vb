' On load, enables double buffering, runs FormateaGrid, selects the first query-limit entry and
' fills the progress bar.
Partial Public Class Erp_Busqueda_Cat_Nomina_Sat
    Inherits System.Windows.Forms.Form

    Private Sub Erp_Catalogos_Sat_Cfdi_3_3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo MANEJO_ERROR
        DoubleBuffered = True
        FormateaGrid()
        CboLimiteValoresConsulta.SelectedIndex = 0
        Barra.Value = Barra.Maximum
        Exit Sub
' A failing step skips the steps after it and only shows its error text.
MANEJO_ERROR:
        MsgBox(Err.Description, vbCritical, "")
    End Sub

End Class
