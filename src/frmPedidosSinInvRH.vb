' Holds the designer-declared half of an order form: the columns and grid used for exporting, the
' state of the order being worked on, Excel interop handles, and a loading splash that runs on its
' own thread. MostrarBoxLoading builds the splash and runs its message loop on the thread started
' from procesoLoading. TerminarHilo hands that thread and a deferred read of CajaLoading to
' CierraCajaEnSuHilo, so the splash's creating thread and the calling thread share CajaLoading.
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO.Directory
Imports Microsoft.Office.Interop
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Threading


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPedidosSinInvRH
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the columns WithEvents lets handlers in the other part of the class attach with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents ColRelPago As DataGridViewTextBoxColumn
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColPoliza As DataGridViewButtonColumn
    Friend WithEvents ColCPoliza As DataGridViewButtonColumn
    Friend WithEvents ColTipo As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDocto As DataGridViewTextBoxColumn
    Friend WithEvents ColDepartamento As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents ColProveedor As DataGridViewTextBoxColumn
    Friend WithEvents ColNombreProveedor As DataGridViewTextBoxColumn
    Friend WithEvents ColRfc As DataGridViewTextBoxColumn
    Friend WithEvents ColArticulos As DataGridViewTextBoxColumn
    Friend WithEvents ColCantidad As DataGridViewTextBoxColumn
    Friend WithEvents ColSubtotal As DataGridViewTextBoxColumn
    Friend WithEvents ColImpuestos As DataGridViewTextBoxColumn
    Friend WithEvents ColImpuestosRet As DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As DataGridViewTextBoxColumn
    Friend WithEvents Comentarios As DataGridViewTextBoxColumn
    Friend WithEvents Comprador As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColUsuario As DataGridViewTextBoxColumn
    Friend WithEvents dgv_Exportar As System.Windows.Forms.DataGridView

    Private Pedido As String
    Private TipoPedido As String
    Private FechaPedido As Date
    Private Sucursal As String
    Private CveEmpresa As Integer
    Private CveSucursal As Integer
    Private EstatusPedido As String
    Private EstatusConfirmoPedido As String
    Private EstatusImpresion As String
    Private DeptoPedido As String
    Private Id_Autorizacion As String
    Private AutoNumSuc As String
    Private AutoNumero As Double
    Private Folio As Integer
    Private ConfirmoPedidoSolicitud As String

    ''' <summary>
    ''' A typed table from the dsReportest dataset, created once together with the form.
    ''' </summary>
    Private dtTempPedidosSinInv As New dsReportest.dtPedidosSinInvDataTable

    Dim RowTemDetalle As DataRow
    Dim dtImpuestos As New DataTable("dtImpuestos")
    Dim dtDetallePedido As New DataTable("DetallePedido")
    Dim dtDetallePedidoTempo As New DataTable("DetallePedidoTempo")
    Dim rowTemp As DataRow
    Dim dpFechaMovto As String
    Dim XlApp As Excel.Application
    Dim xlWorkBook As Excel.Workbook
    ''' <summary>
    ''' Typed as Object, so calls on the sheet are late-bound.
    ''' </summary>
    Dim xlWorkSheet As Object
    ''' <summary>
    ''' Field initializers run before the constructor body, so this delegate already targets
    ''' MostrarBoxLoading when a thread is built from it.
    ''' </summary>
    Dim procesoLoading As New Threading.ThreadStart(AddressOf MostrarBoxLoading)
    Dim hiloLoading As Threading.Thread
    Dim _claseGenericaExcel As New claseGenericaNom_Empleados

    ' Accion en curso (1 nuevo, 2 modificar, 3 consultar, 5 cancelar, 6 actualizar) y renglon del indice
    Private AccionPedidosSinInv As Integer
    Private Fila As Integer
    Private Columna As Integer
    Private NumPedido As String
    Private Refresca As Boolean
    Private EstatusPedidoNew As String
    Private FormatoPedidoNew As String
    Private RefrescaEstatusPedidoNew As Boolean
    Private RefrescaEstatusImpresionPedidoNew As Boolean
    Private NombreReporteCrystal As String

    ''' <summary>
    ''' Written on the loading thread and read from the form's thread, so it is Nothing until
    ''' MostrarBoxLoading has assigned it.
    ''' </summary>
    Private CajaLoading As Form
    Private Sub MostrarBoxLoading()
        CajaLoading = New frmIntroSistema()
        ' Application.Run blocks until the splash closes, which keeps the loading thread alive for
        ' exactly that long.
        Application.Run(CajaLoading)
    End Sub

    Private Sub TerminarHilo()
        ' The lambda reads CajaLoading only when it is invoked, so the callee sees the latest
        ' value rather than the value at this call.
        CierraCajaEnSuHilo(hiloLoading, Function() CajaLoading)
    End Sub
End Class
