' Declares part of a Windows Forms form: its grid columns, a SQL transaction field, typed tables
' for list, summary, bank, Microsip and payroll-receipt report rows, and a scratch data row. The
' constructor runs InitializeComponent before anything else. Dispose frees the component container
' and then the base form.
Imports System.Data.SqlClient
Imports OfficeOpenXml
Imports Erp.Mensaje
Imports CrystalDecisions.Shared


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ErpNominas_Lista_Rayas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the form's handlers catch events from these button columns.
    ''' </summary>
    Friend WithEvents ColVerAsistencias As DataGridViewButtonColumn
    Friend WithEvents ColVerPercepciones As DataGridViewButtonColumn
    Friend WithEvents ColVerDeducciones As DataGridViewButtonColumn
    Friend WithEvents ColTipo As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoPago As DataGridViewTextBoxColumn
    Friend WithEvents ColBanco As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents ColId_empresa As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Sucursal As DataGridViewTextBoxColumn

    '------------------------------------------------------------------------------------------------------------
    Private Transa As SqlTransaction
    ''' <summary>
    ''' Each typed table is created empty with the form, so it exists before any code fills it.
    ''' </summary>
    Private DtrptListaRayas As New Erp_Data_Set_Nominas.rptListaRayasDataTable
    Private DtrptListaRayasRes As New Erp_Data_Set_Nominas.rptListaRayasResDataTable
    Private DtrptListaBancos As New Erp_Data_Set_Nominas.rptListaBancosDataTable
    Private DtrptListaMicrosip As New Erp_Data_Set_Nominas.rptListaRayasMicrosipDataTable
    Private DtrptReciboNomina As New Erp_Data_Set_Nominas.rptReciboNominaDataTable

    ''' <summary>
    ''' Holds Nothing until some code assigns a row.
    ''' </summary>
    Private rowTemp As DataRow

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit dispose that has a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even if freeing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
