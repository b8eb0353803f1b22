' Manages the concept lines and tax lines of an order form: concepts go into dtDetallePedido and
' tax or withholding percentages into dtImpuestos, each bound to its own grid. Adding or removing
' a row in either table ends in TotalesDetalle. TotalesDetalle first recomputes every concept
' row's taxes, withholdings and subtotal from the summed percentages in dtImpuestos, then fills
' the totals boxes. Lookup dialogs hand back their selection through shared global variables that
' the handlers read right after ShowDialog. The department and the sublibro check box decide
' whether an employee is needed, and Excel import runs only when AccionPedidosSinInv is 2.
Imports misaNix.Conexiones
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports Guifreaks.NavigationBar
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports OfficeOpenXml
Imports System.Data.SqlClient
Imports misaNix.clsCbbtes

Partial Public Class frmPedidosSinInvRH
    Inherits System.Windows.Forms.Form

    Private Sub BtnBuscarConcepto_Click(sender As Object, e As EventArgs) Handles BtnBuscarConcepto.Click
        ' Any error in the handler is ignored and execution continues, so a failure inside the
        ' dialog leaves the concept boxes unchanged instead of showing a message.
        On Error Resume Next
        ' The selector uses the department typed here, so the list of concepts depends on the
        ' department chosen.
        FrmSelCtaCtbConceptos.txtClaveDepto.Text = CmbDepartamento.Text

        If chkSublibro.Checked Then
            FrmSelCtaCtbConceptos.txt_Id_Empleado.Text = txt_Id_Empleado.Text
            If Len(Trim(txt_Id_Empleado.Text)) <= 0 Then
                ' An employee is demanded only when sublibro is on, no employee is entered and
                ' Glb_Ctactb_Gastos is also blank. If either of those is present, the search goes
                ' ahead.
                If Len(Trim(Glb_Ctactb_Gastos)) <= 0 Then
                    MsgBox("Debes especificar el Empleado para Agrega un Concepto de Gastos ", MsgBoxStyle.Exclamation, "Informacion Incompleta")
                    Exit Sub
                End If
            End If
        Else
            FrmSelCtaCtbConceptos.txt_Id_Empleado.Text = ""
        End If

        FrmSelCtaCtbConceptos.txtTipoPedido.Text = lblTipoDocto.Text
        ' The selector returns its choice through NumCuentaContable and NomConceptoDetalle rather
        ' than a return value. A blank account means nothing was picked, and the current fields
        ' are kept.
        FrmSelCtaCtbConceptos.ShowDialog()
        If Trim(NumCuentaContable) <> "" Then
            TxtCtactb_Concepto.Text = NumCuentaContable
            txtConceptoDetalle.Text = NomConceptoDetalle
            TxtCtactb_Concepto.Focus()
        End If
    End Sub

    Private Sub cmdAgregarDet_Click(sender As Object, e As EventArgs) Handles cmdAgregarDet.Click

        ' Any runtime error, such as CDbl on non-numeric text, jumps to L0 and is shown in a
        ' message box, so the row is never half added.
        On Error GoTo L0

        If TxtCtactb_Concepto.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el Concepto del Gasto", vbExclamation + vbOKOnly, "Agregando Conceptos")
            Exit Sub
        End If

        If Len(Trim(txtImporte.Text)) <= 0 Then
            MsgBox("El Importe no puede ser menor o igual a cero ", vbExclamation + vbOKOnly, "Importe incorrecto")
            txtImporte.Focus()
            Exit Sub
        End If

        ' CDbl raises an error for text that is not a number, which lands in L0 instead of this
        ' check.
        If CDbl(txtImporte.Text) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", vbExclamation + vbOKOnly, "Precio Venta incorrecto")
            txtImporte.Focus()
            Exit Sub
        End If

        If Len(Trim(cboSucDet.Text)) <= 0 Then
            MsgBox("Debes especificar la sucursal para el asiento ", vbExclamation, "Sucursal Incorrecta")
            cboSucDet.Focus()
            Exit Sub
        End If
        If Len(Trim(CmbDepartamento.Text)) <= 0 Then
            MsgBox("Debes especificar el departamento para el asiento ", vbExclamation, "Departamento Incorrecta")
            CmbDepartamento.Focus()
            Exit Sub
        End If

        Dim Importe_Impuestos As Double = 0
        Dim Importe_Retenciones As Double = 0
        Dim porcIva As Decimal = 0
        Dim PorRet As Decimal = 0
        Dim Importe_Subtotal As Double = 0
        Dim Aplica_Impuestos As String = ""
        Dim Aplica_Ret As String = ""

        If chk_Apl_Imp.Checked Then
            Aplica_Impuestos = "S"
        Else
            Aplica_Impuestos = "N"
        End If

        If chk_Apl_Ret.Checked Then
            Aplica_Ret = "S"
        Else
            Aplica_Ret = "N"
        End If

        If dtImpuestos.Rows.Count > 0 Then
            ' Compute returns DBNull when no row has the given Tipo, so the sum falls back to 0.
            ' IIf evaluates both branches, so Compute runs twice each time.
            porcIva = IIf(IsDBNull(dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='A'")), 0, dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='A'"))
            PorRet = IIf(IsDBNull(dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='R'")), 0, dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='R'"))
        Else
            porcIva = 0
        End If

        If UCase(Trim(Aplica_Impuestos)) = "S" Then
            ' Example: an amount of 1000 with Tipo 'A' rows of 16 gives 160.
            Importe_Impuestos = txtImporte.Text * (porcIva / 100)
        Else
            Importe_Impuestos = 0
        End If

        If UCase(Trim(Aplica_Ret)) = "S" Then
            ' These per-row figures are provisional: TotalesDetalle, called after the row is
            ' added, recalculates Impuestos, Retenciones and Subtotal for every row using the 'A'
            ' and 'R' sums.
            Importe_Retenciones = txtImporte.Text * (porcIva / 100)
        Else
            Importe_Retenciones = 0
        End If

        ' The string in txtImporte is converted implicitly for the arithmetic. The subtotal is the
        ' amount plus taxes minus withholdings.
        Importe_Subtotal = txtImporte.Text + Importe_Impuestos - Importe_Retenciones

        'GridArti
        RowTemDetalle = dtDetallePedido.NewRow
        RowTemDetalle("Pedido") = TxtPedido.Text
        ' The line number is taken from the highest existing Renglon, not from the current row
        ' count.
        Dim MaxRenglon As Object = dtDetallePedido.Compute("max(Renglon)", "")
        ' With Renglon values 1, 2 and 5 the new line is 6. With an empty table, max is DBNull and
        ' the first line becomes 1.
        RowTemDetalle("Renglon") = IIf(IsDBNull(MaxRenglon), 0, MaxRenglon) + 1
        RowTemDetalle("ctactb_Concepto") = TxtCtactb_Concepto.Text
        RowTemDetalle("Sucursal") = cboSucDet.Text
        RowTemDetalle("Departamento") = Trim(CmbDepartamento.Text)
        RowTemDetalle("Concepto") = txtConceptoDetalle.Text
        RowTemDetalle("ctactb_Sublibro") = txtCtaCtbEmpleado.Text
        RowTemDetalle("Sublibro") = txt_Id_Empleado.Text
        RowTemDetalle("Nombre_Sublibro") = txtNomEmpleado.Text
        RowTemDetalle("Importe") = txtImporte.Text
        RowTemDetalle("Impuestos") = Importe_Impuestos
        RowTemDetalle("Retenciones") = Importe_Retenciones
        RowTemDetalle("Subtotal") = Importe_Subtotal
        RowTemDetalle("Aplica_Imp") = Aplica_Impuestos
        RowTemDetalle("Aplica_Ret") = Aplica_Ret

        ' Adding the row and rebinding shows it in GridArti before the totals are refreshed.
        dtDetallePedido.Rows.Add(RowTemDetalle)
        GridArti.DataSource = dtDetallePedido

        TotalesDetalle()
        ' Clears the entry boxes for the next concept, including the employee, only after the row
        ' has been stored.
        resetArticulo()

        TxtCtactb_Concepto.Focus()
        Exit Sub
