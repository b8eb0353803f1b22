' Declares part of a designer-generated Windows Forms form: WithEvents fields for two date
' pickers, a button, a picture box and a series of data grid view columns, followed by private
' state fields. The controls stay Nothing here until other code assigns them. The two typed data
' tables are the only fields that get an object when the form instance is created.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ErpNominas_Abc_Empleados
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these fields WithEvents lets methods of this class attach to the control's events
    ''' through Handles clauses instead of AddHandler calls.
    ''' </summary>
    Friend WithEvents dtp_Administrativo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_Operativo As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_img As System.Windows.Forms.Button
    Friend WithEvents pic_Logo As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The column fields are of three kinds: check box columns, text box columns, and the button
    ''' columns on the two fields further down; a column shows nothing until it is added to a grid's
    ''' Columns collection.
    ''' </summary>
    Friend WithEvents ColAsignado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColAsistencia As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColEmpleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubDepartamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGlb_Nombre_Equipo_Pc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalConceptos As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Total_Sucursales As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColDepartamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreDepartamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaNacimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNSS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRfc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSalarioDiario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FumAdministrativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatusOp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FumOperativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' This Integer starts at 0 until something assigns it.
    ''' </summary>
    Private AccionEmpleados As Integer

    ''' <summary>
    ''' This field starts as Nothing until something assigns it.
    ''' </summary>
    Private EstatusEmp As String
    ''' <summary>
    ''' This table and the next one are created together with the form, so they already exist and
    ''' are empty before any handler runs.
    ''' </summary>
    Private DtrptListaAsistencias As New Erp_Data_Set_Nominas.rptListaAsistenciaDataTable
    Private DtrptEmpleados As New Erp_Data_Set_Nominas.rptEmpleadosDataTable
    ''' <summary>
    ''' This DataRow reference starts as Nothing, so code must assign it before reading it.
    ''' </summary>
    Private RowTemp As DataRow
    Private sEmpresa As String

    ''' <summary>
    ''' This Integer starts at 0 until something assigns it.
    ''' </summary>
    Private iOpc As Integer
End Class
