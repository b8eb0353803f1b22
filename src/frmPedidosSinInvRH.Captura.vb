' Runs the capture screen for purchase orders without inventory. It picks a supplier through a
' modal selector, loads an order's header, service lines and taxes into the form, creates or
' modifies the header, and cancels or updates orders through stored-procedure wrappers. Form-level
' state drives the flow: AccionPedidosSinInv selects what CmdAceptar_Click does, and Pedido,
' TipoPedido, Fila and Columna remember the order and grid cell picked in the index grid.
' TraerDatosPedido must run before the two grid loaders, because they read back the TxtPedido and
' Glb_Id_Empresa values it sets.
Imports System.Data.SqlClient
Imports System.Threading

Partial Public Class frmPedidosSinInvRH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the supplier picker filtered to the chosen supplier type. After the modal dialog
    ''' closes, the picked code is read from the shared Glb_Proveedor and its name is looked up for
    ''' that type. Errors are skipped line by line, so a failed lookup leaves the name box unchanged
    ''' and focus still moves to the code box.
    ''' </summary>
    Private Sub BtnBuscaProv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaProv.Click
        On Error Resume Next
        frmSelProveedor.CboTipo.Text = CboTipoProvAcr.Text
        frmSelProveedor.ShowDialog()
        TxtCodProveedor.Text = Glb_Proveedor
        TxtNomProveedor.Text = TraeProveedor(Trim(TxtCodProveedor.Text), "", Trim(CboTipoProvAcr.Text))
        TxtCodProveedor.Focus()
    End Sub

    ''' <summary>
    ''' Fills the form with the header of order Pedido1 of type Tipo. Returns True when at least one
    ''' row matches, and False when none does or an error occurs. On a match it then loads the line
    ''' and tax grids.
    ''' </summary>
    Private Function TraerDatosPedido(ByVal Pedido1 As String, ByVal Tipo As String) As Boolean
        On Error GoTo L0
        Dim Buscar As String = ""
        Buscar = Buscar & " Select        "
        Buscar = Buscar & " P.id_empresa,   "
        Buscar = Buscar & " P.id_sucursal, S.Id_Sucursal as Id_Suc, "
        Buscar = Buscar & " Coalesce(P.concepto_gasto,'') concepto_gasto,"
        Buscar = Buscar & " Pedido,       "
        Buscar = Buscar & " Tipo,         "
        Buscar = Buscar & " Fecha,        "
        Buscar = Buscar & " proveedor,    "
        Buscar = Buscar & " id_Cliente,   "
        Buscar = Buscar & " Solicita,     "
        Buscar = Buscar & " depto,        "
        Buscar = Buscar & " P.Estatus,      "
        Buscar = Buscar & " id_comprador, "
        Buscar = Buscar & " observ1,      "
        Buscar = Buscar & " observ2,      "
        Buscar = Buscar & " formato,      "
        Buscar = Buscar & " moneda,       "
        Buscar = Buscar & " autonumsuc,   "
        Buscar = Buscar & " P.fum,          "
        Buscar = Buscar & " P.id_usuario,   "
        Buscar = Buscar & " EstatusImp,   "
        Buscar = Buscar & " centrogastos, "
        Buscar = Buscar & " Articulos,    "
        Buscar = Buscar & " RecArticulos, "
        Buscar = Buscar & " Cantidad,     "
        Buscar = Buscar & " RecCantidad,  "
        Buscar = Buscar & " Subtotal,         "
        Buscar = Buscar & " Total,"
        Buscar = Buscar & " RecNeto,      "
        Buscar = Buscar & " RecCosto      "
        ' The left join keeps the order row even when no company-branch relation matches; the
        ' branch shown comes from the joined Id_Suc, not from the order's own id_sucursal.
        Buscar = Buscar & " From Pedidos P Left join Gob_Rel_DirEmpSuc S on P.Id_Sucursal= S.id_sucursal and P.Id_Empresa=S.Id_Empresa "
        ' Both values are trimmed and passed as parameters, so surrounding spaces from the grid or
        ' text box do not prevent a match.
        Buscar = Buscar & " Where Pedido = @Pedido"
        Buscar = Buscar & " And Tipo     = @Tipo"
        Dim cmd As New SqlCommand(Buscar, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Pedido", Trim(Pedido1))
        cmd.Parameters.AddWithValue("@Tipo", Trim(Tipo))
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Dim NumRegistros As Integer = 0
        Dim SucId As String
        If dr.HasRows Then
            ' Each row read overwrites the same controls, so if several rows share the number and
            ' type, the form shows the last one.
            Do While dr.Read
                NumRegistros = NumRegistros + 1
                ' Formatting to day/month/year text and converting back drops the time of day, so
                ' the picker holds only the date.
                DpFecha.Value = CDate(Format(dr.Item("Fecha"), "dd/MM/yyyy"))
                Glb_Id_Empresa = Trim(dr.Item("id_empresa"))
                ' The branch shown in cboSuc is what InsertaPedidoSinInv and the modify and update
                ' calls later read back.
                SucId = dr.Item("Id_Suc")
                cboSuc.Text = SucId
                CmbDepartamento.SelectedText = Trim(dr.Item("Depto"))
                CmbDepartamento.Text = Trim(dr.Item("Depto"))
                TxtPedido.Text = Trim(dr.Item("Pedido"))
                DpFecha.Value = Format(DpFecha.Value, "dd/MM/yyyy")
                TxtCodProveedor.Text = Trim(dr.Item("Proveedor"))
                ' The supplier name is looked up using the order's own Tipo as the supplier type.
                TxtNomProveedor.Text = TraeProveedor(CStr(Trim(dr.Item("Proveedor"))), "", Trim(dr.Item("Tipo")))
                CmbMoneda.Text = Trim(dr.Item("Moneda"))
                TxtEstatus.Text = Trim(dr.Item("Estatus"))
                TxtConcepto.Text = Trim(dr.Item("Observ1"))
                ' TxtRenglones shows the header Cantidad column with two decimals, not a count of
                ' grid rows.
                TxtRenglones.Text = FormatNumber(dr.Item("cantidad"), 2)
                TxtSubtotal.Text = FormatNumber(dr.Item("Subtotal"), 2)
                TxtTotal.Text = FormatNumber(dr.Item("Total"), 2)
                ' CmdModificar_Click compares EstatusPedido with "Captura" to decide whether a
                ' supervisor must approve the edit.
                EstatusPedido = Trim(dr.Item("Estatus"))
            Loop
            TraerDatosPedido = True
            ' The grids are filled after the loop, so they use the TxtPedido and Glb_Id_Empresa
            ' values left by the last row read.
            RellenaGridArti()
            RellenaGridImpuestos()
        Else
            TraerDatosPedido = False
        End If
        dr.Close()
        dr = Nothing
        Exit Function
' Error path: closes the reader if it was opened, so it no longer holds the shared connection. It
' then reports the error and returns False.
L0:
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        dr = Nothing
        TraerDatosPedido = False
        MsgBox(Err.Description, vbOKOnly, "Error (TraerDatosPedido)")
    End Function

    ''' <summary>
    ''' Creates a new order header from the form through PRO_SP_InsertaPedidosCompras. The fixed
    ''' values fill the slots this screen does not capture. On success the new number is stored in
    ''' Pedido and TxtPedido and the function returns True; otherwise it shows a message and returns
    ''' False.
    ''' </summary>
    Private Function InsertaPedidoSinInv() As Boolean
        Try
            dpFechaMovto = Pub_FechayHora_Str(DpFecha.Value, 0)
            ' DatosP(25) declares indexes 0 through 25, so 26 elements. Numeric values such as 0
            ' and 1 are stored as their string forms "0" and "1".
            Dim DatosP(25) As String
            DatosP(0) = Trim(Glb_Id_Empresa)
            DatosP(1) = Trim(cboSuc.Text)
            DatosP(2) = Trim(lblTipoDocto.Text)
            DatosP(3) = dpFechaMovto
            DatosP(4) = Trim(TxtCodProveedor.Text)
            DatosP(5) = "000000"
            DatosP(6) = 0
            DatosP(7) = "GENERAL"
            DatosP(8) = Glb_Id_Usuario
            DatosP(9) = ""
            DatosP(10) = "ORDEN"
            DatosP(11) = Trim(TxtConcepto.Text)
            DatosP(12) = ""
            DatosP(13) = Trim(CmbMoneda.Text)
            DatosP(14) = 1
            DatosP(15) = 0
            DatosP(16) = "XXXXXXXXXX"
            DatosP(17) = "000000000000"
            DatosP(18) = ""
            DatosP(19) = ""
            DatosP(20) = ""
            DatosP(21) = ""
            DatosP(22) = ""
            DatosP(23) = Nothing
            DatosP(24) = Nothing
            DatosP(25) = Nothing
            ' The wrapper's returned array replaces this one. Element 0 holds the new order number
            ' and element 2 the result code. Val reads a blank or non-numeric code as 0, which
            ' also counts as success.
            Dim MId(4) As String
            MId = PRO_SP_InsertaPedidosCompras(DatosP)
            If Val(MId(2)) = 0 Then
                Pedido = MId(0)
                TxtPedido.Text = MId(0)
                InsertaPedidoSinInv = True
            Else
                MsgBox("El Pedido  no pudo actualizarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Pedido De Compras")
                InsertaPedidoSinInv = False
            End If
        Catch ex As Exception
            InsertaPedidoSinInv = False
            MsgBox(Err.Description, vbOKOnly, "Error ( InsertaPedidoSinInv )")
        End Try
    End Function

    ''' <summary>
    ''' Starts editing the order selected in the index grid. It remembers the order, type and cell,
    ''' then reloads the order. If the status is not "Captura", or the order was already confirmed,
    ''' a supervisor must approve before the edit controls are enabled.
    ''' </summary>
    Private Sub CmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdModificar.Click
        ' Only an empty grid is rejected here; when rows exist, the current cell is used as is.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If
        ' The mode is set before the checks, so it is already 2 even when the order is not found
        ' below.
        AccionPedidosSinInv = 2
        ' Order and type come from the row of the current cell, whichever column is selected.
        Pedido = Trim(Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColPedido").Value.ToString)
        TipoPedido = Trim(Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColTipo").Value.ToString)
        Fila = Grid.CurrentCell.RowIndex
        Columna = Grid.CurrentCell.ColumnIndex
        ' opcion drops to 0 when either check fails. Both messages can appear before a single
        ' supervisor prompt.
        Dim opcion As Integer = 1
        If TraerDatosPedido(Pedido, TipoPedido) Then
            If Trim(EstatusPedido) <> "Captura" Then
                MsgBox("El pedido seleccionado : " & Pedido & " no presenta un estatus de captura, no es posible modificarlo", vbCritical, "Estatus Incorrecto")
                opcion = 0
            End If
            If Trim(EstatusConfirmoPedido) = "SI" Then
                MsgBox("El Pedido Seleccionado : " & Pedido & " Ya Fue Autorizado, no es Posible Modificarlo", vbCritical, "Estatus Incorrecto")
                opcion = 0
            End If
            If opcion = 0 Then
                ' The permission key tells frmSupervisor which right to check, and its answer
                ' comes back in the shared Supervisor flag.
                frmSupervisor.txtPermisoAutorizacion.Text = "MODIFICA_PEDSININV"
                frmSupervisor.ShowDialog()
                If Supervisor <> "SI" Then
                    MsgBox("No tienes permiso de realizar esta operacion en el sistema NetVOficina " & Chr(13) & "( Modificaion de pedidos sin inventariae ya autorizados ) ", vbCritical, "Permiso Denegado De Modificacion")
                    Reset()
                    Exit Sub
                Else
                    ' The flag goes back to "NO" at once, so one approval does not carry over to a
                    ' later protected action.
                    Supervisor = "NO"
                End If
            End If

            gpConceptos.Enabled = True
            gpImp.Enabled = True
            ActivaControles("MODIFICAR")
            SSTab.SelectedTab = TabPedidos
            ActivaOpciones()
            DesActivaAcciones()
            OcultaColumnas()

            Me.Text = My.Application.Info.ProductName & "( Modificar Pedido : " & Pedido & " )"
        Else
            MsgBox("El pedido : " & Trim(Pedido) & " no ha sido localizado, refresca los datos", vbCritical, "Pedido no Localizado")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Works like BtnBuscaProv_Click, but fills the query filter. The name gets a leading space and
    ''' focus moves to the refresh button.
    ''' </summary>
    Private Sub cmdBuscaProvConsulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscaProvConsulta.Click
        On Error Resume Next
        frmSelProveedor.CboTipo.Text = CboTipoProv.Text
        frmSelProveedor.ShowDialog()
        txtProveedor.Text = Glb_Proveedor
        txtProveedorConsulta.Text = " " & TraeProveedor(Trim(txtProveedor.Text), "", Trim(CboTipoProv.Text))
        txtProveedor.Text = Glb_Proveedor
        CmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' Confirms the current mode. In mode 1 it first checks company, branch, supplier and
    ''' department against the database. It then acts on AccionPedidosSinInv: 1 inserts the header,
    ''' 2 saves header changes, 3 returns to the index, 4 does nothing, 5 cancels the order and 6
    ''' runs the update procedure.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        RefrescaEstatusPedidoNew = False

        If AccionPedidosSinInv = 1 Then
            ' Or does not short-circuit, so the existence query runs even for an empty value. A
            ' result of 0 or less means not found.
            If Len(Glb_Id_Empresa) <= 0 Or ExisteEmpresa(Trim(Glb_Id_Empresa)) <= 0 Then
                MsgBox("La Empresa Es obligatoria Para Realizar el Pedido, Verifica que Exista La Empresa Seleccionada", vbInformation, "Empresa Incorrecta")
                Exit Sub
            End If
            If Len(cboSuc.Text) <= 0 Or ExisteSucursal(Trim(Glb_Id_Empresa), Trim(cboSuc.Text)) <= 0 Then
                MsgBox("La Sucursal es obligatoria Para Realizar el pedido, verifica sucursal " & Pedido, vbInformation, "Sucursal Incorrecta")
                Exit Sub
            End If
            If Len(Trim(TxtCodProveedor.Text)) <= 0 Or ExisteProveedor(Trim(TxtCodProveedor.Text)) <= 0 Then
                MsgBox("El proveedor Especificado no existe en la base de datos para Realizar el Pedido, Verifica Proveedor " & Pedido, vbInformation, "Proveedor Incorrecto")
                Exit Sub
            End If
            ' Department has no emptiness check of its own; an empty name is rejected only if
            ' ExisteDeptoCompra returns 0 or less.
            If ExisteDeptoCompra(Trim(CmbDepartamento.Text)) <= 0 Then
                MsgBox("El Departamento Especificado no existe en la base de datos para Realizar el Pedido, Verifica Departamento " & Pedido, vbInformation, "Departamento Incorrecto")
                Exit Sub
            End If
        End If

        Select Case AccionPedidosSinInv
            Case 1
                ' After a successful insert the form switches to mode 2, so a later Aceptar
                ' modifies this same order instead of creating another.
                If InsertaPedidoSinInv() = False Then Exit Sub
                AccionPedidosSinInv = 2
                TxtPedido.Text = Trim(Pedido)
                MsgBox("El pedido de compra sin inventariar : " & Trim(Pedido) & " fue creado correctamente " & Pedido, vbInformation, "Pedido : " & Trim(Pedido) & " creado correctamente")
                Cursor = Cursors.Default
                ' The branch is copied to the detail branch box, and the concept and tax groups
                ' are enabled so lines can be added.
                cboSucDet.SelectedText = cboSuc.Text
                gpConceptos.Enabled = True
                gpImp.Enabled = True
            Case 2
                ' Answering No leaves the form in modify mode with its edits in place.
                If MsgBox("Deseas modificar el pedido sin inventariar: " & Trim(TxtPedido.Text) & " ?", MsgBoxStyle.YesNo + vbQuestion, "Confirmar modificacion de pedido") = MsgBoxResult.No Then Exit Sub
                If ModificaPedidoSinInv(Trim(Glb_Id_Empresa), Trim(cboSuc.Text), Trim(TxtPedido.Text)) = False Then
                    Exit Sub
                End If
                MsgBox("El pedido sin inventariar: " & Trim(Pedido) & ", de la empresa : " & Trim(Glb_Id_Empresa) & " ha sido modificado ", vbInformation, "Pedido ")
                Reset()
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()
                SSTab.SelectedTab = TabIndice
                ' The index grid is reloaded after the save so it shows the changed header.
                RellenaGrid()
                Exit Sub
            Case 3
                Reset()
                SSTab.SelectedTab = TabIndice
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()
            Case 4
                Exit Sub
            Case 5
                Dim MId(4) As String
                ' Cancelling uses Sucursal rather than cboSuc, together with the Pedido saved from
                ' the grid. Element 0 reading as 0 through Val means success; otherwise element 1
                ' holds the message shown.
                MId = PRO_SP_CancelaPedidosCompras(Trim(Glb_Id_Empresa), Trim(Sucursal), Trim(Pedido))
                If Val(MId(0)) = 0 Then
                    MsgBox("El Pedido de Compra : " & Trim(Pedido) & " Ha Sido Cancelado", vbInformation, "Pedido Cancelado")
                    ' Row Fila, remembered when the order was picked, gets the status from
                    ' EstatusPedidoNew and a pink background. Pedido is then cleared, so repeating
                    ' mode 5 would pass an empty number.
                    Grid.Rows.Item(Fila).Cells("ColEstatus").Value = EstatusPedidoNew & ""
                    Grid.Rows.Item(Fila).DefaultCellStyle.BackColor = Color.LightPink
                    Pedido = ""
                Else
                    MsgBox(MId(1), vbInformation, "Pedido De Compras")
                End If
            Case 6
                BtnActualiza()
        End Select
    End Sub

    ''' <summary>
    ''' Runs the update stored procedure while procesoLoading shows progress on its own thread. The
    ''' box is closed on both outcomes (TerminarHilo), so no path leaves the thread running.
    ''' </summary>
    Private Sub BtnActualiza()
        ' The question comes before the thread starts, so answering No starts no progress thread.
        If MsgBox("Deseas actualizar el pedido de compra  : " & Trim(TxtPedido.Text), vbQuestion + vbYesNo, "Actualizar Pedido") = vbNo Then Exit Sub
        hiloLoading = New Thread(procesoLoading)
        hiloLoading.Start()
        ' The procedure runs on the UI thread while the separate thread shows progress, so the
        ' form's own controls do not respond until it returns.
        If PRO_SP_ActualizaPedidosComprasSinInv(Glb_Id_Empresa, cboSuc.Text, Trim(TxtPedido.Text)) = True Then
            TerminarHilo()
            MsgBox("El pedido de compra se actualizo satisfactoriamente ", MsgBoxStyle.Information, "Pedido de compra actualizado")
            EstatusPedidoNew = "Actualizad"
            FormatoPedidoNew = "ORDEN"
            Reset()
            SSTab.SelectedTab = TabIndice
            DesActivaControles()
            ActivaAcciones()
            DesActivaOpciones()
            ' ColAccion is cleared on the current-cell row, while status and format go to row
            ' Fila. These are the same row only if the selection has not moved since the order was
            ' picked.
            Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColAccion").Value = ""
            Grid.Rows.Item(Fila).Cells("ColEstatus").Value = EstatusPedidoNew & ""
            Grid.Rows.Item(Fila).Cells("ColTipoDocto").Value = FormatoPedidoNew & ""
            Grid.Rows.Item(Fila).DefaultCellStyle.BackColor = Color.White
        Else
            TerminarHilo()
        End If
    End Sub

    ''' <summary>
    ''' Loads the service lines for the current company and the order in TxtPedido into
    ''' dtDetallePedido, binds the table to GridArti and recalculates totals. The table is cleared
    ''' first, so an order with no lines shows an empty grid.
    ''' </summary>
    Private Sub RellenaGridArti()
        On Error GoTo L0
        Dim Sql As String
        Dim CmdTimeout As Integer
        ' A CommandTimeout of 0 lets the query run with no time limit.
        CmdTimeout = 0
        Sql = ""
        Sql = Sql & "  Select Pedido,Renglon, Concepto,coalesce(ctactb_concepto,'')as ctactb_concepto,"
        Sql = Sql & " Id_Sucursal as Sucursal,Coalesce(Depto,'') as Depto,"
        Sql = Sql & " Costo as importe ,CostoNeto as Subtotal,  Coalesce(impuestos ,0) as Impuestos,"
        Sql = Sql & " Coalesce(retenciones,0) as Retenciones, "
        Sql = Sql & " Coalesce(Sublibro,'') as Sublibro,Coalesce(ctactb_Sublibro,'') as ctactb_Sublibro,"
        Sql = Sql & " Coalesce(Nombre_Sublibro,'') Nombre_Sublibro,Aplica_Imp,Aplica_Ret "
        Sql = Sql & " From PedidoServicios  "
        Sql = Sql & " Where id_empresa = @IdEmpresa"
        Sql = Sql & " And Pedido = @Pedido       "
        Sql = Sql & " Order By Renglon Asc"
        Cursor = Cursors.WaitCursor
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.CommandTimeout = CmdTimeout
        cmd.Parameters.AddWithValue("@IdEmpresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@Pedido", Trim(TxtPedido.Text))
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Dim NumRegistros As Integer = 0
        Cursor = Cursors.WaitCursor
        dtDetallePedido.Rows.Clear()
        If dr.HasRows Then
            Do While dr.Read
                RowTemDetalle = dtDetallePedido.NewRow()
                RowTemDetalle("Pedido") = Trim(dr.Item("Pedido"))
                RowTemDetalle("Renglon") = dr.Item("Renglon")
                ' Text columns are trimmed through ToString, which turns DBNull into an empty
                ' string; the sublibro and numeric columns are copied as read.
                RowTemDetalle("ctactb_Concepto") = dr.Item("ctactb_Concepto").ToString.Trim
                RowTemDetalle("Sucursal") = dr.Item("Sucursal").ToString.Trim
                RowTemDetalle("Departamento") = dr.Item("Depto").ToString.Trim
                RowTemDetalle("Concepto") = dr.Item("Concepto").ToString.Trim
                RowTemDetalle("ctactb_Sublibro") = dr.Item("ctactb_Sublibro")
                RowTemDetalle("Sublibro") = dr.Item("Sublibro")
                RowTemDetalle("Nombre_Sublibro") = dr.Item("Nombre_Sublibro")
                RowTemDetalle("Importe") = dr.Item("Importe")
                RowTemDetalle("Impuestos") = dr.Item("Impuestos")
                RowTemDetalle("Retenciones") = dr.Item("Retenciones")
                RowTemDetalle("Subtotal") = dr.Item("Subtotal")
                RowTemDetalle("Aplica_Imp") = dr.Item("Aplica_Imp")
                RowTemDetalle("Aplica_Ret") = dr.Item("Aplica_Ret")
                dtDetallePedido.Rows.Add(RowTemDetalle)
            Loop
        End If
        ' Totals are recalculated after the table is filled, so they match the rows just loaded.
        TotalesDetalle()
        Cursor = Cursors.Default
        GridArti.DataSource = dtDetallePedido
        NumRegistros = dtDetallePedido.Rows.Count
        Barra.Value = Barra.Maximum
        ' The window title shows the number of rows, for example "(3) Renglones" for three lines.
        Me.Text = My.Application.Info.ProductName & " (" & NumRegistros & ") Renglones "
        dr.Close()
        dr = Nothing
        Exit Sub
' The error path puts the cursor back and reports the error under this method's name.
L0:
        Cursor = Cursors.Default
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGridArti )")
    End Sub

    ''' <summary>
    ''' Loads the taxes recorded for the order number in TxtPedido into dtImpuestos and binds them
    ''' to gridImpuestos, filtered by order number only. Rows are sorted by tax type and then by
    ''' account.
    ''' </summary>
    Private Sub RellenaGridImpuestos()
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & "  Select Pedido,Coalesce(ctactb_Imp,'') as ctactb_Imp,"
        ' Coalesce turns missing values into empty text or 0, so the DataTable cells receive no
        ' nulls.
        Sql = Sql & " Coalesce(Tipo_Imp,'') as Tipo_Imp,Coalesce(Concepto,'') as Concepto,Coalesce(Porc_Imp,0) as Porc_Imp"
        Sql = Sql & " From pedidosimpuestos  "
        Sql = Sql & " Where Pedido = @Pedido       "
        Sql = Sql & " Order By Tipo_Imp,Ctactb_Imp Asc"
        Cursor = Cursors.WaitCursor
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Pedido", Trim(TxtPedido.Text))
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Cursor = Cursors.WaitCursor
        dtImpuestos.Rows.Clear()
        If dr.HasRows Then
            Do While dr.Read
                RowTemDetalle = dtImpuestos.NewRow()
                RowTemDetalle("Pedido") = dr.Item("Pedido")
                RowTemDetalle("ctactb_Imp") = dr.Item("ctactb_Imp")
                ' Column names differ between the query and the table: Tipo_Imp goes to Tipo, and
                ' Porc_Imp goes to Porc_Impuesto.
                RowTemDetalle("Tipo") = dr.Item("Tipo_Imp")
                RowTemDetalle("Concepto") = dr.Item("Concepto")
                RowTemDetalle("Porc_Impuesto") = dr.Item("Porc_Imp")
                dtImpuestos.Rows.Add(RowTemDetalle)
            Loop
        End If
        TotalesDetalle()
        Cursor = Cursors.Default
        gridImpuestos.DataSource = dtImpuestos
        dr.Close()
        dr = Nothing
        Exit Sub
L0:
        Cursor = Cursors.Default
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGridImp )")
    End Sub

    ''' <summary>
    ''' Abandons the current mode. Modes 1 to 7 reset the form and re-enable the action buttons,
    ''' with a "cancelled" message in every mode except 3. The title, controls, tab and index grid
    ''' are then restored in every case, including mode 0, which matches no branch.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click

        Select Case AccionPedidosSinInv
            Case 1, 2, 4, 5, 6, 7
                MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
                Reset()
                ActivaAcciones()
                DesActivaOpciones()
            Case 3
                Reset()
                SSTab.SelectedTab = TabIndice
                ActivaAcciones()
                DesActivaOpciones()
        End Select

        Me.Text = My.Application.Info.ProductName
        DesActivaControles()
        SSTab.SelectedTab = TabIndice
        RellenaGrid()
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        ' The mode goes back to 0, and the form is disposed rather than hidden.
        AccionPedidosSinInv = 0
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' A non-numeric supplier code is cleared together with the name; a numeric one is looked up
    ''' for the type in CboTipoProv. An empty box counts as non-numeric, so leaving it empty also
    ''' clears the name.
    ''' </summary>
    Private Sub txtProveedor_LostFocus(sender As Object, e As EventArgs) Handles txtProveedor.LostFocus

        On Error Resume Next
        If IsNumeric(txtProveedor.Text) = False Then
            txtProveedor.Text = ""
            txtProveedorConsulta.Text = ""
        Else
            txtProveedorConsulta.Text = TraeProveedor(Trim(txtProveedor.Text), "", Trim(CboTipoProv.Text))
        End If

    End Sub
End Class
