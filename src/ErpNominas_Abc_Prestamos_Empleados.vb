' A Windows Forms window for employee loan records: it declares the labels, text boxes, numeric
' inputs, a panel pair, a grid context menu and the grid columns that hold each loan row, plus a
' few form-level fields. The constructor builds the controls through InitializeComponent, and
' Dispose releases the component container before the base form is disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ErpNominas_Abc_Prestamos_Empleados
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets handlers attach with Handles clauses; each field stays
    ''' Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents Label30 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtPeriodoNormal As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TxtPeriodoSolicitado As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents MenuAuxiliarGrid As ContextMenuStrip
    Friend WithEvents SubMenuPersonalizarVista As ToolStripMenuItem
    Friend WithEvents SubMenuExportarTablaAMicrosoftExcel As ToolStripMenuItem
    Friend WithEvents ModoDeSeleccionDeRegistrosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionPorCelda As ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionarPorFilaCompleta As ToolStripMenuItem
    Friend WithEvents TxtPeriodos As NumericUpDown
    Friend WithEvents FrameConsultas As Panel
    Friend WithEvents Label21 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents FrameAcciones As Panel
    Friend WithEvents TxtAdeudoAnterior As NumericUpDown
    Friend WithEvents TxtDescuentoActual As NumericUpDown
    Friend WithEvents TxtImportePrestamo As NumericUpDown
    ''' <summary>
    ''' Two button columns come first, followed by text columns that each show one value of a loan
    ''' row.
    ''' </summary>
    Friend WithEvents ColAutorizar As DataGridViewButtonColumn
    Friend WithEvents ColMovimiento As DataGridViewButtonColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Empresa As DataGridViewTextBoxColumn
    Friend WithEvents ColClaveEmpleado As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As DataGridViewTextBoxColumn
    Friend WithEvents ColTipo_Prestamo As DataGridViewTextBoxColumn
    Friend WithEvents ColDepartamento As DataGridViewTextBoxColumn
    Friend WithEvents ColNombreDepartamento As DataGridViewTextBoxColumn
    Friend WithEvents ColSueldo As DataGridViewTextBoxColumn
    Friend WithEvents ColPeriodoNormal As DataGridViewTextBoxColumn
    Friend WithEvents ColPeriodoSolicitado As DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColDescuento As DataGridViewTextBoxColumn
    Friend WithEvents ColPeriodos As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents ColGlbNombre_Equipo_Pc As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn

    ''' <summary>
    ''' As an Integer this starts at 0 and Prestamo starts as Nothing until code assigns them.
    ''' </summary>
    Dim AccionPrestamos As Integer
    Dim Prestamo As String
    ''' <summary>
    ''' Each form instance creates its own empty typed table here, so rows do not carry over between
    ''' instances.
    ''' </summary>
    Dim DtrptPrestamo As New Erp_Data_Set_Nominas.rptPrestamoDataTable
    Dim rowTemp As DataRow

    ''' <summary>
    ''' InitializeComponent must run before any code reads the control fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees MyBase.Dispose runs even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, and only if one was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
