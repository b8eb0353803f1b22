' A Windows Forms dialog whose controls and lifetime are declared in this partial class: the
' constructor builds the controls, and the Dispose override releases them. The fields are text
' columns for data grids, grouped by suffix into sets such as c_tipopercepcion, c_RegimenFiscal
' and c_tipocontrato. Each set combines a code column, a description column and, for some sets,
' start and end validity-date columns. The form also holds two labels, a panel and one string
' field.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Erp_Busqueda_Cat_Nomina_Sat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first: until it does, every WithEvents column, label and panel
    ''' field below is Nothing, and any access would throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form's Dispose still runs if disposing the component
        ' container throws, so the window handle is released either way.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched. The container is also Nothing when the form has no non-visual
            ' components, so both checks are needed.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs on both the explicit-dispose path and the finalizer path, passing the same flag
            ' so the base form can tell which one it is on.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these fields WithEvents lets handlers attach to them with Handles clauses. They
    ''' are Friend, so other code in the same assembly can reach the columns directly.
    ''' </summary>
    Friend WithEvents ColFechaInicioDeVigenciac_banco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFinDeVigenciac_banco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_tipopercepcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_tipopercepcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaInicioDeVigenciac_tipopercepcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFinDeVigenciac_tipopercepcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_tipodeduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_tipodeduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaInicioDeVigenciac_tipodeduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFinDeVigenciac_tipodeduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_tiponomina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_tiponomina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_origenrecurso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_origenrecurso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_RegimenFiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_RegimenFiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Only the c_RegimenFiscal set adds these two extra columns, Fisica and Moral, between its
    ''' description and its validity dates.
    ''' </summary>
    Friend WithEvents ColFisicac_RegimenFiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMoralc_RegimenFiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaInicioDeVigenciac_RegimenFiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFinDeVigenciac_RegimenFiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_tiporegimen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_tiporegimen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaInicioDeVigenciac_tiporegimen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFinDeVigenciac_tiporegimen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colc_tipohoras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_tipohoras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_tipojornada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_tipojornada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_tipootropago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_tipootropago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaInicioDeVigenciac_tipootropago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFinDeVigenciac_tipootropago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colc_riesgopuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_riesgopuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaInicioDeVigenciac_riesgopuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFinDeVigenciac_riesgopuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_tipoincapacidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_tipoincapacidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colc_tipocontrato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_tipocontrato As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Label1, Label2 and FrameAcciones are plain layout controls. Their text and placement are set
    ''' wherever the form initializes its controls.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FrameAcciones As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, so only this form can reach the field. It
    ''' starts as Nothing until something assigns it.
    ''' </summary>
    Dim FechaFinVigencia As String

End Class
