' Lets the user browse employees in a grid and edit one employee's record in the entry fields of a
' tabbed panel. On load it applies the profile's denied actions, styles the grid, applies the
' saved column views and fills the department, expense-department, position, branch and country
' combos. The shared flag iOpc stays 0 while the combos fill, so the department change handler
' does not reload positions until loading ends. Paired helpers switch the entry fields, the
' add/modify/query/delete buttons and the accept/cancel buttons on or off, and a reset routine
' puts default values back into the fields. Menu handlers route to the export and column-view
' routines and switch the grid's selection mode.
Imports Microsoft.VisualBasic.CallType
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Net.Mail
Imports System.Object
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Security
Imports System.Security.Cryptography

Partial Public Class ErpNominas_Abc_Empleados
    Inherits System.Windows.Forms.Form

    Private WithEvents Button1 As Button
    Public WithEvents Label37 As Label
    Public WithEvents Label36 As Label

    ''' <summary>
    ''' Looks up columns by name. If a name is not in the grid, the lookup returns Nothing and the
    ''' error handler shows a message box. The styling lines after the failing one, including the
    ''' font and selection colours, are then skipped.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo hayerror

        Grid.Columns("ColDepartamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFechaIngreso").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFechaNacimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The salary is right-aligned so that its digits line up. The codes and dates are centred.
        Grid.Columns("ColSalarioDiario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColRfc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCurp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub

hayerror:
        MsgBox(Err.Description, vbCritical, "Error al dar formato al grid")
    End Sub

    Private Sub Erp_Nominas_Abc_Empleados_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This check runs before the On Error statement below, so an error inside EvaluarAcciones
        ' is not handled by this routine's message box.
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            'si el perfil de usuario es de tipo incluyente definida por el switch, consulta los controles y acciones que tiene denegados
            Call EvaluarAcciones(Me.Name, Me.CmdAgregar, Me.CmdModificar, Me.CmdConsultar, Me.CmdEliminar)
        End If

        On Error GoTo hayerror
        ' While iOpc is 0, CboDepartamento_SelectedIndexChanged ignores the selection changes that
        ' filling the department combo raises.
        iOpc = 0
        Me.DoubleBuffered = True
        FormateaGrid()

        ChecaColumnas(Grid, Me.Name)

        CboTipoConsulta.SelectedIndex = 0
        CboEstatusConsulta.SelectedIndex = 1
        Barra.Value = Barra.Maximum

        Rellenar_lista_nominas_departamentos(LstDeptos, "TODOS", "TODOS")
        CargaDeptosNomina(Me.CboDepartamento, False, "TODOS")
        CargaDeptosGastos(Me.CmbDeptoGastoConsulta, True)
        CargaDeptosGastos(Me.CmbDeptoGasto, False)
        CargaPuestosNomina(CboPuestoConsulta, , True)
        ' Loads positions once, for whatever department the fill above left selected, because the
        ' change handler was suppressed during the fill.
        CargaPuestosNomina(CboPuesto, CboDepartamento.SelectedValue)
        ' From here on, each department change reloads CboPuesto.
        iOpc = 1

        Call pubRellenarCboSucursales(Me.CmbId_SucursalConsulta, True, Glb_TipoSucursales_RH)
        Call pubRellenarCboSucursales(Me.CmbSucursal, False, Glb_TipoSucursales_RH)

        Call pubRellenarCboCatalogos(Me.cmbPais, "PAIS")
        Exit Sub

hayerror:
        MsgBox(Err.Description, vbCritical, "Error al cargar los valores iniciales")
    End Sub

    Private Sub ErpNominas_Abc_Empleados_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Any error while resizing is skipped and execution continues with the next line, so
        ' resizing never raises a message.
        On Error Resume Next

        SSTab.Height = Me.Height - FrameAcciones.Height
        ' The grid fills the tab minus the query frame and a 35-pixel margin. For example, a
        ' 600-high form with an 80-high action frame gives SSTab 520, and with a 100-high query
        ' frame the grid gets 385.
        Grid.Height = SSTab.Height - FrameConsultas.Height - 35
    End Sub

    Private Sub CboDepartamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboDepartamento.SelectedIndexChanged
        ' Without the item count check, a department combo emptied after loading would trigger a
        ' position reload with no selected value.
        If iOpc = 1 And CboDepartamento.Items.Count > 0 Then
            CargaPuestosNomina(CboPuesto, CboDepartamento.SelectedValue, False)
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so in the code shown it runs only through the export
    ''' menu entry.
    ''' </summary>
    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs)
        If MsgBox("Deseas exportar la informacion mostrada en el grid a microsoft excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Passes the current column filter and the trimmed form and grid names to the view dialog. The
    ''' form shows the dialog modally, so the flag test below reads the state the dialog left
    ''' behind.
    ''' </summary>
    Private Sub BtnChecarVistaColumnas_Click(sender As Object, e As EventArgs)
        Erp_Grid_Vistas.TxtFiltroColumnas.Text = CreaFiltroColumnas(Grid)

        Erp_Grid_Vistas.WindowState = FormWindowState.Normal

        Erp_Grid_Vistas.TxtFormularioConsulta.Text = Trim(Me.Name)
        Erp_Grid_Vistas.TxtGridConsulta.Text = Trim(Grid.Name)

        Erp_Grid_Vistas.ShowDialog()

        ' The saved column views are re-applied to this grid only when the dialog sets the global
        ' flag.
        If glb_actualiza_vista_columnas_todos Then
            ChecaColumnas(Grid, Me.Name)
        End If
    End Sub

    Private Sub SubMenuPersonalizarVista_Click(sender As Object, e As EventArgs) Handles SubMenuPersonalizarVista.Click
        BtnChecarVistaColumnas_Click(sender, e)
    End Sub

    Private Sub SubMenuExportarTablaAMicrosoftExcel_Click(sender As Object, e As EventArgs) Handles SubMenuExportarTablaAMicrosoftExcel.Click
        BtnExportarAExcel_Click(sender, e)
    End Sub

    ''' <summary>
    ''' This handler and the next keep the two selection-mode menu entries mutually exclusive:
    ''' exactly one is checked, and it matches Grid.SelectionMode.
    ''' </summary>
    Private Sub SubMenuSeleccionPorCelda_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionPorCelda.Click
        Grid.SelectionMode = DataGridViewSelectionMode.CellSelect

        SubMenuSeleccionarPorFilaCompleta.Checked = False
        SubMenuSeleccionPorCelda.Checked = True
    End Sub

    Private Sub SubMenuSeleccionarPorFilaCompleta_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionarPorFilaCompleta.Click
        Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        SubMenuSeleccionarPorFilaCompleta.Checked = True
        SubMenuSeleccionPorCelda.Checked = False
    End Sub

    ''' <summary>
    ''' Enables every entry field for adding or editing. It also unchecks the birth-date picker, so
    ''' calling it after Limpiar_valores leaves the birth date unchecked even though the reset
    ''' checked it.
    ''' </summary>
    Private Sub ActivaControles()
        txtId_Empleado.Enabled = True
        txtNombre.Enabled = True
        txtAPP.Enabled = True
        txtAPM.Enabled = True
        CmbSucursal.Enabled = True
        CboSexo.Enabled = True

        TxtDireccion.Enabled = True
        cmbColonia.Enabled = True
        TxtRFC.Enabled = True
        TxtCurp.Enabled = True
        TxtIMSS.Enabled = True

        TxtCorreoElectronico.Enabled = True

        CmbCiudad.Enabled = True
        CmbEstado.Enabled = True
        TxtCodigoPostal.Enabled = True

        TxtTelCelular.Enabled = True
        TxtTelOficina.Enabled = True

        CboDepartamento.Enabled = True
        CmbDeptoGasto.Enabled = True
        CboTipo.Enabled = True
        CboPuesto.Enabled = True
        DpFechaNacimiento.Enabled = True
        DpFechaNacimiento.Checked = False

        NumSalDiarioInt.Enabled = True
        NumSalDiarioReal.Enabled = True
        NumSalDiarioNom.Enabled = True


        DpFechaIngreso.Enabled = True
        dpFechaBaja.Enabled = True


        TxtCuentaBanco.Enabled = True
        TxtClabe.Enabled = True
        TxtTarjeta.Enabled = True
        CmbBanco.Enabled = True

        CmbEstatus.Enabled = True

        ChkACTA.Enabled = True
        ChkIFE.Enabled = True
        ChkCURP.Enabled = True
        ChkComprobante.Enabled = True
        ChkOtrosDocumentos.Enabled = True

        cboTieneLicencia.Enabled = True
        cboTipoLicencia.Enabled = True
        txtLicencia.Enabled = True

    End Sub

    ''' <summary>
    ''' Mirrors ActivaControles but leaves DpFechaNacimiento.Checked as it was. TxtFum and
    ''' TxtId_Usuario are changed by neither routine.
    ''' </summary>
    Private Sub DesActivaControles()
        txtId_Empleado.Enabled = False
        txtNombre.Enabled = False
        txtAPP.Enabled = False
        txtAPM.Enabled = False
        CmbSucursal.Enabled = False
        CboSexo.Enabled = False

        TxtDireccion.Enabled = False
        cmbColonia.Enabled = False
        TxtRFC.Enabled = False
        TxtCurp.Enabled = False
        TxtIMSS.Enabled = False

        TxtCorreoElectronico.Enabled = False

        CmbCiudad.Enabled = False
        CmbEstado.Enabled = False
        TxtCodigoPostal.Enabled = False

        TxtTelCelular.Enabled = False
        TxtTelOficina.Enabled = False

        CboDepartamento.Enabled = False
        CmbDeptoGasto.Enabled = False
        CboTipo.Enabled = False
        CboPuesto.Enabled = False
        DpFechaNacimiento.Enabled = False

        NumSalDiarioInt.Enabled = False
        NumSalDiarioReal.Enabled = False
        NumSalDiarioNom.Enabled = False

        DpFechaIngreso.Enabled = False
        dpFechaBaja.Enabled = False

        TxtCuentaBanco.Enabled = False
        TxtClabe.Enabled = False
        TxtTarjeta.Enabled = False
        CmbBanco.Enabled = False

        CmbEstatus.Enabled = False

        ChkACTA.Enabled = False
        ChkIFE.Enabled = False
        ChkCURP.Enabled = False
        ChkComprobante.Enabled = False
        ChkOtrosDocumentos.Enabled = False

        cboTieneLicencia.Enabled = False
        cboTipoLicencia.Enabled = False
        txtLicencia.Enabled = False
    End Sub

    ''' <summary>
    ''' The add/modify/query/delete buttons and the accept/cancel buttons are switched by separate
    ''' pairs of routines, so callers can enable one group and disable the other.
    ''' </summary>
    Private Sub ActivaAcciones()
        CmdAgregar.Enabled = True
        CmdModificar.Enabled = True
        CmdConsultar.Enabled = True
        CmdEliminar.Enabled = True
    End Sub

    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
    End Sub

    Private Sub DesActivaAcciones()
        CmdAgregar.Enabled = False
        CmdModificar.Enabled = False
        CmdConsultar.Enabled = False
        CmdEliminar.Enabled = False
    End Sub

    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets every field to its default for a new record: sex M, type EVENTUAL, status ACTIVO, no
    ''' licence, zero salaries, no logo and today's date in each date picker.
    ''' </summary>
    Private Sub Limpiar_valores()
        pic_Logo.Image = Nothing
        txtId_Empleado.Text = ""
        txtNombre.Text = ""
        txtAPP.Text = ""
        txtAPM.Text = ""
        CboSexo.Text = "M"

        TxtRFC.Text = ""
        TxtCurp.Text = ""
        TxtIMSS.Text = ""

        TxtDireccion.Text = ""
        CmbCiudad.Text = ""
        CmbEstado.Text = ""
        TxtCodigoPostal.Text = ""

        TxtTelCelular.Text = ""
        TxtTelOficina.Text = ""
        TxtCorreoElectronico.Text = ""
        CmbSucursal.Text = ""

        CboDepartamento.Text = ""
        CmbDeptoGasto.Text = ""
        CboTipo.Text = "EVENTUAL"
        CboPuesto.Text = ""

        ' Value receives today's date as day/month/year text. VB converts it back to a Date using
        ' the current culture.
        DpFechaNacimiento.Value = Strings.Format(Date.Today, "dd/MM/yyyy")
        DpFechaNacimiento.Checked = True

        NumSalDiarioReal.Value = 0
        NumSalDiarioInt.Value = 0
        NumSalDiarioNom.Value = 0
        ' Clears the date summary label so that text from the previous employee does not remain.
        Lbl_FechasEmpleado.Text = ""

        DpFechaIngreso.Value = Strings.Format(Date.Today, "dd/MM/yyyy")
        dpFechaBaja.Value = Strings.Format(Date.Today, "dd/MM/yyyy")


        TxtCuentaBanco.Text = ""
        TxtClabe.Text = ""
        TxtTarjeta.Text = ""
        CmbBanco.Text = ""

        ChkACTA.Checked = False
        ChkIFE.Checked = False
        ChkCURP.Checked = False
        ChkComprobante.Checked = False
        ChkOtrosDocumentos.Checked = False

        CmbEstatus.Text = "ACTIVO"
        ' Clears the update-date and user-id boxes. They are cleared here but never enabled by
        ' ActivaControles.
        TxtFum.Text = ""
        TxtId_Usuario.Text = ""

        txtLicencia.Text = ""
        ' The licence fields reset to NO with an empty licence type and number.
        cboTieneLicencia.Text = "NO"
        cboTipoLicencia.Text = ""
    End Sub

End Class
