''' <summary>
''' Lets the user pick an accounting account from a grid filled by a SQL Server query, and passes
''' the choice back through the shared NumCuentaContable and NomConceptoDetalle variables.
''' RellenaGrid builds the query from the filter, order-type and department text boxes plus the
''' global company id and Glb_Ctactb_Gastos. It runs on load, on Refrescar, and when a non-empty
''' filter loses focus. Clicking or entering a grid cell records that row's account and name;
''' Aceptar, a double click or Enter then close the form with that choice kept, while Cancelar
''' clears the account before closing.
''' </summary>
Public Class FrmSelCtaCtbConceptos

    Private Sub frmSelProveedor_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clearing the filter and rows means a later Load of the same instance starts empty before
        ' RellenaGrid refills the grid.
        txtFiltro.Text = ""
        Grid.Rows.Clear()
    End Sub

    Private Sub frmSelCuentaContable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(Me.cmdRefrescar)
        FormateaGrid()
        txtFiltro.Focus()
        RellenaGrid()
    End Sub

    Private Sub frmSelProveedor_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        ' The grid takes the height left below FrameOpciones, minus 40 pixels; any error raised by
        ' this assignment is ignored.
        Grid.Height = Me.Height - FrameOpciones.Height - 40
    End Sub

    Private Sub FormateaGrid()
        Grid.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L0

        Dim Sql As String = ""

        Sql = Sql & " Select a.clave, c.id_cuentactb,  "
        ' With Glb_Ctactb_Gastos set, the name shown comes from the same company's account whose
        ' id is this id minus its last 7 characters; a 12-character id, for example, takes the
        ' name of the account whose id is its first 5 characters.
        If Len(Trim(Glb_Ctactb_Gastos)) > 0 Then
            Sql = Sql & " ( SELECT x.Nombre " & _
                        " From cuentasctb x "
            Sql = Sql & " where x.id_empresa=c.id_empresa and x.id_cuentactb =LEFT(C.id_cuentactb,len(C.id_cuentactb)-7 ) )"
            Sql = Sql & " as Nombre "
        Else
            Sql = Sql & " c.Nombre "
        End If
        Sql = Sql & " From CuentasCtb C   "
        ' Each account joins every afcontable row whose cuenta is a prefix of its id, and the
        ' conditions appended before the Where below belong to this ON clause.
        Sql = Sql & " Inner Join afcontable A on  left(id_cuentactb,LEN(TRIM(a.cuenta)) )= a.cuenta and A.Id_Empresa=C.Id_Empresa  "
        If Len(Trim(txtTipoPedido.Text)) > 0 Then
            Sql = Sql & " and a.afcontable = @TipoPedido "
            If txtTipoPedido.Text = "ACT. FIJOS" Then
                ' For ACT. FIJOS, ids whose 6th and 7th characters are '99' are dropped.
                Sql = Sql + " AND (SUBSTRING(C.id_cuentactb, 6, 2) <> '99') "
            End If
        Else
            Sql = Sql & " and a.afcontable ='SININVENT' "
        End If
        If txtTipoPedido.Text <> "COM_BANC" Then
            ' For every type except COM_BANC, ids beginning 6101.01, 6101.02 or 6101.03 are left
            ' out.
            Sql = Sql & " AND id_cuentactb NOT LIKE ('6101.0[1-3]%') "
        End If

        ' An empty department key gives '%%', which matches any non-null clave.
        Sql = Sql & " AND a.CLAVE LIKE '%' + @ClaveDepto + '%'"
        Sql = Sql & " Where C.Id_Empresa=  @IdEmpresa"
        Sql = Sql & " and afectable='SI' "
        If Len(Trim(Glb_Ctactb_Gastos)) > 0 Then
            Sql = Sql & " and A.clave4='SI'"
            Sql = Sql & " and C.id_cuentactb Like (@CtactbGastos + '%') "
        Else
            Sql = Sql & " and A.clave4='NO'"
        End If
        ' An empty filter likewise matches every name and id; names match only as a prefix, while
        ' ids match anywhere.
        Sql = Sql & " and (C.Nombre Like (@Filtro + '%') Or   "
        Sql = Sql & " C.id_cuentactb Like ('%' + @Filtro + '%')) "
        Sql = Sql + " Order By c.id_cuentactb Asc     "

        Grid.Rows.Clear()
        Dim Conteo As Integer = 0
        Dim Lector As SqlClient.SqlDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()

        ' The bar is set to fixed steps (50, 80, then 100) and does not track the number of rows
        ' read.
        Barra.Maximum = 100
        Barra.Value = 50
        With New SqlClient.SqlCommand(Sql, Glb_cnnServer)
            .Parameters.AddWithValue("@TipoPedido", Trim(txtTipoPedido.Text))
            .Parameters.AddWithValue("@ClaveDepto", Trim(txtClaveDepto.Text))
            .Parameters.AddWithValue("@IdEmpresa", Trim(Glb_Id_Empresa))
            .Parameters.AddWithValue("@CtactbGastos", Trim(Glb_Ctactb_Gastos))
            .Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
            Lector = .ExecuteReader
            With Lector
                If .HasRows Then
                    Do While .Read
                        Grid.Rows.Add(New Object() {
                                        Trim(!clave),
                                        Trim(!id_CuentaCtb),
                                        Trim(!Nombre)})
                        Conteo += 1
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                        Barra.Value = 80
                    Loop
                End If
                Me.Cursor = Cursors.Default
                Barra.Value = Barra.Maximum
                Me.Text = My.Application.Info.ProductName & _
                          " (" & Conteo & ") Cuentas Contables Encontradas"
                .Close()
            End With
        End With
        Grid.Focus()
        Exit Sub
L0:
        ' After any error the reader is closed if it is still open and the cursor is restored
        ' before the message appears; the bar keeps its last value.
        If Lector IsNot Nothing AndAlso Not Lector.IsClosed Then Lector.Close()
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        If Grid.Rows.Count >= 1 Then
            ' The row is read from CurrentCell rather than e.RowIndex, so it is the row that holds
            ' focus.
            NumCuentaContable = (Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCuenta").Value.ToString))
            NomConceptoDetalle = (Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombreCuenta").Value.ToString))

            Me.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCuenta").Value.ToString) + " - " + Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombreCuenta").Value.ToString)
        Else
            NumCuentaContable = ""
            NomConceptoDetalle = ""
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Len of Nothing is 0, so an unset account becomes an empty string, while any earlier
        ' selection is kept as the result.
        If Len(NumCuentaContable) = 0 Then
            NumCuentaContable = ""
        End If
        Close()
    End Sub

    Private Sub Grid_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Mono entra a la primera celda de un renglon que Rows.Add aun no llena: se espera a que tenga valores
        If Grid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then Exit Sub
        ' Moving into a row with the keyboard records it just as a click does.
        Grid_CellContentClick(sender, e)
    End Sub

    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        If e.KeyCode = Keys.Enter And Grid.Focused Then
            ' Enter accepts the current row in the same way as Aceptar.
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        NumCuentaContable = ""
        Reset()
        Close()
    End Sub

    Private Sub txtFiltro_LostFocus(sender As Object, e As EventArgs) Handles txtFiltro.LostFocus
        ' A blank filter does not trigger a reload when the user leaves the box.
        If Trim(txtFiltro.Text) <> "" Then
            RellenaGrid()
        End If
    End Sub
End Class
