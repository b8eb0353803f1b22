' Declares a Windows Forms form whose fields hold its labels, a date picker, two panels, a text
' box, a grid context menu with view, export and selection-mode items, and a set of grid text-box
' columns, plus two form-level working fields. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form cleans
' up.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ErpNominas_Abc_Pagos_Vacaciones
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared WithEvents so the menu's events and its items' events can be bound with Handles
    ''' clauses; these objects exist only after InitializeComponent runs.
    ''' </summary>
    Friend WithEvents MenuAuxiliarGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SubMenuPersonalizarVista As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuExportarTablaAMicrosoftExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModoDeSeleccionDeRegistrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionPorCelda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionarPorFilaCompleta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents DpFechaPrestamo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents FrameConsultas As System.Windows.Forms.Panel
    Friend WithEvents FrameAcciones As System.Windows.Forms.Panel
    Friend WithEvents TxtGlb_Nombre_Equipo_Pc As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each column field stays Nothing until InitializeComponent creates it, so any code that
    ''' touches these columns must run after construction.
    ''' </summary>
    Friend WithEvents ColMovto As DataGridViewTextBoxColumn
    Friend WithEvents ColClave As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As DataGridViewTextBoxColumn
    Friend WithEvents ColFechaIng As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha_Base As DataGridViewTextBoxColumn
    Friend WithEvents ColFechaIni As DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFin As DataGridViewTextBoxColumn
    Friend WithEvents ColAños As DataGridViewTextBoxColumn
    Friend WithEvents ColDias As DataGridViewTextBoxColumn
    Friend WithEvents ColObservaciones As DataGridViewTextBoxColumn
    Friend WithEvents ColDiasTom As DataGridViewTextBoxColumn
    Friend WithEvents ColDiasPag As DataGridViewTextBoxColumn
    Friend WithEvents ColDIneroPagado As DataGridViewTextBoxColumn
    Friend WithEvents ColDiasRest As DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents ColGlb_Nombre_Equipo_Pc As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Starts at 0, and Vacaciones starts at Nothing; neither gets a value here, so code that reads
    ''' them must not assume one has been set.
    ''' </summary>
    Dim AccionPeriodosVacaciones As Integer
    Dim Vacaciones As String

    ''' <summary>
    ''' InitializeComponent must run first so every WithEvents field is populated before the form is
    ''' used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if disposing the container
        ' throws.
        Try
            ' Contained components are released only on explicit disposal, not during
            ' finalization, and this step is skipped when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
