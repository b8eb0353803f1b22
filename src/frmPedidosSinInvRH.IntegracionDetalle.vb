' Code for the order-detail part of this form: it imports detail rows from an Excel workbook,
' releases the Excel COM objects, and reacts to the department combo. It also loads payroll
' through a dialog, prorates the order with a stored procedure, and exports the grid through
' another procedure. The import fills the shared XlApp, xlWorkBook and xlWorkSheet fields, and
' releaseObject must run afterwards to close and clear them. dtDetallePedido, bound to GridArti,
' is the detail data that the import replaces and the export reads back from the grid.
Imports System.Data.SqlClient
Partial Public Class frmPedidosSinInvRH
    Inherits System.Windows.Forms.Form

#Region "INTEGRACIÓN DETALLE"

    ''' <summary>
    ''' Reads the first worksheet of the workbook at nombre into dtDetallePedido, one row per sheet
    ''' row, then binds the table to GridArti and refreshes the detail controls.
    ''' </summary>
    Private Sub ImportExcellToDataGridView(ByVal nombre As String)
        Me.Cursor = Cursors.WaitCursor
        Dim i As Int16 = 0
        ' j is the Excel row being read. Row 1 is skipped, and j appears in the error message so
        ' the user can find the row that failed.
        Dim j As Int32 = 2

        Try
            XlApp = New Microsoft.Office.Interop.Excel.Application
            Grid.Rows.Clear()
            xlWorkBook = XlApp.Workbooks.Open(Trim(nombre))
            XlApp.ScreenUpdating = False
            xlWorkSheet = xlWorkBook.Worksheets(1)
            xlWorkSheet.Select()
            ' Clearing the table first makes an import replace the current detail instead of
            ' appending to it.
            dtDetallePedido.Rows.Clear()

            While i <= 3
                ' A sheet row is read only when its column 2 (Renglon) has text.
                If Len(Trim(xlWorkSheet.Cells(j, 2).Value)) = 0 Then
                    i = i + 1
                Else

                    RowTemDetalle = dtDetallePedido.NewRow
                    RowTemDetalle.Item("Pedido") = Trim(xlWorkSheet.Cells(j, 1).Value)
                    RowTemDetalle.Item("Renglon") = Trim(xlWorkSheet.Cells(j, 2).Value)
                    RowTemDetalle.Item("ctactb_Concepto") = Trim(xlWorkSheet.Cells(j, 3).Value)
                    RowTemDetalle.Item("Sucursal") = Trim(xlWorkSheet.Cells(j, 4).Value)
                    RowTemDetalle.Item("Departamento") = Trim(xlWorkSheet.Cells(j, 5).Value)
                    RowTemDetalle.Item("Concepto") = Trim(xlWorkSheet.Cells(j, 6).Value)
                    ' Sheet columns 11 and 12 are read out of order: column 12 feeds
                    ' ctactb_Sublibro and column 11 feeds Sublibro.
                    RowTemDetalle.Item("ctactb_Sublibro") = Trim(xlWorkSheet.Cells(j, 12).Value)
                    RowTemDetalle.Item("Sublibro") = Trim(xlWorkSheet.Cells(j, 11).Value)
                    RowTemDetalle.Item("Nombre_Sublibro") = Trim(xlWorkSheet.Cells(j, 13).Value)
                    ' Val takes the leading numeric part of the text and returns 0 for blank or
                    ' non-numeric cells, so these amounts never throw. For example, "12.5" gives
                    ' 12.5 and "abc" gives 0.
                    RowTemDetalle.Item("Importe") = Val(Trim(xlWorkSheet.Cells(j, 7).Value))
                    RowTemDetalle.Item("Impuestos") = Val(Trim(xlWorkSheet.Cells(j, 8).Value))
                    RowTemDetalle.Item("Retenciones") = Val(Trim(xlWorkSheet.Cells(j, 9).Value))
                    RowTemDetalle.Item("Subtotal") = Val(Trim(xlWorkSheet.Cells(j, 10).Value))
                    RowTemDetalle.Item("Aplica_Imp") = Trim(xlWorkSheet.Cells(j, 14).Value)
                    RowTemDetalle.Item("Aplica_Ret") = Trim(xlWorkSheet.Cells(j, 15).Value)

                    dtDetallePedido.Rows.Add(RowTemDetalle)

                    j = j + 1

                End If
            End While

            GridArti.DataSource = dtDetallePedido
            TotalesDetalle()
            resetArticulo()
            TxtCtactb_Concepto.Focus()

            ' Excel is released before the cursor is reset. The Catch path does the same when
            ' Excel was started.
            releaseObject()
            Me.Cursor = Cursors.Default
        Catch ex As Exception

            ' releaseObject closes the workbook only when one was opened, so it is called
            ' whenever Excel was started.
            If XlApp Is Nothing <> True Then
                releaseObject()
            End If
            Me.Cursor = Cursors.Default
            MsgBox("Error al importar el archivo (fila " & j & " del Excel): " & ex.Message, MsgBoxStyle.Critical, "Importar Excel")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the workbook before quitting Excel, then releases each COM reference through
    ''' LiberaObjetoCom and sets the fields to Nothing so the next import creates a new instance. If
    ''' any step throws, for example when XlApp is already Nothing, the fields are still cleared,
    ''' and GC.Collect in Finally runs in both cases.
    ''' </summary>
    Private Sub releaseObject()
        Try
            If Not xlWorkBook Is Nothing Then xlWorkBook.Close()
            XlApp.Quit()

            If Not xlWorkSheet Is Nothing Then LiberaObjetoCom(xlWorkSheet)
            If Not xlWorkBook Is Nothing Then LiberaObjetoCom(xlWorkBook)
            If Not XlApp Is Nothing Then LiberaObjetoCom(XlApp)
            xlWorkBook = Nothing
            XlApp = Nothing
            xlWorkSheet = Nothing

        Catch ex As Exception
            xlWorkBook = Nothing
            XlApp = Nothing
            xlWorkSheet = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Hides the order, concept-account and sublibro-account columns by their grid column names. If
    ''' one of those names is missing, the access throws and the Catch hides the columns by their
    ''' data field names instead. Columns hidden before the failure stay hidden.
    ''' </summary>
    Private Sub OcultaColumnas()
        Try
            GridArti.Columns("ColPedidoDet").Visible = False
            GridArti.Columns("ColCtaCtb_Concepto").Visible = False
            GridArti.Columns("Colctactb_Sublibro").Visible = False
        Catch ex As Exception
            GridArti.Columns("Pedido").Visible = False
            GridArti.Columns("CtaCtb_Concepto").Visible = False
            GridArti.Columns("ctactb_Sublibro").Visible = False
        End Try
    End Sub

    Private Sub CmbDepartamento_LostFocus(sender As Object, e As System.EventArgs) Handles CmbDepartamento.LostFocus

        If Len(Trim(CmbDepartamento.Text)) > 0 Then
            chkSublibro.Checked = False
        End If
        ' This runs on every loss of focus, even when the department did not change, so the
        ' account and concept boxes are always emptied.
        TxtCtactb_Concepto.Text = ""
        txtConceptoDetalle.Text = ""

        ' The sublibro checkbox ends up following UsarSublibroEmpleado for the typed department.
        ' When that returns False, the global Glb_Ctactb_Gastos is also cleared.
        If Conexiones.UsarSublibroEmpleado(CmbDepartamento.Text) Then
            chkSublibro.Checked = True
        Else
            Glb_Ctactb_Gastos = ""
            chkSublibro.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Passes the current order number to the selection form. ShowDialog blocks until that form
    ''' closes, and only then is the grid reloaded.
    ''' </summary>
    Private Sub cmdCargarNomina_Click(sender As System.Object, e As System.EventArgs) Handles cmdCargarNomina.Click
        frmSel_NominaMicrosip.TxtPedido.Text = TxtPedido.Text
        frmSel_NominaMicrosip.ShowDialog()
        RellenaGridArti()
    End Sub

    Private Sub cmdProrratear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProrratear.Click

        ' Prorating needs an order number and at least one detail row before the confirmation is
        ' shown.
        If Len(Trim(TxtPedido.Text)) <= 0 Then
            MsgBox("Primero selecciona o captura la orden", MsgBoxStyle.Exclamation, "Prorratear")
            Exit Sub
        End If

        If dtDetallePedido Is Nothing OrElse dtDetallePedido.Rows.Count < 1 Then
            MsgBox("La orden no tiene renglones. Carga la nomina antes de prorratear.", MsgBoxStyle.Exclamation, "Prorratear")
            Exit Sub
        End If

        Dim resp As MsgBoxResult = MsgBox("Se va a repartir el gasto de la orden " & Trim(TxtPedido.Text) & " entre las sucursales" & Chr(13) & "segun la configuracion de prorrateo de cada empleado." & Chr(13) & Chr(13) & "El total de la orden no cambia; solo se abre el detalle." & Chr(13) & "Deseas continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Prorratear entre sucursales")
        If resp = MsgBoxResult.No Then Exit Sub

        Dim vFolioDet As Integer = 0

        ' The loading box shows while the procedure executes. Finally closes it even if the
        ' procedure throws.
        hiloLoading = New System.Threading.Thread(procesoLoading)
        hiloLoading.Start()
        Try
            ' The grid is reloaded only when the procedure reports success. vFolioDet is passed
            ' starting at 0.
            If Erp_Prorrateo.NOM_SP_ProrrateoOC(Trim(TxtPedido.Text), vFolioDet) Then
                RellenaGridArti()
            End If
        Finally
            TerminarHilo()
        End Try
    End Sub

#End Region

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The column order of tabla must match the order in which values are added for each grid
        ' row below, because Rows.Add with an array fills the columns by position.
        Dim tabla As New DataTable
        tabla.Columns.Add("Ren", GetType(Integer))
        tabla.Columns.Add("Depto", GetType(String))
        tabla.Columns.Add("Sucursal", GetType(String))
        tabla.Columns.Add("Descripcion", GetType(String))
        tabla.Columns.Add("SubLibro", GetType(Integer))
        tabla.Columns.Add("Empleado", GetType(String))
        tabla.Columns.Add("Importe", GetType(Decimal))
        tabla.Columns.Add("Impuestos", GetType(Decimal))
        tabla.Columns.Add("Retenciones", GetType(Decimal))
        tabla.Columns.Add("Subtotal", GetType(Decimal))
        tabla.Columns.Add("Aplica_Imp", GetType(String))
        tabla.Columns.Add("Aplica_Ret", GetType(String))
        Try
        For Each fila As DataGridViewRow In GridArti.Rows
            If fila.IsNewRow Then
                Continue For
            End If
            Dim filaTemp As New List(Of Object)
            ' A cell with no value throws on ToString here; the Catch below reports it.
            filaTemp.Add(CInt(fila.Cells("ColRenglon").Value.ToString()))
            filaTemp.Add(CStr(fila.Cells("ColDepto").Value.ToString))
            filaTemp.Add(CStr(fila.Cells("ColSucDet").Value.ToString))
            filaTemp.Add(CStr(fila.Cells("ColDescripcion").Value.ToString))
            ' A blank sublibro becomes 0 through Val. The amount cells use Decimal.Parse with the
            ' current culture, and non-numeric text throws and is reported by the Catch.
            filaTemp.Add(CInt(Val(fila.Cells("ColSublibro").Value.ToString)))
            filaTemp.Add(CStr(fila.Cells("ColNombreSublibro").Value.ToString))
            filaTemp.Add(Decimal.Parse(fila.Cells("ColImporte").Value.ToString))
            filaTemp.Add(Decimal.Parse(fila.Cells("ColImp").Value.ToString))
            filaTemp.Add(Decimal.Parse(fila.Cells("ColRet").Value.ToString))
            filaTemp.Add(Decimal.Parse(fila.Cells("ColSubtotalDet").Value.ToString))
            filaTemp.Add(CStr(fila.Cells("Col_Apl_Imp").Value.ToString))
            filaTemp.Add(CStr(fila.Cells("Col_Apl_Ret").Value.ToString))
            tabla.Rows.Add(filaTemp.ToArray)
        Next
            ' The dictionary carries the procedure name under "nameProcedure" and passes tabla as
            ' the @Tabla parameter to GetConsultaSP.
            Dim dict As New Dictionary(Of String, Object) From {
                {"nameProcedure", "dbo.Exporta_DetalleOC_Nomina"},
                {"@Tabla", tabla}
            }
            Dim dt As DataTable = _claseGenericaExcel.GetConsultaSP(dict)
            If dt.Rows.Count > 0 Then
                ' DataSource is cleared before Rows.Clear because a data-bound DataGridView does
                ' not allow its rows to be cleared directly.
                dgv_Exportar.DataSource = Nothing
                dgv_Exportar.Rows.Clear()
                dgv_Exportar.DataSource = dt
                _claseGenericaExcel.ExportarGridAExcelConFormaTabla(dgv_Exportar)
            Else
                dgv_Exportar.DataSource = Nothing
                dgv_Exportar.Rows.Clear()
                MsgBox("Sin datos a exportar.")
            End If
        Catch ex As Exception
            dgv_Exportar.DataSource = Nothing
            dgv_Exportar.Rows.Clear()
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
End Class
