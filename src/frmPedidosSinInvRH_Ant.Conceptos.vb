' Manages two in-memory tables behind the order form: dtDetallePedido holds expense concept lines,
' and dtImpuestos holds tax percentages marked Tipo 'A' (added) or 'R' (retained). Adding or
' deleting a row in either table ends in TotalesDetalle. TotalesDetalle first has
' CalculaImpuestosPorConcepto recompute every concept line from the current percentage sums, then
' refreshes the totals boxes. Line tax figures therefore follow the tax table as of the last add
' or delete, so tax rows may be entered before or after concept lines. The department and sublibro
' handlers control which employee fields feed a new line, and the Excel button passes a chosen
' file to ImportExcellToDataGridView.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports OfficeOpenXml

Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports ThoughtWorks.QRCode.Codec.Util

Partial Public Class frmPedidosSinInvRH_Ant
    Inherits System.Windows.Forms.Form

#Region "GridArti"

    ''' <summary>
    ''' Validates the concept inputs, builds a new dtDetallePedido row from the form fields and
    ''' appends it. TotalesDetalle recomputes the tax, retention and subtotal for every row straight
    ''' after, so CalculaImpuestosPorConcepto decides the figures finally stored.
    ''' </summary>
    Private Sub cmdAgregarDet_Click(sender As Object, e As EventArgs) Handles cmdAgregarDet.Click
        ' Any runtime error here, including text in txtImporte that cannot convert to a number,
        ' jumps to Err_Handler and shows its description without adding the row.
        On Error GoTo Err_Handler
        Dim Impuestos, Retenciones, Importe, TsRetenciones As Double
        Dim Pimpuestos, TsImpuestos As Decimal
        Dim Subtotal As Double
        Dim strAplica_Imp As String
        Dim strAplica_Ret As String

        If TxtCtactb_Concepto.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el Concepto del Gasto", MsgBoxStyle.Exclamation, "Agregando Conceptos")
            Exit Sub
        End If

        If Len(Trim(txtImporte.Text)) <= 0 Then
            MsgBox("El Importe no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Importe incorrecto")
            txtImporte.Focus()
            Exit Sub
        End If

        ' Compares the text as a number through implicit conversion, so "0" or a negative amount
        ' stops here; an empty box was already caught above.
        If txtImporte.Text <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            txtImporte.Focus()
            Exit Sub
        End If

        If Len(Trim(cboSucDet.Text)) <= 0 Then
            MsgBox("Debes especificar la sucursal para el asiento ", MsgBoxStyle.Exclamation, "Sucursal Incorrecta")
            cboSucDet.Focus()
            Exit Sub
        End If

        If Len(Trim(CmbDepartamento.Text)) <= 0 Then
            MsgBox("Debes especificar el departamento para el asiento ", MsgBoxStyle.Exclamation, "Departamento Incorrecta")
            CmbDepartamento.Focus()
            Exit Sub
        End If

        Impuestos = 0
        Retenciones = 0
        Pimpuestos = 0
        TsImpuestos = 0
        TsRetenciones = 0

        Subtotal = 0


        strAplica_Imp = ""
        strAplica_Ret = ""

        ' Aplica_Imp and Aplica_Ret are stored on each row as "S" or "N".
        ' CalculaImpuestosPorConcepto reads them back to decide whether that line takes taxes and
        ' retentions.
        If chk_Apl_Imp.Checked Then
            strAplica_Imp = "S"
        Else
            strAplica_Imp = "N"
        End If

        If chk_Apl_Ret.Checked Then
            strAplica_Ret = "S"
        Else
            strAplica_Ret = "N"
        End If

        If dtImpuestos.Rows.Count > 0 Then
            ' Compute returns DBNull when no tax row has the given Tipo, and the IIf maps that
            ' case to 0. Tipo 'A' rows are added to the line, and Tipo 'R' rows are withheld from
            ' it.
            Pimpuestos = (IIf(IsDBNull(dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='A'")), 0, dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='A'")))
            TsImpuestos = (IIf(IsDBNull(dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='R'")), 0, dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='R'")))
        Else
            Pimpuestos = 0
        End If

        If UCase(Trim(strAplica_Imp)) = "S" Then
            Impuestos = (txtImporte.Text) * (Pimpuestos / 100)
        Else
            Impuestos = 0
        End If

        If UCase(Trim(strAplica_Ret)) = "S" Then
            Retenciones = (txtImporte.Text) * (Pimpuestos / 100)
        Else
            Retenciones = 0
        End If

        Subtotal = (txtImporte.Text + Impuestos) - Retenciones

        ' RowTemDetalle is also used by btnAdd_Click for dtImpuestos rows, so it only holds
        ' whichever row is being built at the moment.
        RowTemDetalle = Me.dtDetallePedido.NewRow
        RowTemDetalle("Pedido") = TxtPedido.Text
        ' The line number follows the highest line number in use. Deleting a line does not renumber the
        ' rows that remain.
        Dim maxRenglon As Object = dtDetallePedido.Compute("max(Renglon)", "")
        RowTemDetalle("Renglon") = If(IsDBNull(maxRenglon), 0, CInt(maxRenglon)) + 1
        RowTemDetalle("ctactb_Concepto") = TxtCtactb_Concepto.Text
        RowTemDetalle("Sucursal") = cboSucDet.Text
        RowTemDetalle("Departamento") = Trim(CmbDepartamento.Text)
        RowTemDetalle("Concepto") = txtConceptoDetalle.Text
        RowTemDetalle("ctactb_Sublibro") = txtCtaCtbEmpleado.Text
        RowTemDetalle("Sublibro") = txt_Id_Empleado.Text
        RowTemDetalle("Nombre_Sublibro") = txtNomEmpleado.Text
        RowTemDetalle("Importe") = txtImporte.Text
        RowTemDetalle("Impuestos") = Impuestos
        RowTemDetalle("Retenciones") = Retenciones
        RowTemDetalle("Subtotal") = Subtotal
        RowTemDetalle("Aplica_Imp") = strAplica_Imp
        RowTemDetalle("Aplica_Ret") = strAplica_Ret

        Me.dtDetallePedido.Rows.Add(RowTemDetalle)

        GridArti.DataSource = dtDetallePedido

        ' Recomputes every line and refreshes the totals before the inputs are cleared for the
        ' next concept.
        TotalesDetalle()

        resetArticulo()

        TxtCtactb_Concepto.Focus()
        Exit Sub

Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")
    End Sub


    ''' <summary>
    ''' Runs CalculaImpuestosPorConcepto first so the sums below read freshly computed Impuestos,
    ''' Retenciones and Subtotal values. TxtSubtotal shows the sum of Importe before taxes, and
    ''' TxtTotal shows the sum of per-line Subtotal.
    ''' </summary>
    Public Sub TotalesDetalle()
        CalculaImpuestosPorConcepto()
        If dtDetallePedido.Rows.Count > 0 Then
            TxtRenglones.Text = FormatNumber(dtDetallePedido.Compute("count(renglon)", ""), 0)
            TxtSubtotal.Text = FormatNumber(dtDetallePedido.Compute("sum(Importe)", ""), 2)
            txtImpuestos.Text = FormatNumber(dtDetallePedido.Compute("sum(Impuestos)", ""), 2)
            txtRetenciones.Text = FormatNumber(dtDetallePedido.Compute("sum(Retenciones)", ""), 2)
            TxtTotal.Text = FormatNumber(dtDetallePedido.Compute("sum(Subtotal)", ""), 2)

        Else
            ' With no lines, every totals box is reset to 0.
            TxtRenglones.Text = 0
            TxtSubtotal.Text = 0
            txtImpuestos.Text = 0
            txtRetenciones.Text = 0
            TxtTotal.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Clears the concept and employee inputs after a line is added. The sucursal and department
    ''' selections are left as they are and carry over to the next line.
    ''' </summary>
    Public Sub resetArticulo()
        TxtCtactb_Concepto.Text = "" : txtImporte.Text = 0
        txtNomEmpleado.Text = "" : txtCtaCtbEmpleado.Text = "" : txtConceptoDetalle.Text = ""

        txt_Id_Empleado.Text = ""
    End Sub

    ''' <summary>
    ''' Walks every concept line and rewrites its Impuestos, Retenciones and Subtotal from two sums
    ''' in dtImpuestos: the Tipo 'A' percentages and the Tipo 'R' percentages. The same sums apply
    ''' to all lines, and each line's S/N flags decide which of them it takes.
    ''' </summary>
    Public Sub CalculaImpuestosPorConcepto()
        Dim Impuestos, Retenciones, Importe, TsRetenciones As Double
        Dim Pimpuestos, TsImpuestos As Decimal
        Dim Subtotal As Double

        Impuestos = 0
        Retenciones = 0
        Pimpuestos = 0
        TsImpuestos = 0
        TsRetenciones = 0

        If dtImpuestos.Rows.Count > 0 Then
            Pimpuestos = (IIf(IsDBNull(dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='A'")), 0, dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='A'")))
            TsImpuestos = (IIf(IsDBNull(dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='R'")), 0, dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='R'")))
        Else
            Pimpuestos = 0
            TsImpuestos = 0
        End If

        For Each rowTemp In dtDetallePedido.Rows
            If UCase(Trim(rowTemp("Aplica_Imp").ToString)) = "S" Then
                Impuestos = rowTemp("Importe") * (Pimpuestos / 100)
            Else
                Impuestos = 0
            End If

            If UCase(Trim(rowTemp("Aplica_Ret").ToString)) = "S" Then
                Retenciones = rowTemp("Importe") * (TsImpuestos / 100)
            Else
                Retenciones = 0
            End If

            ' Example: Importe 1000 with both flags "S", 'A' rows summing 16 and 'R' rows summing
            ' 10 give Impuestos 160, Retenciones 100 and Subtotal 1000 + 160 - 100 = 1060. With
            ' Aplica_Ret set to "N", the Subtotal is 1160.
            Subtotal = (rowTemp("Importe") + Impuestos) - Retenciones

            rowTemp("Impuestos") = Impuestos
            rowTemp("Retenciones") = Retenciones
            rowTemp("Subtotal") = Subtotal
        Next
        ' Rebinds the grid so the rewritten values appear.
        GridArti.DataSource = dtDetallePedido

    End Sub


    ''' <summary>
    ''' Changing the department clears the chosen concept and sets the sublibro box from
    ''' UsarSublibroEmpleado for the new department.
    ''' </summary>
    Private Sub CmbDepartamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbDepartamento.SelectedIndexChanged
        ' Unchecking first matters when the box was already checked and the department still needs
        ' a sublibro. The box goes false then true, so chkSublibro_CheckedChanged runs and clears
        ' the employee fields.
        If Len(Trim(CmbDepartamento.Text)) > 0 Then chkSublibro.Checked = False
        TxtCtactb_Concepto.Text = ""
        txtConceptoDetalle.Text = ""

        If UsarSublibroEmpleado(CmbDepartamento.Text) = True Then
            chkSublibro.Checked = True
        Else
            chkSublibro.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Deletes the concept line at the grid's current row index and recomputes the totals; an empty
    ''' grid shows a message instead.
    ''' </summary>
    Private Sub cmdQuitarDet_Click(sender As Object, e As EventArgs) Handles cmdQuitarDet.Click
        On Error GoTo Err_Handler
        ' ----this function deletes a selected object from the current form

        If GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", MsgBoxStyle.Information, "No ahi Registro seleccinado")
            Exit Sub
        End If

        ' ----delete from Data Grid
        Me.dtDetallePedido.Rows.Item(Me.GridArti.CurrentRow.Index).Delete()
        Me.GridArti.DataSource = dtDetallePedido
        Me.GridArti.DataSource = dtDetallePedido
        ' Recalculating keeps the totals boxes in step with the lines that remain.
        TotalesDetalle()
        Exit Sub

Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")
    End Sub


    ''' <summary>
    ''' Adds a tax or retention percentage to dtImpuestos once a tax account is chosen and the
    ''' percentage is above zero. It then recomputes all concept lines, since every line uses the
    ''' summed percentages.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        On Error GoTo Err_Handler

        Dim tipoGrid As String

        If Me.txt_CtactbImpuesto.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el Impuesto a agregar", MsgBoxStyle.Exclamation, "Agregando Impuestos")
            Exit Sub
        End If

        If Len(Trim(txt_PorcImp.Text)) <= 0 Then
            MsgBox("El Importe no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Importe incorrecto")
            txt_PorcImp.Focus()
            Exit Sub
        End If

        If txt_PorcImp.Text <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
            txt_PorcImp.Focus()
            Exit Sub
        End If


        ' The radio buttons decide the Tipo: 'R' rows are summed as retentions, and every other
        ' row is summed as an 'A' tax.
        If rbtnRetenciones.Checked = True Then
            tipoGrid = "R"
        Else
            tipoGrid = "A"
        End If

        RowTemDetalle = dtImpuestos.NewRow
        '"Pedido","ctactb_Imp","Tipo","Concepto","Porc_Impuesto"
        RowTemDetalle("Pedido") = TxtPedido.Text
        RowTemDetalle("ctactb_Imp") = txt_CtactbImpuesto.Text
        RowTemDetalle("Tipo") = tipoGrid
        RowTemDetalle("Concepto") = txtConceptoImpuesto.Text
        RowTemDetalle("Porc_Impuesto") = txt_PorcImp.Text

        dtImpuestos.Rows.Add(RowTemDetalle)

        Me.gridImpuestos.DataSource = dtImpuestos

        ' Recomputing here means lines already entered pick up the new percentage at once.
        TotalesDetalle()
        txt_PorcImp.Text = 0
        txt_CtactbImpuesto.Text = ""
        txtConceptoImpuesto.Text = ""
        txt_PorcImp.Text = 0
        btnBuscarImpuesto.Focus()
        Exit Sub

Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar impuesto")

    End Sub

    ''' <summary>
    ''' Removes the tax row at the current grid index and recomputes, so every concept line drops
    ''' that percentage from its taxes or retentions.
    ''' </summary>
    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        On Error GoTo Err_Handler
        ' ----this function deletes a selected object from the current form
        If gridImpuestos.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", MsgBoxStyle.Information, "No ahi Registro seleccinado")
            Exit Sub
        End If
        dtImpuestos.Rows.Item(gridImpuestos.CurrentRow.Index).Delete()
        gridImpuestos.DataSource = dtImpuestos
        gridImpuestos.DataSource = dtImpuestos
        TotalesDetalle()

        Exit Sub
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar eliminar impuesto")
    End Sub

    ''' <summary>
    ''' Opens the tax selection dialog and then reads its choice from the Glb_ variables; a blank
    ''' Glb_CtaCtbImpuesto leaves the inputs unchanged. Under On Error Resume Next, any error in
    ''' these steps is skipped silently.
    ''' </summary>
    Private Sub btnBuscarImpuesto_Click(sender As Object, e As EventArgs) Handles btnBuscarImpuesto.Click
        On Error Resume Next
        frmSelTipoImpuestos.ShowDialog()

        If Trim(Glb_CtaCtbImpuesto) <> "" Then
            Me.txt_CtactbImpuesto.Text = Trim(Glb_CtaCtbImpuesto)
            Me.txtConceptoImpuesto.Text = Trim(Glb_ConceptoImpuesto)

            ' A type of "R" selects Retenciones and any other value selects Impuestos, keeping the
            ' two buttons exclusive.
            If Trim(UCase(Glb_TipoImpuesto)) = "R" Then
                rbtnImpuestos.Checked = False
                rbtnRetenciones.Checked = True
            Else
                rbtnImpuestos.Checked = True
                rbtnRetenciones.Checked = False
            End If

            ' The percentage from the dialog is placed in the box, which takes focus so the value
            ' can be edited before btnAdd_Click.
            txt_PorcImp.Text = Glb_Porc_Impuesto
            Me.txt_PorcImp.Focus()

        End If
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label18_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Checking the box enables the employee id and search button. Either way, the employee id,
    ''' name and account are cleared, so each change of state starts from empty employee fields.
    ''' </summary>
    Private Sub chkSublibro_CheckedChanged(sender As Object, e As EventArgs) Handles chkSublibro.CheckedChanged
        If chkSublibro.Checked = True Then
            txt_Id_Empleado.Enabled = True
            BtnBuscarEmpleado.Enabled = True

            txt_Id_Empleado.Text = ""
            txtNomEmpleado.Text = ""
            txtCtaCtbEmpleado.Text = ""
        Else
            txt_Id_Empleado.Enabled = False
            BtnBuscarEmpleado.Enabled = False
            txtCtaCtbEmpleado.Enabled = False

            txt_Id_Empleado.Text = ""
            txtNomEmpleado.Text = ""
            txtCtaCtbEmpleado.Text = ""
        End If
    End Sub

    Private Sub TxtCodProveedor_TextChanged(sender As Object, e As EventArgs) Handles TxtCodProveedor.TextChanged

    End Sub

    ''' <summary>
    ''' Runs only when AccionPedidosSinInv is 2. In that case, a single Excel file picked from a
    ''' dialog that opens on the desktop is passed to ImportExcellToDataGridView; otherwise a
    ''' message asks for an order to be registered first.
    ''' </summary>
    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        If AccionPedidosSinInv = 2 Then
            Dim dlgAbrir As OpenFileDialog = New OpenFileDialog()
            dlgAbrir.Title = "Seleccionar archivos"
            dlgAbrir.Filter = "Archivos Excel(*.xls;*.xlsx)|*.xls;*xlsx|Todos los archivos(*.*)|*.*"
            dlgAbrir.Multiselect = False
            dlgAbrir.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            If dlgAbrir.ShowDialog() = DialogResult.OK Then
                ImportExcellToDataGridView(dlgAbrir.FileName)
                ' Restores the default cursor once the import returns.
                Cursor = Cursors.Default
            End If
            dlgAbrir = Nothing
        Else
            MsgBox("Favor de dar de alta un pedido, antes de importar su información.", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

#End Region

End Class
