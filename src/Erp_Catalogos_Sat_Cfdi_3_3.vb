' Holds the form's designer-declared members: DataGridView text columns in three sets whose names
' end in c_Moneda, c_TipoDeComprobante and c_FormaPago, plus a panel and a date-named string
' field. Each control is declared Friend WithEvents, so other code in the same assembly can reach
' it and its events can be bound with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Erp_Catalogos_Sat_Cfdi_3_3
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Currency columns: description, decimals, variation percentage, ColBasicoMoneda and a start
    ''' and end validity date, each shown as text.
    ''' </summary>
    Friend WithEvents ColDescripcionc_Moneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDecimalesc_Moneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPorcentajeVariacionc_Moneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBasicoMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaInicioDeVigenciac_Moneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFinDeVigenciac_Moneda As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Voucher-type columns: code, description and the same start and end validity pair used by the
    ''' other two sets.
    ''' </summary>
    Friend WithEvents Colc_TipoDeComprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_TipoDeComprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaInicioDeVigenciac_TipoDeComprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFinDeVigenciac_TipoDeComprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Payment-form columns: code, description and the account, pattern and issuer-RFC columns for
    ''' both the ordering side and the beneficiary side, ending with the shared validity dates.
    ''' </summary>
    Friend WithEvents Colc_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcionc_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBancarizadoc_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNumeroDeOperacionc_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRfcDelEmisorDeLaCuentaOrdenantec_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCuentaOrdenantec_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPatronParaCuentaOrdenantec_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRfcDelEmisorCuentaDeBeneficiario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCuentaDeBeneficiatrio_c_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPatronParaCuentaBeneficiariac_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCadenaPagoc_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreDelBancoEmisorDeLaCuentac_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBasicoFormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaInicioDeVigenciac_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFinDeVigenciac_FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Panel_Inferior is declared As Panel with no namespace, so it relies on an imported
    ''' System.Windows.Forms.
    ''' </summary>
    Friend WithEvents Panel_Inferior As Panel
    ''' <summary>
    ''' Declared with Dim at class level, so it is Private to this form and holds Nothing until
    ''' assigned; it stores text, not a Date.
    ''' </summary>
    Dim FechaFinVigencia As String

End Class
