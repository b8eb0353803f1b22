' Declares the form's fields rather than its behavior: the grid columns and command buttons it
' shows, values describing one order and its authorization, and handles for Excel automation and a
' thread. No method is declared here, so other code of this partial class reads and writes these
' fields. Until that code sets them, each field holds its default: Nothing, zero or the default
' date.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPedidosSinInvRH_Ant
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these columns and buttons through Handles clauses.
    ''' </summary>
    Friend WithEvents ColId_Autorizacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRelPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These two are button columns, so each row shows a clickable button instead of plain text,
    ''' and clicks arrive through the grid's cell events.
    ''' </summary>
    Friend WithEvents ColPoliza As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColCPoliza As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDocto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDepartamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRfc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColArticulos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImpuestos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImpuestosRet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comprador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnExportarAExcel As System.Windows.Forms.Button
    Friend WithEvents CmdActualizar As System.Windows.Forms.Button
    Friend WithEvents CmdConsultar As System.Windows.Forms.Button
    Friend WithEvents CmdCancelar As System.Windows.Forms.Button
    Friend WithEvents CmdNuevo As System.Windows.Forms.Button
    Friend WithEvents CmdModificar As System.Windows.Forms.Button

    ''' <summary>
    ''' Declared with Dim at class level, these are private fields shared by every method of the
    ''' form, so a value one method assigns stays visible to later calls until it is overwritten.
    ''' </summary>
    Dim Pedido As String
    Dim TipoPedido As String
    Dim FechaPedido As Date
    Dim Sucursal As String
    Dim CveEmpresa As Integer
    Dim CveSucursal As Integer
    Dim EstatusPedido As String
    Dim EstatusConfirmoPedido As String
    Dim EstatusImpresion As String
    Dim DeptoPedido As String
    Dim Id_Autorizacion As String
    Dim AutoNumSuc As String
    Dim AutoNumero As Double
    Dim Folio As Integer
    Dim ConfirmoPedidoSolicitud As String
    ''' <summary>
    ''' These hold references to rows, not copies, so edits made through them change the table the
    ''' row belongs to.
    ''' </summary>
    Dim RowTemDetalle As DataRow

    Dim rowTemp As DataRow

    ''' <summary>
    ''' Unlike FechaPedido, this date is kept as a String, so comparisons on it are textual unless
    ''' it is converted.
    ''' </summary>
    Dim dpFechaMovto As String

    ''' <summary>
    ''' XlApp and xlWorkBook are typed interop references, while xlWorkSheet is Object, so any
    ''' member access on it is late-bound and resolved only at run time.
    ''' </summary>
    Private XlApp As Excel.Application
    Private xlWorkBook As Excel.Workbook
    Private xlWorkSheet As Object

    ''' <summary>
    ''' Keeping the Thread in a field rather than a local lets any method of the form reach the same
    ''' thread object.
    ''' </summary>
    Private hiloLoading As System.Threading.Thread

End Class
