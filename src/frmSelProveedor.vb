''' <summary>
''' Lets the user search the Proveedores table of the current company (Glb_Id_Empresa) by type, free
''' text and status, and pick one row. RellenaGrid builds a parameterized query on Glb_cnnServer and
''' fills the grid when Enter is pressed in the filter box or Refrescar is clicked. Entering or
''' clicking a cell copies that row's code, status, RFC and three account fields into the shared
''' Glb_ variables. Accepting by button, double-click or Enter closes the form and leaves those
''' globals for the caller to read.
''' </summary>
Public Class frmSelProveedor
    Private Sub FormateaGrid()

        On Error GoTo L0

        Grid.Columns("ColProveedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColRfc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error ( FormateaGrid )")
    End Sub

    Private Sub frmSelProveedor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the filter, status and rows on close, so the next time the form opens it starts
        ' with no results.
        txtFiltro.Text = ""
        cmbEstatus.Text = "TODOS"
        Grid.Rows.Clear()
    End Sub

    Private Sub frmSelProveedor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FormateaGrid()

        ' A type that is already chosen is kept; PROVEEDOR is only the default when the combo is
        ' empty.
        If Len(Trim(CboTipo.Text)) <= 0 Then
            CboTipo.Text = "PROVEEDOR"
        End If

        cmbEstatus.SelectedIndex = 0
        txtFiltro.Focus()

    End Sub

    Private Sub frmSelProveedor_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        ' The grid takes the form height minus the options frame and a 40-pixel margin, e.g. 500 -
        ' 60 - 40 = 400; any error raised while resizing is ignored.
        Grid.Height = Me.Height - FrameOpciones.Height - 40
    End Sub

    Private Sub RellenaGrid()

        Dim Registros As Integer

        On Error GoTo Err_Carga

        Dim Qry As String

        Dim Cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        Qry = ""

        Qry = Qry & " Select Proveedor,Nombre,Tipo,Rfc,Estatus, "
        Qry = Qry & " Email,Coalesce(ctactb1,'') as ctactb1,Coalesce(ctactb2,'') as ctactb2,Coalesce(ctactb_dd,'') as ctactb_dd "
        Qry = Qry & " From Proveedores "
        Qry = Qry & " Where Id_Empresa = @Id_Empresa "
        ' Supplier code 999999 is always excluded from the results.
        Qry = Qry & " And Proveedor <> '999999'"
        Qry = Qry & " And Tipo = @Tipo"

        ' A blank filter adds no text clause. Any other filter matches Nombre or RFC as a
        ' substring; a numeric filter such as "123" also matches Proveedor exactly, while "ABC"
        ' does not.
        If Not Trim(txtFiltro.Text) = "" Then
            Qry = Qry & " And ( Nombre Like '%' + @Filtro + '%'"

            If IsNumeric(Trim(txtFiltro.Text)) Then
                Qry = Qry & " Or Proveedor = @Filtro"
            End If

            Qry = Qry & " Or RFC Like '%' + @Filtro + '%' )"
        End If

        If Not Trim(cmbEstatus.Text) = "TODOS" Then Qry = Qry & " And Estatus = @Estatus "
        Qry = Qry & " Order By Nombre Asc"

        Me.Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()
        Barra.Value = 0

        Cmd = New SqlClient.SqlCommand(Qry, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        Cmd.Parameters.AddWithValue("@Tipo", Trim(CboTipo.Text))
        Cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        Cmd.Parameters.AddWithValue("@Estatus", Trim(cmbEstatus.Text))
        dr = Cmd.ExecuteReader

        If dr.HasRows Then

            Me.Cursor = Cursors.WaitCursor

            Do While dr.Read

                ' Values are added by position, so the grid's columns must stay in this order,
                ' with Email before Estatus, unlike the SELECT list.
                Grid.Rows.Add(Trim(dr("Proveedor")), Trim(dr("Nombre")), Trim(dr("Tipo")), Trim(dr("Rfc")), Trim(dr("Email")), _
                              Trim(dr("Estatus")), Trim(dr("ctactb1")), Trim(dr("ctactb2")), Trim(dr("ctactb_dd")))

                ' Registros counts rows added since the grid was cleared, so it indexes the row
                ' just added; any status other than NORMAL is painted pink.
                If Not Trim(dr("Estatus")) = "NORMAL" Then Grid.Rows(Registros).DefaultCellStyle.BackColor = Color.LightPink

                Registros += 1
                ' Maximum grows before Value, so Value never goes past Maximum.
                Barra.Maximum = Barra.Maximum + 1
                Barra.Value = Barra.Value + 1

            Loop

        End If

        Barra.Value = Barra.Maximum

        Me.Text = "( " & Registros & " ) Proveedores Encontradas"

        Me.Cursor = Cursors.Default
        dr.Close()
        dr = Nothing
        Cmd.Dispose()

        Grid.Focus()

        Exit Sub
Err_Carga:
        ' The reader and command may not exist yet if the error came while building or running the
        ' query, so each is closed only when set.
        If Not dr Is Nothing Then dr.Close()
        dr = Nothing
        If Not Cmd Is Nothing Then Cmd.Dispose()
        MsgBox(Err.Description, vbOKOnly, "Error (RellenaGrid)")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        If Grid.Rows.Count >= 1 Then
            ' Reads from the current cell's row, not from e.RowIndex. The title shows code and
            ' name, taking the name from column index 1, the Nombre position in Rows.Add.
            Glb_Proveedor = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColProveedor").Value.ToString)
            Me.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColProveedor").Value.ToString) & " - " & Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(1).Value.ToString)
            Glb_EstatusProveedor = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString)
            Glb_RfcProveedor = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColRfc").Value.ToString)
            Glb_CtaPro1 = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCta1").Value.ToString)
            Glb_CtaPro2 = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCta2").Value.ToString)
            Glb_CtaPro_dd = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCtactbdd").Value.ToString)
        Else
            ' With an empty grid the selection is reset to code 0 and empty strings.
            Glb_Proveedor = 0
            Glb_EstatusProveedor = ""
            Glb_RfcProveedor = ""
            Glb_CtaPro1 = ""
            Glb_CtaPro2 = ""
            Glb_CtaPro_dd = ""
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' An empty supplier code means nothing was selected, so the other globals are cleared to
        ' match before closing.
        If Len(Glb_Proveedor) = 0 Then
            Glb_Proveedor = 0
            Glb_RfcProveedor = ""
            Glb_EstatusProveedor = ""
            Glb_CtaPro1 = ""
            Glb_CtaPro2 = ""
            Glb_CtaPro_dd = ""
        End If
        Me.Close()
    End Sub

    Private Sub Grid_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        Call cmdAceptar_Click(sender, e)
    End Sub

    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Entering a cell by keyboard or mouse also refreshes the selection globals, so they
        ' always follow the current row.
        ' Mono entra a la primera celda de un renglon que Rows.Add aun no llena: se espera a que tenga valores
        If Grid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then Exit Sub
        Call Grid_CellContentClick(sender, e)
    End Sub

    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        ' Enter accepts the selection only while the grid itself has focus.
        If e.KeyCode = Keys.Enter And Grid.Focused Then Call cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Reset()
        Me.Close()
    End Sub

    Private Sub CboTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTipo.SelectedIndexChanged
        If Len(Trim(CboTipo.Text)) > 0 Then
            ' PROVEEDOR turns the panel green and ACREEDOR yellow; any other text keeps the
            ' previous color.
            If Me.CboTipo.Text = "PROVEEDOR" Then
                Me.FrameOpciones.BackColor = Color.LightGreen
                Me.CboTipo.BackColor = Color.LightGreen
            End If
            If Me.CboTipo.Text = "ACREEDOR" Then
                Me.FrameOpciones.BackColor = Color.LightYellow
                Me.CboTipo.BackColor = Color.LightYellow
            End If
        End If
    End Sub

    Private Sub txtFiltro_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltro.KeyPress
        ' Chr(13) is the Enter key, which runs the search without the Refrescar button.
        If e.KeyChar = Chr(13) Then
            Call RellenaGrid()
        End If
    End Sub

End Class
