' Runs the grid actions on purchase orders without inventory (consult, cancel, update, sending an
' authorization request, opening an accounting policy) and builds the rows of the order report.
' Each action reads the order number and type from the current grid row into form-level fields
' (Pedido, TipoPedido, Fila, Columna) and sets AccionPedidosSinInv to an action code: 3 to
' consult, 5 to cancel, 6 to update. The order's status is checked, either read from the database
' or loaded by TraerDatosPedido, before anything changes. GeneraReportePedidoSinInv runs the query
' from EstableceSqlPedido and fills dtTempPedidosSinInv with one row per service line.
Imports System.Data.SqlClient

Partial Public Class frmPedidosSinInvRH
    Inherits System.Windows.Forms.Form

    Private Sub CmdConsultar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdConsultar.Click
        ' A grid holding a single row counts as empty here, while the cancel and update paths
        ' reject only zero rows.
        If Grid.Rows.Count <= 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        ' The action code is stored before loading, so the code that later reads
        ' AccionPedidosSinInv knows this is a read-only consult.
        AccionPedidosSinInv = 3
        Pedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColPedido").Value.ToString)
        TipoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColTipo").Value.ToString)

        Fila = Grid.CurrentCell.RowIndex
        Columna = Grid.CurrentCell.ColumnIndex
        ' The form switches to consult mode only when the order loads: editing controls, action
        ' buttons, and the concept and tax groups are disabled, and the orders tab is shown.
        If TraerDatosPedido(Pedido, TipoPedido) = True Then
            DesActivaControles()
            SSTab.SelectedTab = TabPedidos
            ActivaOpciones()
            DesActivaAcciones()
            gpConceptos.Enabled = False
            gpImp.Enabled = False
            OcultaColumnas()
            Me.Text = My.Application.Info.ProductName & "( Consultando Pedido " & Trim(Pedido) & " )"
        Else
            MsgBox("El Pedido : " & Trim(Pedido) & " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Pedido no Localizado")
        End If
    End Sub

    Private Sub CmdCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdCancelar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidosSinInv = 5
        Pedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColPedido").Value.ToString)
        TipoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColTipo").Value.ToString)
        Sucursal = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColSucursal").Value.ToString)

        ' The status comes from the database by order number rather than from the grid, so a stale
        ' grid cannot choose the branch below.
        EstatusPedido = DameValorPedido(Pedido, "ESTATUS")

        Fila = Grid.CurrentCell.RowIndex
        Columna = Grid.CurrentCell.ColumnIndex
        ' Three outcomes. CANCELADO stops with a notice. CAPTURA deletes the order through the
        ' stored procedure after a Yes/No prompt. Any other status asks for critical confirmation
        ' and hands off to CmdAceptar_Click.
        If EstatusPedido.Trim.ToUpper = "CANCELADO" Then
            MsgBox("El Pedido  : " & Pedido & " ya ha sido cancelado anteriormente", MsgBoxStyle.Information, "Cancelacion de Pedido")
            Exit Sub
        ElseIf EstatusPedido.Trim.ToUpper = "CAPTURA" Then
            If MsgBox("Deseas Cancelar  el Pedido : " & Trim(Pedido) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The declared array is replaced by the one the procedure returns. A first element
            ' that Val reads as 0 is taken as success; any other value gives no message and no
            ' grid refresh.
            Dim Datos(4) As String
            Datos = PRO_SP_EliminaPedidosCompras(Trim(Glb_Id_Empresa), Trim(Sucursal), Trim(Pedido))

            If Val(Datos(0)) = 0 Then
                MsgBox("El Pedido de Compra : " & Trim(Pedido) & " Ha Sido Eliminado ", MsgBoxStyle.Information, "Pedido Cancelado")
                RellenaGrid()
            End If
            Exit Sub
        ElseIf MsgBox("El Pedido  : " & Pedido & " Presenta un Estatus de : " & Trim(EstatusPedido) & " , Estas Seguro de Querer Cancelarlo?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Cancelacion de Pedido") = MsgBoxResult.Yes Then
            Me.Text = My.Application.Info.ProductName & " ( Cancelar Pedido : " & Trim(Pedido) & " )"
            ' AccionPedidosSinInv is still 5 here, so the shared accept handler is called directly
            ' to carry out the cancel.
            CmdAceptar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Shared by the Actualizar button and the grid's Accion column. The checks run in order:
    ''' permission, then loading the order, then a status of exactly "Captura", then an authorized
    ''' flag of "SI". Only after all four pass are the controls switched into update mode.
    ''' </summary>
    Private Sub Actualiza()

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidosSinInv = 6
        Pedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColPedido").Value.ToString)
        TipoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColTipo").Value.ToString)

        ' The authorized flag is taken from the grid's ColAutorizado cell, not reloaded from the
        ' database as the cancel path does for status.
        EstatusConfirmoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColAutorizado").Value.ToString)
        Fila = Grid.CurrentCell.RowIndex
        Columna = Grid.CurrentCell.ColumnIndex

        If ChecaPermisoDeUsuario(Glb_Usuario, "ACTUALIZAR_SININVENT") = False Then
            MsgBox("El usuario no tiene permitido Actualizar este tipo de OC ," & vbCr & "verifique su informacion", MsgBoxStyle.Critical, "ACTUALIZAR_SININVENT")
            Exit Sub
        End If

        If TraerDatosPedido(Pedido, TipoPedido) = True Then
            ' The comparison uses Trim only with the mixed-case literal "Captura", unlike the
            ' upper-cased comparisons in the cancel and grid handlers.
            If Trim(EstatusPedido) <> "Captura" Then
                ' Reset runs before each rejection message, so the form leaves the update attempt
                ' before the user sees why.
                Reset()
                MsgBox("El pedido seleccionado : " & Pedido & " no presenta un estatus de captura" & vbCr &
                       "no es posible actualizar el pedido de compra en este momento", MsgBoxStyle.Critical, "Estatus Incorrecto")
                Exit Sub
            End If
            If Trim(EstatusConfirmoPedido) <> "SI" Then
                Reset()
                MsgBox("El pedido seleccionado : " & Pedido & " no ha sido correctamente autorizado " & vbCr &
                       "no es posible actualizar el pedido de compra en este momento", MsgBoxStyle.Critical, "Estatus Incorrecto")
                Exit Sub
            End If
            DesActivaControles()
            ' The title uses TxtPedido.Text rather than the Pedido field read from the grid.
            Me.Text = " ( Actualizar Pedido Sin Inventariar : " & Trim(TxtPedido.Text) & " ) "
            BtnActualiza()
        Else
            MsgBox("El pedido : " & Trim(Pedido) & " no ha sido localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Pedido no Localizado")
        End If
    End Sub

    Private Sub CmdActualizar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdActualizar.Click
        Actualiza()
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim Renglon As Integer = e.RowIndex
        ' And binds tighter than Or, so this reads as Not((the column is none of the listed ones)
        ' Or Renglon < 0). Only a data-row click in one of the five listed columns passes. For
        ' example, a click on the COLACCION header (row -1) makes the Or true, and the Not turns
        ' it false.
        If Not (UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) <> "COLESTATUSIMP" And
                UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) <> "COLAUTORIZADO" And
                UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) <> "COLACCION" And
                UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) <> "COLCPOLIZA" And
                UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) <> "COLPOLIZA" And
                UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) <> "COLESTATUSIMP" Or Renglon < 0) Then

            ' The order and branch are read from the current cell's row, while the authorization
            ' form below is filled from row Renglon taken from the event.
            NumPedido = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColPedido").Value.ToString))
            Sucursal = UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColSucursal").Value.ToString))
            ConfirmoPedidoSolicitud = DameValorPedido(NumPedido, "AUTORIZADO")
            EstatusPedido = DameValorPedido(NumPedido, "ESTATUS")
            ' GlbTipoPedido is a global, so the authorization form and any later code see this
            ' order type.
            GlbTipoPedido = "SIN INVENTARIO"
            '-- Envio de Solicitud de Autorizacion 
            If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLAUTORIZADO" And
               Renglon >= 0 Then
                ' A request can be sent only for an order in capture whose authorization value is
                ' PENDIENTE. Any other authorization value ends silently.
                If Trim(UCase(EstatusPedido)) <> "CAPTURA" Then
                    MsgBox("La Solicitud no tiene estatus de captura, no es posible enviarla", MsgBoxStyle.Critical, "Estatus Incorrecto de Solicitud")
                    Exit Sub
                End If
                If UCase(Trim(ConfirmoPedidoSolicitud)) = "PENDIENTE" Then
                    ' An open request only triggers a warning; the user may still send another
                    ' one.
                    If ExisteComSolicitudAutorizacion(NumPedido, "Pedidos", "AUTORIZACION") = True Then
                        If MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = vbNo Then
                            Exit Sub
                        End If
                    End If
                    If MsgBox("Deseas enviar la solicitud de este pedido de compra : " & Trim(NumPedido), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Enviar solicitud de compra") = MsgBoxResult.Yes Then
                        ' The default instance of the request form is filled from the grid row
                        ' with the table "Pedidos", department "CONTROL" and a timestamp such as
                        ' 05/03/2024 14:07:09 (dd/MM/yyyy HH:mm:ss), then shown modally.
                        FrmComSolicitaAutorizacion.EmpleadosBaja = DameEmpleadosBajaPedido(NumPedido)
                        FrmComSolicitaAutorizacion.txtTipoAutorizacion.Text = "AUTORIZACION"
                        FrmComSolicitaAutorizacion.txtDocumento.Text = Grid.Rows(Renglon).Cells("ColTipo").Value
                        FrmComSolicitaAutorizacion.txtId_Proveedor.Text = Grid.Rows(Renglon).Cells("ColProveedor").Value
                        FrmComSolicitaAutorizacion.TxtProveedor.Text = Grid.Rows(Renglon).Cells("ColNombreProveedor").Value
                        FrmComSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(Renglon).Cells("ColSucursal").Value
                        FrmComSolicitaAutorizacion.txtTotal.Text = Grid.Rows(Renglon).Cells("ColTotal").Value
                        FrmComSolicitaAutorizacion.txtTabla.Text = "Pedidos"
                        FrmComSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                        FrmComSolicitaAutorizacion.txtMovimiento.Text = NumPedido
                        FrmComSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(Renglon).Cells("Comentarios").Value
                        FrmComSolicitaAutorizacion.txtFechaSolicitud.Text = Format(DateTime.Now, "dd/MM/yyyy HH:mm:ss")
                        FrmComSolicitaAutorizacion.Opacity = 0.9
                        FrmComSolicitaAutorizacion.ShowDialog()
                    End If
                End If
            End If
            '--Si da click en la columna Accion del Grid
            If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLACCION" And
               Renglon >= 0 Then
                ' Actualiza checks the row count and the user's permission again on its own.
                Call Actualiza()
            End If

            If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLESTATUSIMP" And
               Renglon >= 0 Then
                Call GenerarReporte()
            End If

            ' Both policy columns open the same viewer; only the source cell differs.
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or
                Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then

                Dim Poliza As String
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    Poliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColPoliza").Value.ToString)
                Else
                    Poliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColCPoliza").Value.ToString)
                End If

                ' An empty policy cell ends the handler without opening the viewer.
                If Trim(Poliza) = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                frmVerCtbPoliza.TxtPoliza.Text = Poliza
                frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                frmVerCtbPoliza.ShowDialog()
                ' Setting the default instance to Nothing disposes it, so the next access creates
                ' a fresh viewer with no leftover values.
                frmVerCtbPoliza.Close()
                frmVerCtbPoliza = Nothing
            End If

        End If
    End Sub

    Private Sub Grid_CellContentDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        ' Column 0 only, and not the last row. With Rows.Count = 5, rows 0 to 3 qualify and row 4
        ' is skipped.
        If Grid.CurrentCell.ColumnIndex = 0 And Grid.CurrentCell.RowIndex < (Grid.Rows.Count - 1) And Grid.Rows.Count >= 1 Then
            GenerarReporte()
        End If
    End Sub


    ''' <summary>
    ''' Builds the report query. The inner joins to Proveedores (on supplier and company) and
    ''' PedidoServicios (on company and order) return one row per service line, with the header and
    ''' total columns repeated on each. An order with no service lines or an unmatched supplier
    ''' returns no rows. The buyer name and the authorizer fall back to '' through Coalesce. Single
    ''' quotes in every literal are doubled before being embedded.
    ''' </summary>
    Private Function EstableceSqlPedido(ByVal Pedido1 As String, ByVal Tipo As String) As String

        Dim Sql As String
        Sql = ""
        Sql = Sql &
        "  Select         P.id_empresa, " &
        " P.id_sucursal, P.Pedido,      P.Tipo,        P.Fecha," &
        " P.Proveedor,   PR.Nombre As NomProveedor,         p.depto,  " &
        " P.Estatus,     P.id_comprador," &
        " Coalesce((select Nombre from gob_usuarios N where N.id=P.id_comprador),'') as Comprador," &
        "  observ1 Concepto, " &
        "      P.formato, P.moneda, P.tcambio1 AS tc," &
        " PS.Id_Sucursal as DetSucursal, PS.ctactb_concepto , " &
        " P.id_usuario,  P.EstatusImp," &
        "     PS.Concepto DetConcepto, " &
        " PS.Nombre_Sublibro DetNomSublibro," &
        " PS.Costo as DetImporte," &
        " PS.impuestos as DetImpuestos ," &
        "PS.Retenciones as DetRetenciones,  " &
        " PS.costoneto  As DetSubTotal," &
        " P.Subtotal As TotSubTotal," &
        " P.Impuestos As TotImpuestos," &
        " P.impuestos_ret  As TotRetenciones," &
        " P.Total  as TotTotal," &
        " p.Id_Autorizacion , " &
        " Coalesce((select Autoriza from ComHistorialAutorizaciones c where c.Id_Autorizacion =P.Id_Autorizacion ),'')   Autorizo" &
        " From Pedidos P " &
        " Inner join Proveedores PR on P.Proveedor=PR.Proveedor and P.Id_Empresa=PR.Id_Empresa" &
        " Inner join PedidoServicios PS on PS.Id_Empresa=P.Id_Empresa and PS.Pedido=P.Pedido " &
        " Where P.Id_Empresa='" & Replace(Glb_Id_Empresa, "'", "''") & "' " &
        " And P.Pedido = '" & Replace(Trim(Pedido1), "'", "''") & "'" &
        " And P.Tipo   = '" & Replace(Trim(Tipo), "'", "''") & "'   "
        Return Sql
    End Function

    ''' <summary>
    ''' Returns True only when the query yields at least one row. Any runtime error jumps to MalGen,
    ''' which closes the reader and returns False.
    ''' </summary>
    Private Function GeneraReportePedidoSinInv(ByVal Pedido1 As String, ByVal Tipo As String) As Boolean
        On Error GoTo MalGen
        Dim Sql As String
        Dim Exito As Boolean = False

        Sql = EstableceSqlPedido(Trim(Pedido1), Trim(Tipo))

        Exito = False

        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Leer As SqlDataReader
        ' The reader holds the shared connection Glb_cnnServer until it is closed below or in
        ' MalGen. Without MARS, that connection cannot run another command while the reader is
        ' open.
        Leer = cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor
        ' Company data is loaded once before the loop. Each row then copies the company globals
        ' into its company columns.
        DatosEmpresa(Trim(Glb_Id_Empresa))

        ' The table is cleared even when no rows come back, so an earlier report never carries
        ' over.
        dtTempPedidosSinInv.Rows.Clear()

        If Leer.HasRows = True Then

            Do While Leer.Read

                rowTemp = dtTempPedidosSinInv.NewRow()
                rowTemp("Id_Empresa") = Trim(Leer("id_Empresa"))
                rowTemp("id_sucursal") = Trim(Leer("id_sucursal"))
                rowTemp("Pedido") = Trim(Leer("Pedido"))
                rowTemp("Tipo") = Trim(Leer("Tipo"))
                ' The date is stored as yyyy/MM/dd text, and the amounts are stored as text with
                ' four decimals. For example, 1234.5 becomes "1,234.5000" under a comma-grouping
                ' locale.
                rowTemp("Fecha") = Format(Leer("Fecha"), "yyyy/MM/dd")
                rowTemp("Proveedor") = Trim(Leer("Proveedor"))
                rowTemp("NomProveedor") = Trim(Leer("NomProveedor"))
                rowTemp("Depto") = Trim(Leer("Depto"))
                ' The Comprador column receives the buyer id, not the name column the query also
                ' returns.
                rowTemp("Comprador") = Trim(Leer("Id_Comprador"))
                rowTemp("Concepto") = Trim(Leer("Concepto"))

                rowTemp("DetCtaConcepto") = Trim(Leer("ctactb_concepto"))
                rowTemp("DetSucursal") = Trim(Leer("DetSucursal"))
                rowTemp("DetConcepto") = Trim(Leer("DetConcepto"))
                rowTemp("DetNomSublibro") = Trim(Leer("DetNomSublibro"))
                rowTemp("DetImporte") = FormatNumber(Leer("DetImporte"), 4)
                rowTemp("DetImpuestos") = FormatNumber(Leer("DetImpuestos"), 4)
                rowTemp("DetRetenciones") = FormatNumber(Leer("DetRetenciones"), 4)
                rowTemp("DetSubtotal") = FormatNumber(Leer("DetSubtotal"), 4)


                rowTemp("TotSubtotal") = FormatNumber(Leer("TotSubtotal"), 4)
                rowTemp("TotImpuestos") = FormatNumber(Leer("TotImpuestos"), 4)
                rowTemp("TotRetenciones") = FormatNumber(Leer("TotRetenciones"), 4)
                rowTemp("TotTotal") = FormatNumber(Leer("TotTotal"), 4)


                rowTemp("NombreEmpresa") = Trim(GLb_NombreEmpresa)
                rowTemp("CiudadEmpresa") = Trim(Glb_CiudadEdoPaisEmpresa)
                rowTemp("DireccionEmpresa") = Trim(Glb_DomicilioEmpresa)
                rowTemp("RFCEmpresa") = Trim(Glb_Rfc_Empresa)
                rowTemp("TelefonoEmpresa") = Trim(Glb_TelefonoEmpresa)
                ' With an authorization id of 0, the label is built from the buyer name. Otherwise
                ' it uses the id and the authorizer, so id 57 with authorizer A gives
                ' 'Autorizacion = 57-A', single quotes included.
                If Leer("Id_Autorizacion") = 0 Then
                    rowTemp("Autorizacion") = "'Autorizacion = 0-" & Trim(Leer("Comprador")) & "'"
                Else
                    rowTemp("Autorizacion") = "'Autorizacion = " & Leer("Id_Autorizacion").ToString & "-" & Trim(Leer("Autorizo")) & "'"
                End If

                dtTempPedidosSinInv.Rows.Add(rowTemp)

            Loop

            ' Set only after the loop, so an empty result leaves Exito False.
            Exito = True
        End If

        Me.Cursor = Cursors.Default
        Leer.Close() 'Cerramos el Origen de Datos
        Leer = Nothing
        Return Exito

' The Leer check covers errors raised before the reader was assigned. The function name is set to
' False because execution never reaches Return Exito.
MalGen:
        Me.Cursor = Cursors.Default
        If Leer IsNot Nothing Then Leer.Close()
        Leer = Nothing
        GeneraReportePedidoSinInv = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( GeneraReportePedidosSinInv )")
    End Function

End Class
