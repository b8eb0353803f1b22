' When the form loads, it turns on double buffering and calls FormateaGrid, and shows any startup
' error's description in a critical message box.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class Erp_Catalogos_Sat_Cfdi_3_3
    Inherits System.Windows.Forms.Form

    Private Sub Erp_Catalogos_Sat_Cfdi_3_3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any unhandled error in the steps below, including one raised from FormateaGrid, jumps to
        ' Falla_Inicio.
        On Error GoTo Falla_Inicio
        Me.DoubleBuffered = True
        FormateaGrid()

        ' Without this exit, a successful load would fall through into the handler and show an
        ' empty error message.
        Exit Sub
Falla_Inicio:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

End Class
