' Handles the grid actions of the form for purchase orders without inventory: cancelling,
' updating, sending for authorization, opening the poliza shown in a row and filling report data.
' Each action reads the order number, type and branch from the grid's current row into form-level
' fields such as Pedido, TipoPedido, Sucursal, Fila and Columna. Cancel and update also set an
' action code in AccionPedidosSinInv (5 to cancel, 6 to update) before handing off to routines of
' the form such as CmdAceptar_Click, BtnActualiza or GenerarReporte. GeneraReportePedidoSinInv
' runs the query built by EstableceSqlPedido over the shared connection Glb_cnnServer and copies
' each detail line into dtTempPedidosSinInv.
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class frmPedidosSinInvRH_Ant
    Inherits System.Windows.Forms.Form

    '*************************************************
    'Variables de uso general,alcance:Modulo
    '*************************************************



    Private Sub CmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancelar.Click


        ' Cancels the order in the current grid row, choosing the path by its stored status. An
        ' order already CANCELADO is refused, one in CAPTURA is deleted outright through
        ' PRO_SP_EliminaPedidosCompras, and any other status goes, after a second warning, through
        ' CmdAceptar_Click. An empty grid stops here because there would be no current row to
        ' read.
        If Grid.Rows.Count < 1 Then

            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        ' These form-level fields are set before any branch, so CmdAceptar_Click, called at the
        ' end with the same sender and e, can read action code 5 and the selected order from them.
        AccionPedidosSinInv = 5            'CAMBIO DE ESTATUS DEL PEDIDO A > > > CANCELADO <<<<<<<  
        Pedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPedido").Value.ToString)
        TipoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColTipo").Value.ToString)
        Sucursal = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSucursal").Value.ToString)
        ' The status comes from the stored order through DameValorPedido, not from the grid, and
        ' the tests below compare it trimmed and upper-cased.
        EstatusPedido = DameValorPedido(Pedido, "ESTATUS")
        Fila = Grid.CurrentCell.RowIndex
        Columna = Grid.CurrentCell.ColumnIndex

        '************************************************************************
        ' VERIFICA SI EL PEDIDO YA EXISTE EN LA BASE Y VE QUE STATUS TIENE
        '*************************************************************************
        If EstatusPedido.Trim.ToUpper = "CANCELADO" Then
            MsgBox("El Pedido  : " & Pedido & " ya ha sido cancelado anteriormente", MsgBoxStyle.Information, "Cancelacion de Pedido")
            Exit Sub
        ElseIf EstatusPedido.Trim.ToUpper = "CAPTURA" Then
            If MsgBox("Deseas Cancelar  el Pedido : " & Trim(Pedido) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = vbNo Then Exit Sub
            Dim RespuestaBorrado(4) As String
            ' Only a first element whose Val is 0 counts as success; the grid is then reloaded by
            ' RellenaGrid. For any other value the method ends without further action.
            RespuestaBorrado = PRO_SP_EliminaPedidosCompras(Trim(Glb_Id_Empresa), Trim(Sucursal), Trim(Pedido))
            If Val(RespuestaBorrado(0)) = 0 Then
                MsgBox("El Pedido de Compra : " & Trim(Pedido) & " Ha Sido Eliminado ", MsgBoxStyle.Information, "Pedido Cancelado")
                RellenaGrid()
                Exit Sub
            End If
        Else
            If MsgBox("El Pedido  : " & Pedido & " Presenta un Estatus de : " & Trim(EstatusPedido) & " , Estas Seguro de Querer Cancelarlo?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Cancelacion de Pedido") = MsgBoxResult.Yes Then

                ' The caption names the order being cancelled while the shared CmdAceptar_Click
                ' path runs with AccionPedidosSinInv = 5.
                Me.Text = My.Application.Info.ProductName + " ( Cancelar Pedido : " & Trim(Pedido) & " )"
                CmdAceptar_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prepares the selected order for editing and then calls BtnActualiza. It sets action code 6,
    ''' checks the ACTUALIZAR_SININVENT permission of Glb_Usuario and loads the order with
    ''' TraerDatosPedido. It refuses unless the status is exactly Captura and the grid's
    ''' ColAutorizado cell is SI. Used by both the update button and a click on the ColAccion cell.
    ''' </summary>
    Private Sub Actualiza()

        If Grid.Rows.Count < 1 Then

            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidosSinInv = 6
        Pedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPedido").Value.ToString)
        TipoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColTipo").Value.ToString)
        EstatusConfirmoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColAutorizado").Value.ToString)
        Fila = Grid.CurrentCell.RowIndex
        Columna = Grid.CurrentCell.ColumnIndex
        If ChecaPermisoDeUsuario(Glb_Usuario, "ACTUALIZAR_SININVENT") = False Then
            MsgBox("El usuario no tiene permitido Actualizar este tipo de OC ," & Chr(13) & "verifique su informacion", MsgBoxStyle.Critical, "ACTUALIZAR_SININVENT")
            Exit Sub
        End If

        If TraerDatosPedido(Pedido, TipoPedido) = True Then

            ' This comparison is case-sensitive, unlike the upper-cased tests in
            ' CmdCancelar_Click. EstatusPedido is not assigned in this method, so it holds
            ' whatever was last stored in that form-level field.
            If Trim(EstatusPedido) <> "Captura" Then
                Reset()
                MsgBox("El pedido seleccionado : " & Pedido & " no presenta un estatus de captura" & Chr(13) & "no es posible actualizar el pedido de compra en este momento", MsgBoxStyle.Critical, "Estatus Incorrecto")
                Exit Sub
            End If
            If Trim(EstatusConfirmoPedido) <> "SI" Then
                Reset()
                MsgBox("El pedido seleccionado : " & Pedido & " no ha sido correctamente autorizado " & Chr(13) & "no es posible actualizar el pedido de compra en este momento", MsgBoxStyle.Critical, "Estatus Incorrecto")
                Exit Sub
            End If

            ' The caption is taken from TxtPedido rather than from the Pedido field, so it shows
            ' whatever that text box holds once TraerDatosPedido has returned True.
            DesActivaControles()
            Me.Text = " ( Actualizar Pedido Sin Inventariar : " & Trim(TxtPedido.Text) & " ) "



            BtnActualiza()


        Else
            MsgBox("El pedido : " & Trim(Pedido) & " no ha sido localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Pedido no Localizado")

        End If
    End Sub

    Private Sub CmdActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdActualizar.Click
        Actualiza()

    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        ' e.RowIndex is -1 for a header click. It guards the branches below and picks the row that
        ' fills the authorization form, while the order number and branch are read from the grid's
        ' current cell instead.
        Dim NumFila As Integer = e.RowIndex
        '-----------------------------------------------------------------------------------------
        ' SOLO SI EL USUARIO DA CLICK EN LAS COLUMNAS LOS REGISTROS NO SE ENVIARA A AUTORIZAR 
        '-----------------------------------------------------------------------------------------

        If Not (UCase(Trim(Grid.Columns.Item(e.ColumnIndex).Name)) <> "COLESTATUSIMP" And UCase(Trim(Grid.Columns.Item(e.ColumnIndex).Name)) <> "COLAUTORIZADO" And _
            UCase(Trim(Grid.Columns.Item(e.ColumnIndex).Name)) <> "COLACCION" And UCase(Trim(Grid.Columns.Item(e.ColumnIndex).Name)) <> "COLCPOLIZA" And _
            UCase(Trim(Grid.Columns.Item(e.ColumnIndex).Name)) <> "COLPOLIZA" And UCase(Trim(Grid.Columns.Item(e.ColumnIndex).Name)) <> "COLESTATUSIMP" Or NumFila < 0) Then

            ' The negated condition reduces to this: the clicked column is one of COLESTATUSIMP,
            ' COLAUTORIZADO, COLACCION, COLCPOLIZA or COLPOLIZA, and the row is not a header,
            ' because And binds tighter than Or. For example, a click on ColTotal in row 2 makes
            ' the inner test True, so nothing runs. A click on ColAccion in row 2 makes it False,
            ' so the body runs.
            NumPedido = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPedido").Value.ToString()))

            Sucursal = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSucursal").Value.ToString()))
            ' The authorization flag and status come from the stored order via DameValorPedido.
            ' GlbTipoPedido is set on every handled click, whichever column was clicked.
            ConfirmoPedidoSolicitud = DameValorPedido(NumPedido, "AUTORIZADO")
            EstatusPedido = DameValorPedido(NumPedido, "ESTATUS")
            GlbTipoPedido = "SIN INVENTARIO"
            '***********************************************************************
            'Si precionan ENVIAR SOLICITUD DE AUTORIZACION
            '************************************************************************

            If UCase(Trim(Grid.Columns.Item(e.ColumnIndex).Name)) = "COLAUTORIZADO" And NumFila >= 0 Then


                ' A request may be sent only while the order is in CAPTURA and its AUTORIZADO
                ' value is PENDIENTE; any other flag leaves silently. When
                ' ExisteComSolicitudAutorizacion reports an earlier request, the user is asked
                ' whether to send another.
                If Trim(UCase(EstatusPedido)) <> "CAPTURA" Then

                    MsgBox("La Solicitud no tiene estatus de captura, no es posible enviarla", MsgBoxStyle.Critical, "Estatus Incorrecto de Solicitud")
                    Exit Sub
                End If
                If UCase(Trim(ConfirmoPedidoSolicitud)) = "PENDIENTE" Then
                    If ExisteComSolicitudAutorizacion(NumPedido, "Pedidos", "AUTORIZAR") = True Then

                        If MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then


                            Exit Sub
                        End If
                    End If
                Else
                    Exit Sub
                End If

                If MsgBox("Deseas enviar la solicitud de este pedido de compra : " & Trim(NumPedido), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Enviar solicitud de compra") = vbYes Then


                    ' The authorization form is filled from the clicked row (e.RowIndex), with the
                    ' order as movement, table Pedidos and department CONTROL, and is shown
                    ' modally. The request time is written as day/month/year with a 24-hour clock.
                    FrmComSolicitaAutorizacion.txtTipoAutorizacion.Text = "AUTORIZACION"
                    FrmComSolicitaAutorizacion.txtDocumento.Text = Grid.Rows(NumFila).Cells("ColTipo").Value
                    FrmComSolicitaAutorizacion.txtId_Proveedor.Text = Grid.Rows(NumFila).Cells("ColProveedor").Value
                    FrmComSolicitaAutorizacion.TxtProveedor.Text = Grid.Rows(NumFila).Cells("ColNombreProveedor").Value
                    FrmComSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(NumFila).Cells("ColSucursal").Value
                    FrmComSolicitaAutorizacion.txtTotal.Text = Grid.Rows(NumFila).Cells("ColTotal").Value
                    FrmComSolicitaAutorizacion.txtTabla.Text = "Pedidos"
                    FrmComSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                    FrmComSolicitaAutorizacion.txtMovimiento.Text = NumPedido
                    FrmComSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(NumFila).Cells("Comentarios").Value
                    FrmComSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                    FrmComSolicitaAutorizacion.Opacity = 0.9

                    FrmComSolicitaAutorizacion.ShowDialog()

                End If

            End If

            ' A click on ColAccion reuses the same update path as the Actualizar button, and a
            ' click on ColEstatusImp prints the order through GenerarReporte.
            If UCase(Trim(Grid.Columns.Item(e.ColumnIndex).Name)) = "COLACCION" And NumFila >= 0 Then
                Actualiza()
            End If

            If UCase(Trim(Grid.Columns.Item(e.ColumnIndex).Name)) = "COLESTATUSIMP" And NumFila >= 0 Then
                GenerarReporte()
            End If
            '**********************************************************************************************
            'Si Damos CLICK sobre el Numero de Poliza, Debera llamarnos a la PANTALLA para ver la Poliza
            '**********************************************************************************************
            If Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then
                Dim PolizaClick As String

                ' Either poliza column may be clicked, and its trimmed text is the poliza number.
                ' An empty cell only restores the default cursor and returns.
                If Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    PolizaClick = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    PolizaClick = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If
                If Trim(PolizaClick) = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                ' The viewer opens in CONSULTA mode for the current company. After the modal
                ' dialog it is closed and its default instance set to Nothing, so the next click
                ' gets a fresh form.
                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = PolizaClick
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                frmVerCtbPoliza.ShowDialog()
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the first column prints the order, except on the last grid row. With 4 rows,
    ''' row indexes 0 to 2 qualify and 3 does not.
    ''' </summary>
    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        ' ABRIRA LA CONSULTA SI EL USUARIO DA DOBLE CLICK
        If Grid.CurrentCell.ColumnIndex = 0 And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then GenerarReporte()
    End Sub

    ''' <summary>
    ''' Builds the SELECT for one order of the current company. It returns one row per
    ''' PedidoServicios line, each repeating the header fields and totals from Pedidos and the
    ''' supplier name from Proveedores. The buyer name and the authorizer come from correlated
    ''' subqueries and fall back to an empty string when nothing matches. Single quotes in the
    ''' values are doubled before being placed between quotes, so an order A'1 becomes 'A''1'.
    ''' </summary>
    Private Function EstableceSqlPedido(Pedido1 As String, Tipo As String) As String
        '-----------------------------------------------
        ' Generamos la consulta basicamete de los datos
        '-----------------------------------------------
        Dim CadSqlT As String = ""
        CadSqlT = ""
        CadSqlT += "  Select         P.id_empresa,  P.id_sucursal, P.Pedido,      P.Tipo,        P.Fecha,"
        CadSqlT += " P.Proveedor,   PR.Nombre As NomProveedor,         p.depto,  "
        CadSqlT += " P.Estatus,     P.id_comprador, Coalesce((select Nombre from Nombresusuarioweb N where N.id=P.id_comprador),'') as Comprador,"
        CadSqlT += "  observ1 Concepto,       P.formato, P.moneda, P.tcambio1 AS tc,"
        CadSqlT += " PS.Id_Sucursal as DetSucursal, PS.ctactb_concepto , "
        CadSqlT += " P.id_usuario,  P.EstatusImp,     PS.Concepto DetConcepto,  PS.Nombre_Sublibro DetNomSublibro,"
        CadSqlT += " PS.Costo as DetImporte, PS.impuestos as DetImpuestos ,PS.Retenciones as DetRetenciones,   PS.costoneto  As DetSubTotal,"
        CadSqlT += " P.Subtotal As TotSubTotal,"
        CadSqlT += " P.Impuestos As TotImpuestos,"
        CadSqlT += " P.impuestos_ret  As TotRetenciones,"
        CadSqlT += " P.Total  as TotTotal,"
        CadSqlT += " p.Id_Autorizacion , "
        CadSqlT += " Coalesce((select Autoriza from ComHistorialAutorizaciones c where c.Id_Autorizacion =P.Id_Autorizacion ),'')   Autorizo"
        CadSqlT += " From Pedidos P "
        CadSqlT += " Inner join Proveedores PR on P.Proveedor=PR.Proveedor and P.Id_Empresa=PR.Id_Empresa"
        CadSqlT += " Inner join PedidoServicios PS on PS.Id_Empresa=P.Id_Empresa and PS.Pedido=P.Pedido "

        ' Pedido and Tipo are trimmed before quoting; the company code is used as it stands.
        CadSqlT += " Where P.Id_Empresa='" + Replace(Glb_Id_Empresa, "'", "''") + "' "
        CadSqlT += " And P.Pedido = '" & Replace(Trim(Pedido1), "'", "''") & "'"
        CadSqlT += " And P.Tipo   = '" & Replace(Trim(Tipo), "'", "''") & "'   "

        Return CadSqlT

    End Function

    ''' <summary>
    ''' Fills dtTempPedidosSinInv with one row per detail line of the order for the report. It
    ''' returns True once at least one line has been added, and False when the query returns nothing
    ''' or an error occurs. It needs Glb_cnnServer open. Any error jumps to Error1, which closes the
    ''' reader, restores the cursor and shows the error text.
    ''' </summary>
    Private Function GeneraReportePedidoSinInv(Pedido1 As String, Tipo As String) As Boolean
        '-----------------------------------------------
        ' Generamos los datos del PEDIDO SIN INVENTARIO
        '-----------------------------------------------
        On Error GoTo Error1
        Dim CadSQL As String = EstableceSqlPedido(Trim(Pedido1), Trim(Tipo))
        Dim Datos As SqlClient.SqlDataReader
        GeneraReportePedidoSinInv = False
        Dim Cmd As New SqlClient.SqlCommand(CadSQL, Glb_cnnServer)
        Datos = Cmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor


        ' DatosEmpresa is called with the company code before the loop that copies the company
        ' name, city, address, RFC and phone globals into every row. The table is cleared first,
        ' so rows from an earlier report are not mixed in.
        DatosEmpresa(Trim(Glb_Id_Empresa))
        dtTempPedidosSinInv.Rows.Clear()

        If Datos.HasRows Then
            Do While Datos.Read()
                rowTemp = dtTempPedidosSinInv.NewRow()

                rowTemp("Id_Empresa") = Trim(Datos("id_Empresa"))
                rowTemp("id_sucursal") = Trim(Datos("id_sucursal"))

                rowTemp("Pedido") = Trim(Datos("Pedido"))
                rowTemp("Tipo") = Trim(Datos("Tipo"))

                ' Dates are stored as yyyy/MM/dd text and amounts as text with four decimals from
                ' FormatNumber, so 1234.5 becomes 1,234.5000 under a culture that groups digits
                ' with commas.
                rowTemp("Fecha") = Format(Datos("Fecha"), "yyyy/MM/dd")
                rowTemp("Proveedor") = Trim(Datos("Proveedor"))
                rowTemp("NomProveedor") = Trim(Datos("NomProveedor"))
                rowTemp("Depto") = Trim(Datos("Depto"))
                ' The Comprador column receives the buyer id; the buyer name from the query is
                ' used only in the authorization text below.
                rowTemp("Comprador") = Trim(Datos("Id_Comprador"))
                rowTemp("Concepto") = Trim(Datos("Concepto"))
                rowTemp("DetCtaConcepto") = Trim(Datos("ctactb_concepto"))
                rowTemp("DetSucursal") = Trim(Datos("DetSucursal"))
                rowTemp("DetConcepto") = Trim(Datos("DetConcepto"))
                rowTemp("DetNomSublibro") = Trim(Datos("DetNomSublibro"))
                rowTemp("DetImporte") = FormatNumber(Datos("DetImporte"), 4)
                rowTemp("DetImpuestos") = FormatNumber(Datos("DetImpuestos"), 4)
                rowTemp("DetRetenciones") = FormatNumber(Datos("DetRetenciones"), 4)
                rowTemp("DetSubtotal") = FormatNumber(Datos("DetSubtotal"), 4)
                rowTemp("TotSubtotal") = FormatNumber(Datos("TotSubtotal"), 4)
                rowTemp("TotImpuestos") = FormatNumber(Datos("TotImpuestos"), 4)
                rowTemp("TotRetenciones") = FormatNumber(Datos("TotRetenciones"), 4)
                rowTemp("TotTotal") = FormatNumber(Datos("TotTotal"), 4)

                rowTemp("NombreEmpresa") = Trim(GLb_NombreEmpresa)
                rowTemp("CiudadEmpresa") = Trim(Glb_CiudadEdoPaisEmpresa)
                rowTemp("DireccionEmpresa") = Trim(Glb_DomicilioEmpresa)
                rowTemp("RFCEmpresa") = Trim(Glb_Rfc_Empresa)
                rowTemp("TelefonoEmpresa") = Trim(Glb_TelefonoEmpresa)

                ' The authorization text is wrapped in single quotes and pairs the authorization
                ' id with a name. With id 0 it uses the buyer name, giving 'Autorizacion =
                ' 0-NAME'. Otherwise it uses the Autorizo value, so id 17 with Autorizo X gives
                ' 'Autorizacion = 17-X'.
                If Datos("Id_Autorizacion") = 0 Then
                    rowTemp("Autorizacion") = "'Autorizacion = 0-" & Trim(Datos("Comprador")) & "'"
                Else
                    rowTemp("Autorizacion") = "'Autorizacion = " & Datos("Id_Autorizacion").ToString() & "-" & Trim(Datos("Autorizo")) & "'"
                End If

                dtTempPedidosSinInv.Rows.Add(rowTemp)
                ' Set inside the loop, so it becomes True only after the first row is added; with
                ' no rows it stays False.
                GeneraReportePedidoSinInv = True

            Loop
        End If
        Me.Cursor = Cursors.Default

        Datos.Close()
        Datos = Nothing
        Exit Function
Error1:
        ' Datos is still Nothing if the error happened before ExecuteReader returned, hence the
        ' check before closing.
        If Not Datos Is Nothing Then Datos.Close()
        Me.Cursor = Cursors.Default
        Datos = Nothing
        GeneraReportePedidoSinInv = False
        MsgBox(Err.Description, vbOKOnly, "Error ( GeneraReportePedidosSinInv )")
        Exit Function
    End Function

End Class
