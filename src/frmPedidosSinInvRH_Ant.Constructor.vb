' Declares the form's per-instance working tables and a loading delegate, and disposes designer
' components before the base Form.
Imports System.Threading

Partial Public Class frmPedidosSinInvRH_Ant
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim dtTempPedidosSinInv As New dsReportest.dtPedidosSinInvDataTable
    Private dtImpuestos As New DataTable("dtImpuestos")
    Dim dtDetallePedido As New DataTable("DetallePedido")
    Dim dtDetallePedidoTempo As New DataTable("DetallePedidoTempo")
    ''' <summary>
    ''' Only wraps MostrarBoxLoading as a thread entry point; nothing runs until a Thread built from
    ''' it is started.
    ''' </summary>
    Dim procesoLoading As New ThreadStart(AddressOf MostrarBoxLoading)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base disposal happens even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
