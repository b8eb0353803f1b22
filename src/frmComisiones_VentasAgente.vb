' Partial Windows Forms form class that declares the form's designer-generated picture box and
' text columns together with its form-level state. The columns hold, for each employee, an
' identifier, name and position, then sales and collection amount and volume totals. The same four
' measures are then split across three account categories, followed by a total retribution and one
' retribution per category. The state fields are private and shared across the whole partial
' class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmComisiones_VentasAgente
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers for these controls be wired with Handles clauses anywhere in the
    ''' partial class.
    ''' </summary>
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Id_Empleado As DataGridViewTextBoxColumn
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents Posicion As DataGridViewTextBoxColumn
    Friend WithEvents ImporteVtaTotal As DataGridViewTextBoxColumn
    Friend WithEvents VolumenVtaTotal As DataGridViewTextBoxColumn
    Friend WithEvents ImporteCobTotal As DataGridViewTextBoxColumn
    Friend WithEvents VolumenCobTotal As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each account category repeats the same four columns in one fixed order: sales amount, sales
    ''' volume, collection amount, collection volume.
    ''' </summary>
    Friend WithEvents CtaPropia_ImporteVta As DataGridViewTextBoxColumn
    Friend WithEvents CtaPropia_VolumenVta As DataGridViewTextBoxColumn
    Friend WithEvents CtaPropia_ImporteCob As DataGridViewTextBoxColumn
    Friend WithEvents CtaPropia_VolumenCob As DataGridViewTextBoxColumn
    Friend WithEvents CtaCaptada_ImporteVta As DataGridViewTextBoxColumn
    Friend WithEvents CtaCaptada_VolumenVta As DataGridViewTextBoxColumn
    Friend WithEvents CtaCaptada_ImporteCob As DataGridViewTextBoxColumn
    Friend WithEvents CtaCaptada_VolumenCob As DataGridViewTextBoxColumn
    Friend WithEvents CtaAsignada_ImporteVta As DataGridViewTextBoxColumn
    Friend WithEvents CtaAsignada_VolumenVta As DataGridViewTextBoxColumn
    Friend WithEvents CtaAsignada_ImporteCob As DataGridViewTextBoxColumn
    Friend WithEvents CtaAsignada_VolumenCob As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The retribution total is followed by one column per account category, in the same category
    ''' order used above.
    ''' </summary>
    Friend WithEvents RetribucionTotal As DataGridViewTextBoxColumn
    Friend WithEvents RetribucionCtaPropia As DataGridViewTextBoxColumn
    Friend WithEvents RetribucionCtaCaptada As DataGridViewTextBoxColumn
    Friend WithEvents RetribucionCtaAsignada As DataGridViewTextBoxColumn

    Dim opc As Integer
    ''' <summary>
    ''' The four DataTable fields start as Nothing, so code must assign them before reading them.
    ''' </summary>
    Dim dtVtsRegiones As DataTable
    Dim dtVtsZonas As DataTable
    Dim dtVtsSucursales As DataTable
    Dim dtVtsEmpleados As DataTable
    Dim totalRow As DataGridViewRow
    ''' <summary>
    ''' Both Double accumulators start at zero.
    ''' </summary>
    Dim totalEficienciaGral As Double, totalEficienciaCredito As Double
    Dim iSelectTab As Integer
    Dim RowTemDetalle As DataRow

End Class
