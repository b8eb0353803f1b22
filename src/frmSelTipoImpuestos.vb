' Lets the user pick a tax type from the Tablas rows of table TIPOS_IMPUESTO for the current
' company, optionally narrowed by description text and by type. Loading formats and fills the
' grid, and RellenaGrid rebuilds the query and the rows on Refrescar or on Enter in the filter
' box. Entering or clicking a cell copies that row into the Glb_ tax globals. Accepting closes the
' form and leaves those globals for the caller.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class frmSelTipoImpuestos
#Region "ROUTINAS"
    ''' <summary>
    ''' Runs on every close, including the ones from Aceptar and Cancelar, so the form always opens
    ''' again with an empty filter.
    ''' </summary>
    Private Sub frmSelProveedor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        txtFiltro.Text = ""
        Grid.Rows.Clear()

    End Sub

    Private Sub frmSelProveedor_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormateaGrid()
        CboTipoConsulta.SelectedIndex = 0
        RellenaGrid()
    End Sub

    Private Sub frmSelProveedor_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        ' The grid takes the height left below FrameOpciones, minus a 40-pixel margin, and any
        ' error from the resize is ignored.
        Grid.Height = Me.Height - FrameOpciones.Height - 40
    End Sub

    Private Sub FormateaGrid()
        ' Columns 0 and 3 are the account and value, matching the Rows.Add order in RellenaGrid.
        Grid.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo Error_Rutina
        Dim rs As SqlDataReader
        Dim SQl As String

        SQl = ""
        SQl = SQl + " Select   clave as Ctactb,descripcion Concepto,"
        SQl = SQl + " campo2 Tipo, valor1 as valor    "
        SQl = SQl + " From Tablas "
        SQl = SQl + " Where campo1 =@IdEmpresa and tabla ='TIPOS_IMPUESTO' "
        If Trim(txtFiltro.Text) <> "" Then
            ' The filter is passed as a parameter and wrapped in wildcards inside SQL, so a filter
            ' of "IVA" matches any description containing IVA.
            SQl = SQl + " And descripcion Like '%' + @Filtro + '%'          "
        End If
        ' Each optional condition must be paired with the parameter added below under the same
        ' test, or the command fails on an undeclared parameter.
        If Trim(CboTipoConsulta.Text) <> "TODOS" Then
            SQl = SQl + " And campo2 = @Tipo           "
        End If
        SQl = SQl + " Order By campo1,Descripcion Asc"

        Grid.Rows.Clear()

        Dim Reg As Integer
        Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()
        Barra.Maximum = 100
        Barra.Value = 0
        ' Reg is still 0 here, so the title shows zero records while the query runs.
        Me.Text = My.Application.Info.ProductName & " ( " & Reg & " Registros Encontrados )"

        Dim cmdTmp As New SqlCommand(SQl, Glb_cnnServer)
        cmdTmp.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa & " ")
        If Trim(txtFiltro.Text) <> "" Then
            cmdTmp.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        End If
        If Trim(CboTipoConsulta.Text) <> "TODOS" Then
            cmdTmp.Parameters.AddWithValue("@Tipo", Trim(CboTipoConsulta.Text))
        End If
        rs = cmdTmp.ExecuteReader

        If rs.HasRows = True Then
            Cursor = Cursors.WaitCursor
            ' The bar jumps to fixed steps because the reader gives no total row count.
            Barra.Value = 50
            Do While rs.Read
                ' The values are added in grid column order (account, concept, type, value), with
                ' concept and type trimmed.
                Grid.Rows.Add(rs("Ctactb"), Trim(rs("Concepto")), Trim(rs("Tipo")), rs("valor"))
                Barra.Value = 80
                Reg = Reg + 1
            Loop
        End If
        Barra.Value = Barra.Maximum
        Me.Text = My.Application.Info.ProductName & " ( " & Reg & " Registros Encontrados )"
        Cursor = Cursors.Default

        rs.Close()
        rs = Nothing
        Grid.Focus()
        Exit Sub
' On any error the reader is closed if it was opened and the cursor is restored, and the grid
' keeps the rows already added.
Error_Rutina:
        If rs IsNot Nothing Then rs.Close()
        Cursor = Cursors.Default
        rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        If Grid.Rows.Count >= 1 Then
            
            ' It uses the current cell's row, not e.RowIndex, so the same code works when called
            ' from CellEnter.
            Glb_CtaCtbImpuesto = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_CtaCtb").Value.ToString())
            Glb_ConceptoImpuesto = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Concepto").Value.ToString())
            Glb_TipoImpuesto = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Tipo").Value.ToString())
            Glb_Porc_Impuesto = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Porc_Impuesto").Value

            Me.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_CtaCtb").Value.ToString()) + " - " + Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Concepto").Value.ToString())

        Else
            ' With an empty grid the globals are cleared, so the caller sees no selection.
            Glb_CtaCtbImpuesto = ""
            Glb_TipoImpuesto = ""
            Glb_ConceptoImpuesto = ""
            Glb_Porc_Impuesto = 0
        End If

    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' An empty account means nothing was chosen, and the other globals are cleared to match.
        If Len(Glb_CtaCtbImpuesto) = 0 Then
            Glb_CtaCtbImpuesto = ""
            Glb_TipoImpuesto = ""
            Glb_ConceptoImpuesto = ""
            Glb_Porc_Impuesto = 0
        End If
        Me.Close()
    End Sub

    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub Grid_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Mono entra a la primera celda de un renglon que Rows.Add aun no llena: se espera a que tenga valores
        If Grid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then Exit Sub
        Grid_CellContentClick(sender, e)
    End Sub
#End Region
#Region "TECLAS_ESPECIALES"
    Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs) Handles Grid.KeyDown
        ' Key code 13 is Enter.
        If e.KeyCode = 13 And Grid.Focused = True Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub
#End Region

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Reset()
        Me.Close()
    End Sub


    Private Sub txtFiltro_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFiltro.KeyDown
        ' Enter re-runs the query with the new filter text.
        If e.KeyCode = Keys.Return Then
            RellenaGrid()
        End If
    End Sub
End Class
