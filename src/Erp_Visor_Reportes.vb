'=============================================================================================
'//  Visor de reportes: muestra el ReportDocument que recibe Visor.ReportSource             ====
'//  (renglones de su origen de datos y formulas asignadas) y lo exporta a Excel            ====
'=============================================================================================
Public Class Erp_Visor_Reportes

    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        Exporta_a_Excel(Visor.Grid)
    End Sub

End Class
