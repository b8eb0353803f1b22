' Edits and lists payroll orders (rows of Pedidos with Tipo 'NOMINA') on this form.
' ModificaPedidoSinInv sends the order header through Conexiones.PRO_SP_ModificaPedidosCompras and
' only then writes detail lines and taxes from dtDetallePedido and dtImpuestos, setting the shared
' Refresca flag when both succeed. EstableceSql turns the consultation controls into one UNION
' query. RellenaGrid runs that query on Glb_cnnserver, fills Grid with colour-coded rows and
' appends a totals row. Button and focus handlers start a new order, reload the grid, or check the
' supplier code typed by the user.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.Net.Mail
Imports ThoughtWorks.QRCode.Codec
Imports System.IO


Partial Public Class frmPedidosSinInvRH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the header update reports code 0 and the detail update also succeeds.
    ''' Every failure shows a message box and returns False, so callers need not report errors
    ''' again.
    ''' </summary>
    Private Function ModificaPedidoSinInv(ByVal Empresa As String, ByVal Sucursal As String, ByVal Pedido As String) As Boolean
        Dim DtsExiste As DataSet
        Dim DtsSql2 As DataSet
        Dim Sql2 As String
        Dim Insertados As Boolean
        Dim estCancelado As Boolean
        Dim sqlDelRelPedidoCheque As String

        ' Receives the result array of the header procedure. Only element 0, the status code, is
        ' read here.
        Dim Pro_Sp_ModificaPedidosCompras(29) As String
        ' The wrapper reads these 47 slots by position, so no slot may be moved or removed.
        ' Numeric zeros are stored as the text "0".
        Dim Parametro(46) As String
        Dim Valores(4) As String

        Try
            ' Also stored in the form-level dpFechaMovto, so other members see the same movement
            ' date that is sent in slot 4.
            dpFechaMovto = Pub_FechayHora_Str(DpFecha.Value, 0)

            ' The company comes from the global session value, not from a control on the form.
            Parametro(00) = Glb_Id_Empresa.Trim
            Parametro(01) = cboSuc.Text.Trim
            Parametro(02) = TxtCodProveedor.Text.Trim
            Parametro(03) = ""
            Parametro(04) = dpFechaMovto
            Parametro(05) = "GENERAL"
            Parametro(06) = Glb_Id_Usuario
            Parametro(07) = ""

            Parametro(08) = 0
            Parametro(09) = TxtConcepto.Text.Trim

            Parametro(10) = ""
            Parametro(11) = ""
            Parametro(12) = ""
            Parametro(13) = ""
            Parametro(14) = CmbMoneda.Text
            ' Len gives a number, and Trim turns it into text such as "0" before it is compared
            ' with 0. An empty exchange-rate box therefore sends 0, and any other text is passed
            ' on unchanged.
            Parametro(15) = IIf(Trim(Len(txtTC.Text)) = 0, 0, txtTC.Text)

            Parametro(16) = 0
            Parametro(17) = 0
            Parametro(18) = 0
            Parametro(19) = 0
            Parametro(20) = 0
            Parametro(21) = 0
            Parametro(22) = 0
            Parametro(23) = 0
            Parametro(24) = 0
            Parametro(25) = 0
            Parametro(26) = 0
            Parametro(27) = 0
            Parametro(28) = 0

            ' Slot 29 carries the order number, which tells the procedure which existing order to
            ' modify.
            Parametro(29) = TxtPedido.Text
            Parametro(30) = 0
            Parametro(31) = 0
            Parametro(32) = 0
            Parametro(33) = 0
            Parametro(34) = 0
            Parametro(35) = 0
            Parametro(36) = 0
            Parametro(37) = 0
            Parametro(38) = 0
            Parametro(39) = 0
            Parametro(40) = 0
            Parametro(41) = 0
            Parametro(42) = 0
            Parametro(43) = 0
            Parametro(44) = 0
            Parametro(45) = 0
            Parametro(46) = 0

            Pro_Sp_ModificaPedidosCompras = Conexiones.PRO_SP_ModificaPedidosCompras(Parametro)
            ' Val turns the returned code into a number. Any non-zero value, for example "1",
            ' stops the save before the detail lines are touched.
            If Val(Pro_Sp_ModificaPedidosCompras(0)) <> 0 Then
                MsgBox("El Pedido  no pudo actualizarse Correctamente, verifique informacion e intente nuevamente ", vbInformation, "Pedido De Compras")
                ModificaPedidoSinInv = False
                Exit Function
            End If

            'Revisamos detalle de pedidos gastos

            If PRO_SP_ModificaDetallePedidosSinInv(dtDetallePedido, dtImpuestos, Trim(TxtPedido.Text)) Then
                ModificaPedidoSinInv = True
                GoTo Refrescar
            Else
                ModificaPedidoSinInv = False
                Exit Function
            End If

' This label is reached only through the GoTo on success. The failure branches leave earlier with
' Exit Function.
Refrescar:
            ' Refresca is left True after a successful save.
            Refresca = True
            ModificaPedidoSinInv = True

        Catch ex As Exception
            MsgBox(Err.Description, vbCritical, "Error ( ModificaPedidoSinInv )")
            ModificaPedidoSinInv = False
        End Try

    End Function

    ''' <summary>
    ''' Builds the listing query as two parts. Cons returns orders not in CAPTURA and Pend returns
    ''' those in CAPTURA. Both share the base SELECT and the user's filters, but only Cons gets the
    ''' date range.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim sql As String
        Dim Cons As String
        Dim Pend As String
        Dim Ordn As String

        sql = ""
        Cons = ""
        Pend = ""
        Ordn = ""

        Cons = ""
        Cons &= " Select                                                        "
        Cons &= " Pe.Fecha,                                                     "
        Cons &= " Pe.Pedido,                                                    "
        Cons &= " Pe.id_empresa,                                                "
        Cons &= " Pe.id_Sucursal,                                               "
        ' The subquery joins every linked payment request as "formapago-folio", each preceded by
        ' ", ". STUFF then removes the first two characters. Two payments CH/10 and TR/5 give
        ' "CH-10, TR-5", and an order with no payments gives ''.
        Cons &= " Coalesce((Select STUFF(( "
        Cons &= " SELECT ', ' + S.formapago +'-'+ S.folio "
        Cons &= " From solpago S"
        Cons &= " INNER Join RelPedidoPagos R ON R.Movimiento =S.movimiento "
        Cons &= " WHERE R.PEDIDO = Pe.Pedido "
        Cons &= " FOR XML PATH ('')),"
        Cons &= " 1,2,'')),'') RelPago, "
        Cons &= " coalesce(Pe.concepto_gasto,'') concepto_gasto ,               "
        Cons &= " Pe.Depto,                                                     "
        Cons &= " Coalesce(Pe.Poliza,'') Poliza ,  Coalesce(Pe.CPoliza,'') CPoliza, "
        Cons &= " Pe.Tipo,                                                      "
        Cons &= " Pe.Formato,                                                   "
        Cons &= " Pe.Proveedor,                                                 "
        Cons &= " PR.Nombre as NomProv,                                         "
        Cons &= " PR.Rfc,                                                       "
        Cons &= " Coalesce(Pe.TempAccion,'') as Accion,Coalesce(Pe.TempAutorizado,'') as Autorizado, "
        Cons &= " Pe.CentroGastos,                                              "
        Cons &= " coalesce(Pe.Confirmo,0) as Confirmo,   "
        Cons &= " Coalesce((Select nombre From Gob_Usuarios N Where N.Id= Pe.id_comprador),'') as Comprador,                                              "
        Cons &= " Pe.Solicita,                                                  "
        Cons &= " Pe.Observ1,                                                   "
        Cons &= " Pe.id_autorizacion,                                                   "
        Cons &= " Pe.Estatus,                                                   "
        Cons &= " Pe.EstatusImp,                                                "
        Cons &= " Pe.Fum,                                                       "
        Cons &= " Pe.id_Usuario,                                                "
        Cons &= " Pe.Articulos,                                                 "
        Cons &= " 0 As Boletas,       "
        Cons &= " 0 As PesoBoletas,"
        Cons &= " Pe.Cantidad,                                                  "
        Cons &= " Pe.Subtotal,                                                     "
        Cons &= " Pe.Impuestos,coalesce(Pe.impuestos_ret,0) impuestos_ret,                                                      "
        Cons &= " Pe.Total                                "
        Cons &= " From Pedidos Pe inner join Proveedores PR on Pe.Proveedor=PR.Proveedor"
        Cons &= " And Pe.Id_Empresa = PR.Id_Empresa "
        ' Every branch below only appends " And ..." clauses, so this WHERE must stay last in the
        ' base text.
        Cons &= " Where Pe.Tipo  = 'NOMINA'  and Pe.Estatus <> 'Eliminado' "

        ' A text filter replaces all other criteria. Company, branch, status, buyer, department,
        ' payment and date filters are skipped, and Pend becomes an exact copy of Cons.
        If TxtFiltro.Text.Trim.Length > 0 Then
            Cons = Cons & "  AND Pe.Pedido like '%" & TxtFiltro.Text.Trim.Replace("'", "''") & "%'"
            ' Pend is still empty here, so after this line it holds the same text as Cons.
            Pend &= Cons
        Else

            If Trim(UCase(CboEstatusConsulta.Text)) <> "TODAS" And Trim(UCase(CboEstatusConsulta.Text)) <> "TODOS" And
                 Len(Trim(UCase(CboEstatusConsulta.Text))) >= 1 Then
                Cons = Cons & " And Pe.estatus     = '" + Trim(CboEstatusConsulta.Text).Replace("'", "''") + "'"
            End If

            If Trim(UCase(CboEstatusAutorizacionConsulta.Text)) <> "TODAS" And Trim(UCase(CboEstatusAutorizacionConsulta.Text)) <> "TODOS" And
             Len(Trim(UCase(CboEstatusAutorizacionConsulta.Text))) >= 1 Then
                ' Confirmo is compared against a quoted literal, so the combo text must match the
                ' stored value exactly.
                Cons = Cons & " And Pe.Confirmo    = '" + Trim(CboEstatusAutorizacionConsulta.Text).Replace("'", "''") + "'"
            End If

            Cons = Cons & " And Pe.id_empresa  = '" + Trim(Glb_Id_Empresa).Replace("'", "''") + "'"

            If Trim(UCase(CboSucursalConsulta.Text)) <> "TODAS" And Trim(UCase(CboSucursalConsulta.Text)) <> "TODOS" And
             Len(Trim(UCase(CboSucursalConsulta.Text))) >= 1 Then
                Cons = Cons & " And Pe.Id_sucursal = '" + Trim(CboSucursalConsulta.Text).Replace("'", "''") + "'"
            End If

            If Len(Trim(txtProveedor.Text)) > 0 Then
                Cons = Cons & " And Pe.Proveedor   = '" + Trim(txtProveedor.Text).Replace("'", "''") + "'"
            End If

            If Trim(UCase(CboCompradorConsulta.Text)) <> "TODAS" And Trim(UCase(CboCompradorConsulta.Text)) <> "TODOS" And
             Len(Trim(UCase(CboCompradorConsulta.Text))) >= 1 Then
                Cons = Cons & " And Id_Comprador   = '" + Trim(CboCompradorConsulta.Text).Replace("'", "''") + "'"
            End If

            If Trim(UCase(CboDepartamentoConsulta.Text)) <> "TODAS" And Trim(UCase(CboDepartamentoConsulta.Text)) <> "TODOS" And
             Len(Trim(UCase(CboDepartamentoConsulta.Text))) >= 1 Then
                Cons = Cons & " And Pe.Depto = '" + Trim(CboDepartamentoConsulta.Text).Replace("'", "''") + "'"
            End If

            If Trim(CboConsultaPedidoCheque.Text) <> "TODOS" And Trim(CboConsultaPedidoCheque.Text) <> "TODAS" And
             Trim(CboConsultaPedidoCheque.Text) <> "" Then
                If Trim(CboConsultaPedidoCheque.Text) = "PAGADAS" Then
                    Cons = Cons & " And Pedido in (Select Pedido From RelPedidoCheque)        "
                Else
                    Cons = Cons & " And Pedido Not in (Select Pedido From RelPedidoCheque)    "
                End If
            End If

            ' Pend is copied before the dates are added. Orders in CAPTURA therefore appear
            ' whatever the date range is.
            Pend = Pend & Cons

            ' Dates go in as yyyy/MM/dd text and both ends are inclusive. For example, 01/03 to
            ' 31/03 keeps dates from the 1st to the 31st.
            Cons = Cons & " And Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "' "
            Cons = Cons & " And Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & "' "
        End If

        ' Cons and Pend differ only by this status condition, so together they cover each matching
        ' row exactly once.
        Cons = Cons & " and Pe.estatus<>'CAPTURA'"

        Pend = Pend & " and Pe.estatus='CAPTURA'"

        Ordn = " Order By id_empresa, id_sucursal, Fecha Desc, Pedido Desc "

        ' The UNION is wrapped in the derived table x so that one ORDER BY sorts the combined rows
        ' of both parts.
        sql = "Select * from (" & Cons

        ' The CAPTURA part is always added. With a specific status other than CAPTURA, the pending
        ' part asks for two statuses at once and returns no rows.
        sql = sql & " UNION ALL " & Pend

        sql = sql & " ) x " & Ordn

        EstableceSql = sql


    End Function

    ''' <summary>
    ''' Rebuilds Grid from scratch. The cell values, colours, running totals and the title count all
    ''' come from one pass over a forward-only reader.
    ''' </summary>
    Private Sub RellenaGrid()
        Dim TotAnti As Decimal
        Dim TotImpAn As Decimal
        Dim TotRel As Decimal
        Dim TotImpReal As Decimal
        Dim TotSald As Decimal

        Dim TotCan As Decimal
        Dim TotSub As Decimal
        Dim TotImp As Decimal
        Dim TotRet As Decimal
        Dim TotTot As Decimal

        ' Any error jumps to Err_Return, which closes the reader, restores the cursor and fills
        ' the progress bar.
        On Error GoTo Err_Return
        Dim autoriza As String = ""
        Dim accepta As String = ""
        Dim Sql As String = ""

        Sql = EstableceSql()

        Dim Cm As New SqlCommand(Sql, Glb_cnnserver)
        Dim Dr As SqlDataReader

        Dim X As Integer = 0


        Dr = Cm.ExecuteReader
        Barra.Value = 0

        Me.Cursor = Cursors.WaitCursor
        With Grid
            ' Old rows, including the previous totals row, are removed before reading begins.
            .Rows.Clear()
            If Dr.HasRows Then
                While Dr.Read
                    Dim Status As String = UCase(Trim(Dr.Item("Estatus")))

                    autoriza = Trim(Dr.Item("Autorizado"))
                    accepta = Trim(Dr.Item("Accion"))


                    ' The values are placed by position and must follow the grid's column order,
                    ' 27 columns in all. Amounts are formatted to two decimals and dates as
                    ' dd/MM/yyyy.
                    .Rows.Add(Trim(accepta),
                              autoriza,
                               Trim(Dr.Item("EstatusImp")),
                               Trim(Dr.Item("Pedido")),
                               Trim(Dr.Item("id_autorizacion")),
                               Trim(Dr.Item("RelPago")),
                               Trim(Dr.Item("id_sucursal")),
                               Format(Dr.Item("fecha"), "dd/MM/yyyy"),
                               Trim(Dr.Item("Poliza")),
                               Trim(Dr.Item("CPoliza")),
                               Trim(Dr.Item("Tipo")),
                               Trim(Dr.Item("Formato")),
                              Trim(
                              Dr.Item("Depto")),
                              Trim(Dr.Item("Estatus")),
                              Trim(Dr.Item("Proveedor")),
                              Trim(Dr.Item("Nomprov")),
                              Trim(Dr.Item("Rfc")),
                              FormatNumber(Dr.Item("Articulos"), 2),
                              FormatNumber(Dr.Item("Cantidad"), 2),
                              FormatNumber(Dr.Item("Subtotal"), 2),
                              FormatNumber(Dr.Item("Impuestos"), 2),
                              FormatNumber(Dr.Item("Impuestos_Ret"), 2),
                              FormatNumber(Dr.Item("Total"), 2),
                              Trim(Dr.Item("Observ1")),
                              Trim(Dr.Item("Comprador")),
                             Format(Dr.Item("fum"), "dd/MM/yyyy HH:mm:ss"),
                             Trim(Dr.Item("Id_Usuario")))

                    ' Totals are summed from the raw decimal columns, not from the formatted text.
                    ' Cancelled rows are included in the totals too.
                    TotCan = TotCan + CDec(Dr.Item("Cantidad"))
                    TotSub = TotSub + CDec(Dr.Item("Subtotal"))
                    TotImp = TotImp + CDec(Dr.Item("Impuestos"))
                    TotRet = TotRet + CDec(Dr.Item("Impuestos_Ret"))
                    TotTot = TotTot + CDec(Dr.Item("Total"))


                    ' CANCELADO and CANCPOS rows turn pink. ACTUALIZAD rows turn white. Any other
                    ' non-cancelled status except CAPTURA keeps the grid's default colours.
                    If Status <> "CANCELADO" And Status <> "CANCPOS" Then

                        Select Case Status
                            Case "CAPTURA"
                                .Rows(.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                                .Rows(.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue

                                ' The ColPedido cell style takes priority over the row style. The
                                ' order-number cell keeps its green, salmon or gray colour even
                                ' when the row turns yellow below.
                                Select Case UCase(Trim(Dr.Item("Autorizado")))
                                    Case "SI"
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.BackColor = Color.LightGreen
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.ForeColor = Color.DarkBlue

                                    Case "NO"
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.BackColor = Color.Salmon
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.ForeColor = Color.Maroon
                                    Case Else
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.BackColor = Color.LightGray
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.ForeColor = Color.DarkBlue
                                End Select

                                ' The trimmed text is compared numerically with 0. An
                                ' authorization id such as "15" turns the whole CAPTURA row
                                ' yellow.
                                If UCase(Trim(Dr.Item("Id_Autorizacion"))) > 0 Then
                                    .Rows(.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
                                    .Rows(.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue

                                End If
                            Case "ACTUALIZAD"
                                .Rows(.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                                .Rows(.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                            Case Else
                        End Select

                    Else
                        .Rows(.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                    End If


                    ' EstatusImp "SI" paints the cell red in both back and fore colour. Any other
                    ' value gives gold with light-yellow text.
                    If UCase(Trim(Dr.Item("EstatusImp"))) = "SI" Then
                        .Rows(.Rows.Count - 1).Cells("ColEstatusImp").Style.BackColor = Color.Red
                        .Rows(.Rows.Count - 1).Cells("colEstatusImp").Style.ForeColor = Color.Red
                    Else
                        .Rows(.Rows.Count - 1).Cells("ColEstatusImp").Style.BackColor = Color.Gold
                        .Rows(.Rows.Count - 1).Cells("ColEstatusImp").Style.ForeColor = Color.LightYellow
                    End If

                    X = X + 1
                    ' The total row count is unknown until the reader ends. Keeping Maximum one
                    ' above the current count lets Value be set without going past Maximum.
                    Barra.Maximum = X + 1
                    Barra.Value = X
                End While
            End If
            Barra.Value = Barra.Maximum

            ' The totals row gets 27 empty values with "." last. The five amount cells are then
            ' set by column name, so they do not depend on position.
            .Rows.Add("", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ".")
            .Rows(.Rows.Count - 1).Cells("ColCantidad").Value = FormatNumber(TotCan, 2)
            .Rows(.Rows.Count - 1).Cells("ColImpuestos").Value = FormatNumber(TotImp, 2)
            .Rows(.Rows.Count - 1).Cells("ColImpuestosRet").Value = FormatNumber(TotRet, 2)
            .Rows(.Rows.Count - 1).Cells("ColSubtotal").Value = FormatNumber(TotSub, 2)
            .Rows(.Rows.Count - 1).Cells("ColTotal").Value = FormatNumber(TotTot, 2)

            .Rows(.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan
            ' X counts only data rows. The totals row is not included in the count shown in the
            ' title.
            Text = My.Application.Info.ProductName + " (" & X & ") Pedidos Sin Inventariar Encontrados "

        End With
        Me.Cursor = Cursors.Default
        ' The normal path closes the reader too. This matters if the shared connection is used
        ' again and cannot have two open readers.
        Dr.Close()
        Dr = Nothing
        Exit Sub
Err_Return:
        ' Dr may still be Nothing if ExecuteReader itself failed, so it is checked before closing.
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGrid )")

    End Sub


    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()

    End Sub

    Private Sub CmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNuevo.Click
        ' Mode 1 marks the form as capturing a new order. The helper calls that follow come after
        ' it, so they see the new mode.
        AccionPedidosSinInv = 1

        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles("NUEVO")
        Reset()
        SSTab.SelectedTab = TabPedidos

        ' Trims the global company id in place, so later queries and saves use the value without
        ' spaces.
        Glb_Id_Empresa = Trim(Glb_Id_Empresa)

        TxtEstatus.Text = "Captura"

        Text = " ( Nuevo Pedido Sin Inventario ) "


    End Sub

    Private Sub TxtCodProveedor_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCodProveedor.LostFocus

        ' Errors in this handler are skipped silently, including those from the lookup or the
        ' message box.
        On Error Resume Next
        ' Text that is not numeric, including an empty box, clears both the code and the name.
        If IsNumeric(TxtCodProveedor.Text) = False Then
            TxtCodProveedor.Text = ""
            TxtNomProveedor.Text = ""

        Else
            ' The supplier status is then read from Glb_EstatusProveedor. This assumes
            ' TraeProveedor has just set it for the code looked up here.
            TxtNomProveedor.Text = TraeProveedor(Trim(TxtCodProveedor.Text), "", Trim(CboTipoProvAcr.Text))


            ' Only the first four letters are checked, case-insensitively. "NORMAL" passes, while
            ' for example "BAJA" or an empty status is rejected.
            If Mid(UCase(Trim(Glb_EstatusProveedor)), 1, 4) <> "NORM" Then
                Beep()
                MsgBox("El Proveedor : " & Trim(TxtCodProveedor.Text) & " - " & Trim(TxtNomProveedor.Text) & " No Presenta un Estatus NORMAL", vbCritical, "Proveedor no Valido")
                TxtCodProveedor.Text = ""
                TxtNomProveedor.Text = ""
                ' Focus goes back to the code box so that a valid supplier is entered before
                ' moving on.
                TxtCodProveedor.Focus()
            End If
        End If

    End Sub


End Class