L0:
        MsgBox(Err.Description, vbExclamation, "Error al intentar agregar articulo")
    End Sub
    Sub TotalesDetalle()
        ' Runs before the sums so the totals reflect the current contents of dtImpuestos, even if
        ' taxes changed after rows were entered.
        CalculaImpuestosPorConcepto()
        'Impuesto por Concepto
        If dtDetallePedido.Rows.Count > 0 Then
            ' Counts Renglon values rather than table rows. Aggregates over dtDetallePedido skip
            ' rows marked Deleted.
            TxtRenglones.Text = FormatNumber(dtDetallePedido.Compute("count(renglon)", ""), 0)
            TxtSubtotal.Text = FormatNumber(dtDetallePedido.Compute("sum(Importe)", ""), 2)
            txtImpuestos.Text = FormatNumber(dtDetallePedido.Compute("sum(Impuestos)", ""), 2)
            txtRetenciones.Text = FormatNumber(dtDetallePedido.Compute("sum(Retenciones)", ""), 2)
            TxtTotal.Text = FormatNumber(dtDetallePedido.Compute("sum(Subtotal)", ""), 2)
        Else
            ' Integer 0 is converted to the text "0". The boxes are not formatted the way the
            ' non-empty branch formats them.
            TxtRenglones.Text = 0
            TxtSubtotal.Text = 0
            txtImpuestos.Text = 0
            txtRetenciones.Text = 0
            TxtTotal.Text = 0
        End If
    End Sub

    Public Sub resetArticulo()
        TxtCtactb_Concepto.Text = ""
        ' Leaves the amount box showing "0", which passes the blank check in cmdAgregarDet_Click
        ' but is rejected by the greater-than-zero check.
        txtImporte.Text = 0
        txtNomEmpleado.Text = ""
        txtCtaCtbEmpleado.Text = ""
        txtConceptoDetalle.Text = ""
        txt_Id_Empleado.Text = ""
    End Sub
    ''' <summary>
    ''' Recomputes every concept row from the current tax table. Example: an amount of 1000 with 'A'
    ''' totalling 16 and 'R' totalling 10, both flags "S", gives 160, 100 and a subtotal of 1060.
    ''' </summary>
    Sub CalculaImpuestosPorConcepto()
        Dim Importe_Impuestos As Double = 0
        Dim Importe_Retenciones As Double = 0
        Dim PorcImp As Decimal = 0
        Dim PorcRet As Decimal = 0
        Dim ImporteSubtotal As Double = 0
        If dtImpuestos.Rows.Count > 0 Then
            PorcImp = IIf(IsDBNull(dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='A'")), 0, dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='A'"))
            PorcRet = IIf(IsDBNull(dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='R'")), 0, dtImpuestos.Compute("sum(Porc_Impuesto)", "Tipo='R'"))
        Else
            PorcImp = 0
            PorcRet = 0
        End If
        ' Rows whose flags are not "S" (after trimming and uppercasing) get 0 for that part, so
        ' their subtotal equals their amount.
        For Each rowTemp In dtDetallePedido.Rows
            If UCase(Trim(rowTemp("Aplica_Imp").ToString)) = "S" Then
                Importe_Impuestos = rowTemp("Importe") * (PorcImp / 100)
            Else
                Importe_Impuestos = 0
            End If
            If UCase(Trim(rowTemp("Aplica_Ret").ToString)) = "S" Then
                Importe_Retenciones = rowTemp("Importe") * (PorcRet / 100)
            Else
                Importe_Retenciones = 0
            End If
            ImporteSubtotal = rowTemp("Importe") + Importe_Impuestos - Importe_Retenciones
            rowTemp("Impuestos") = Importe_Impuestos
            rowTemp("Retenciones") = Importe_Retenciones
            rowTemp("Subtotal") = ImporteSubtotal
        Next
        GridArti.DataSource = dtDetallePedido
    End Sub

    Private Sub CmbDepartamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbDepartamento.SelectedIndexChanged
        If Len(Trim(CmbDepartamento.Text)) > 0 Then
            ' Changing the check box fires chkSublibro_CheckedChanged, which wipes any employee
            ' already entered. The value is then set again from UsarSublibroEmpleado.
            chkSublibro.Checked = False
        End If
        ' Clears the concept because concepts are looked up per department, so one picked for the
        ' old department no longer matches.
        TxtCtactb_Concepto.Text = ""
        txtConceptoDetalle.Text = ""
        If UsarSublibroEmpleado(CmbDepartamento.Text) = True Then
            chkSublibro.Checked = True
        Else
            chkSublibro.Checked = False
        End If

    End Sub

    Private Sub cmdQuitarDet_Click(sender As Object, e As EventArgs) Handles cmdQuitarDet.Click
        On Error GoTo L0

        ' Only an empty grid is rejected. The row removed is whichever one is current.
        If GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", vbInformation, "No ahi Registro seleccinado")
            Exit Sub
        End If

        ' Delete marks the row as Deleted. Later aggregates and the grid leave it out.
        dtDetallePedido.Rows(GridArti.CurrentRow.Index).Delete()
        GridArti.DataSource = dtDetallePedido
        GridArti.DataSource = dtDetallePedido

        TotalesDetalle()

        Exit Sub
L0:
        MsgBox(Err.Description, vbExclamation, "Error al intentar agregar articulo")
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        On Error GoTo L0

        ' Adding an impuesto changes the percentages used for every concept line, because
        ' TotalesDetalle recomputes all rows.
        If txt_CtactbImpuesto.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar el Impuesto a agregar", vbExclamation + vbOKOnly, "Agregando Impuestos")
            Exit Sub
        End If

        If Len(Trim(txt_PorcImp.Text)) <= 0 Then
            MsgBox("El Importe no puede ser menor o igual a cero ", vbExclamation + vbOKOnly, "Importe incorrecto")
            txt_PorcImp.Focus()
            Exit Sub
        End If

        If CDbl(txt_PorcImp.Text) <= 0 Then
            MsgBox("El precio del articulo no puede ser menor o igual a cero ", vbExclamation + vbOKOnly, "Precio Venta incorrecto")
            txt_PorcImp.Focus()
            Exit Sub
        End If

        Dim Tipo As String
        ' Tipo "R" or "A" must match the filters used in the Compute sums, or the percentage is
        ' never counted.
        If rbtnRetenciones.Checked Then
            Tipo = "R"
        Else
            Tipo = "A"
        End If

        RowTemDetalle = dtImpuestos.NewRow
        RowTemDetalle("Pedido") = TxtPedido.Text
        RowTemDetalle("ctactb_Imp") = txt_CtactbImpuesto.Text
        RowTemDetalle("Tipo") = Tipo
        RowTemDetalle("Concepto") = txtConceptoImpuesto.Text
        ' The percentage is stored as typed. For example, 16 means 16 percent, because the
        ' calculation later divides by 100.
        RowTemDetalle("Porc_Impuesto") = txt_PorcImp.Text

        dtImpuestos.Rows.Add(RowTemDetalle)
        gridImpuestos.DataSource = dtImpuestos

        ' Recalculates all concept rows with the new tax set, not just the row being added.
        TotalesDetalle()

        txt_PorcImp.Text = 0
        txt_CtactbImpuesto.Text = ""
        txtConceptoImpuesto.Text = ""
        txt_PorcImp.Text = 0

        btnBuscarImpuesto.Focus()
        Exit Sub
L0:
        MsgBox(Err.Description, vbExclamation, "Error al intentar agregar impuesto")
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        On Error GoTo L0

        If gridImpuestos.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", vbInformation, "No ahi Registro seleccinado")
            Exit Sub
        End If

        dtImpuestos.Rows(gridImpuestos.CurrentRow.Index).Delete()
        gridImpuestos.DataSource = dtImpuestos
        gridImpuestos.DataSource = dtImpuestos

        ' After removal, concept rows are recalculated without that percentage.
        TotalesDetalle()

        Exit Sub
L0:
        MsgBox(Err.Description, vbExclamation, "Error al intentar eliminar impuesto")
    End Sub

    Private Sub btnBuscarImpuesto_Click(sender As Object, e As EventArgs) Handles btnBuscarImpuesto.Click
        On Error Resume Next
        ' The dialog returns its choice through the Glb_ variables. Disposing the default instance
        ' makes the next access create a fresh form.
        frmSelTipoImpuestos.ShowDialog()
        frmSelTipoImpuestos.Dispose()

        If Trim(Glb_CtaCtbImpuesto) <> "" Then
            txt_CtactbImpuesto.Text = Trim(Glb_CtaCtbImpuesto)
            txtConceptoImpuesto.Text = Trim(Glb_ConceptoImpuesto)
            ' The stored type decides which radio button is set, and btnAdd_Click turns that into
            ' Tipo "R" or "A".
            If Trim(UCase(Glb_TipoImpuesto)) = "R" Then
                rbtnImpuestos.Checked = False
                rbtnRetenciones.Checked = True
            Else
                rbtnImpuestos.Checked = True
                rbtnRetenciones.Checked = False
            End If
            ' The percentage is suggested from the catalog but can still be edited before it is
            ' added.
            txt_PorcImp.Text = Glb_Porc_Impuesto
            txt_PorcImp.Focus()
        End If

    End Sub

    Private Sub chkSublibro_CheckedChanged(sender As Object, e As EventArgs) Handles chkSublibro.CheckedChanged

        ' Both branches clear the employee fields, so every toggle discards the employee entered
        ' before.
        If chkSublibro.Checked Then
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

    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        ' Import is allowed only when AccionPedidosSinInv is 2, and the message asks for an order
        ' to exist first.
        If AccionPedidosSinInv = 2 Then

            Dim dlgAbrirArchivo As New OpenFileDialog()
            ' Configurar propiedades del cuadro de diálogo (opcional)
            dlgAbrirArchivo.Title = "Seleccionar archivos"
            dlgAbrirArchivo.Filter = "Archivos Excel(*.xls;*.xlsx)|*.xls;*xlsx|Todos los archivos(*.*)|*.*" 'Fitros de Archivos
            dlgAbrirArchivo.Multiselect = False ' Establecer en True para permitir la selección múltiple
            ' The dialog opens on the user's desktop and allows one file only.
            dlgAbrirArchivo.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop

            ' Mostrar el cuadro de diálogo y esperar a que el usuario seleccione archivos
            If dlgAbrirArchivo.ShowDialog() = DialogResult.OK Then
                ImportExcellToDataGridView(dlgAbrirArchivo.FileName)
                ' Restores the normal cursor after the import routine returns.
                Me.Cursor = Cursors.Default
            End If
            dlgAbrirArchivo = Nothing
        Else
            MsgBox("Favor de dar de alta un pedido, antes de importar su información.", vbCritical, "Error")
            Exit Sub
        End If
    End Sub


End Class
