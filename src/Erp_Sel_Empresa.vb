' Lets the user pick a company: it queries the empresas table, fills the grid, and hands the
' chosen row's id, RFC and status to the rest of the program through the NetVariables globals,
' which the caller can read after the form closes. Load clears those globals and resets the
' combos. RellenaGrid runs from the Refrescar button, or from Enter in a non-empty filter box, and
' builds its query with EstableceSql. Entering or clicking a cell copies the current row into the
' globals. Aceptar, a double-click or Enter in the grid closes the form and keeps them; Cancelar
' clears the id before closing.
Imports System.Data.SqlClient

Public Class Erp_Sel_Empresa

    Private Sub FormateaGrid()

        ' A bad column name or other error shows a message box instead of propagating to Load.
        On Error GoTo L0
        Grid.Columns.Item("ColClave").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColRFC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error ( FormateaGrid )")

    End Sub

    Private Sub Erp_Sel_Empresa_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing the filter, status and rows on close means the next Load finds an empty filter
        ' and focuses it instead of searching.
        TxtFiltro.Text = ""
        CmbEstatusConsulta.Text = "TODOS"
        Grid.Rows.Clear()
    End Sub

    Private Sub Erp_Sel_Empresa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.DoubleBuffered = True

        Call FormateaGrid()

        NetVariables.Glb_Id_Empresa = ""
        NetVariables.Glb_Rfc_Empresa = ""
        NetVariables.Glb_Estatus_Empresa = ""

        CboTipoPersonaConsulta.SelectedIndex = 0
        CmbEstatusConsulta.SelectedIndex = 0

        ' Load only searches when the filter already holds text.
        If Trim(TxtFiltro.Text) <> "" Then
            Call RellenaGrid()
        Else
            TxtFiltro.Focus()
        End If

    End Sub

    Private Sub Erp_Sel_Empresa_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
        ' Keeps the grid filling the client area above the bottom panel; any error from the
        ' assignment is ignored.
        Grid.Height = Me.ClientSize.Height - Panel_Inferior.Height
    End Sub
    Private Function EstableceSql() As String
        Dim Sql As String = ""

        Sql = Sql + " Select        "
        Sql = Sql + " e.id_empresa,   "         'id_empresa,   
        Sql = Sql + " e.empresa,      "         'empresa,      
        Sql = Sql + " e.clave,        "         'clave,        
        Sql = Sql + " e.direccion,    "         'direccion,    
        Sql = Sql + " e.colonia,      "         'colonia,      
        Sql = Sql + " e.ciudad,       "         'ciudad,       
        Sql = Sql + " e.estado,       "         'estado,       
        Sql = Sql + " e.pais,         "         'pais,         
        Sql = Sql + " e.c_codigopostal,  "   'codigopostal, 
        Sql = Sql + " e.tel_oficina1,    "   'tel_oficina1, 
        Sql = Sql + " e.tel_oficina2,    "   'tel_oficina2, 
        Sql = Sql + " e.tipo_persona,    "   'tipo_persona, 
        Sql = Sql + " e.observaciones,   "   'observaciones,
        Sql = Sql + " e.rfc,             "   'rfc,          
        Sql = Sql + " e.slogan_empresa,  "   'slogan_empresa,
        Sql = Sql + " e.c_regimenfiscal, "   'c_regimenfiscal,
        Sql = Sql + " e.regimenfiscal,   "   'regimenfiscal,
        Sql = Sql + " e.estatus,         "   'estatus,      
        Sql = Sql + " e.fum,             "   'fum,          
        Sql = Sql + " e.id_usuario       "   'id_usuario    
        Sql = Sql + " From empresas e    "

        ' Rows whose id_empresa is an empty string never appear.
        Sql = Sql + " Where e.id_empresa <> ''        "

        ' Every search is limited to the current hosting user, whatever the other filters say.
        Sql = Sql + " And   e.glb_usuario_hosting = @glb_usuario_hosting  "

        ' The filter is a substring match on name, RFC or id, because RellenaGrid wraps it in %:
        ' "ABC" becomes "%ABC%".
        If Len(Trim(TxtFiltro.Text)) >= 1 Then
            Sql = Sql + " And ( e.empresa Like @filtro        "
            Sql = Sql + "  Or e.rfc Like @filtro              "
            Sql = Sql + "  Or e.id_empresa Like @filtro)      "
        End If

        If Trim(CmbEstatusConsulta.Text) <> "" And Trim(CmbEstatusConsulta.Text) <> "TODOS" And Trim(CmbEstatusConsulta.Text) <> "TODAS" Then
            Sql = Sql + " And e.estatus = @estatus"
        End If

        If Trim(CboTipoPersonaConsulta.Text) <> "" And Trim(CboTipoPersonaConsulta.Text) <> "TODOS" And Trim(CboTipoPersonaConsulta.Text) <> "TODAS" Then
            Sql = Sql + " And e.tipo_persona = @tipo_persona"
        End If

        Sql = Sql + " Order By e.id_empresa Asc   "

        EstableceSql = Sql

    End Function

    Private Sub RellenaGrid()

        Dim Sql As String

        On Error GoTo L0
        Sql = EstableceSql()

        Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()
        Barra.Value = 0
        Erp_funciones_variables_globales.glb_contador = 0

        ' All four parameters are always added, even those the built SQL does not reference.
        Dim Cmd As New SqlCommand(Sql, Conexiones.Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(CStr(Erp_funciones_variables_globales.glb_usuario_hosting)))
        Cmd.Parameters.AddWithValue("@filtro", "%" & Trim(TxtFiltro.Text) & "%")
        Cmd.Parameters.AddWithValue("@estatus", Trim(CmbEstatusConsulta.Text))
        Cmd.Parameters.AddWithValue("@tipo_persona", Trim(CboTipoPersonaConsulta.Text))
        Dim dr As SqlDataReader = Cmd.ExecuteReader
        If dr.HasRows = True Then
            Cursor = Cursors.WaitCursor
            While dr.Read
                ' The value order must match the grid's column order: id, RFC, clave, empresa,
                ' telephone, tipo_persona, estatus.
                Grid.Rows.Add(Trim(dr!id_empresa), Trim(dr!rfc), Trim(dr!clave), Trim(dr!empresa), Trim(dr!tel_oficina1), Trim(dr!tipo_persona), Trim(dr!estatus))

                ' Any row whose status is not exactly "ACTIVO" after trimming is shaded pink.
                If Trim(dr!estatus) <> "ACTIVO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If

                Erp_funciones_variables_globales.glb_contador = Erp_funciones_variables_globales.glb_contador + 1
                ' Maximum is raised before Value so the increment never exceeds the range.
                Barra.Maximum = Barra.Maximum + 1
                Barra.Value = Barra.Value + 1

            End While
        End If

        Cursor = Cursors.Default
        ' Sets the bar to full at the end, including when no rows were found.
        Barra.Value = Barra.Maximum

        dr.Close()
        Cmd.Dispose()

        ' With three rows the title reads "( 3 ) Empresas encontrados".
        Text = "( " & Erp_funciones_variables_globales.glb_contador & " ) Empresas encontrados"

        Grid.Focus()

        Exit Sub

L0:
        Cursor = Cursors.Default
        ' Releases the reader and command only if they were created before the error.
        If Not dr Is Nothing Then dr.Close()
        If Not Cmd Is Nothing Then Cmd.Dispose()
        MsgBox(Err.Description, vbCritical, "Error ( RellenaGrid )")

    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        Call RellenaGrid()
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

        ' Uses the grid's current cell rather than e.RowIndex, so the row the keyboard focuses is
        ' the one published.
        If Grid.Rows.Count >= 1 Then
            NetVariables.Glb_Id_Empresa = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Colid_Empresa").Value)
            Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Colid_Empresa").Value) & " - " & Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpresa").Value)
            NetVariables.Glb_Estatus_Empresa = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value)
            NetVariables.Glb_Rfc_Empresa = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColRFC").Value)
        Else
            NetVariables.Glb_Id_Empresa = ""
            NetVariables.Glb_Estatus_Empresa = ""
            NetVariables.Glb_Rfc_Empresa = ""
        End If

    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' With no row chosen, all three globals are emptied so the caller sees no selection.
        If Len(NetVariables.Glb_Id_Empresa) = 0 Then
            NetVariables.Glb_Id_Empresa = ""
            NetVariables.Glb_Rfc_Empresa = ""
            NetVariables.Glb_Estatus_Empresa = ""
        End If
        Me.Close()
    End Sub

    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        CmdAceptar_Click(sender, e)
    End Sub

    Private Sub Grid_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Reusing the click handler makes arrow-key navigation update the globals and the title
        ' too.
        Grid_CellContentClick(sender, e)
    End Sub

    Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs) Handles Grid.KeyDown

        ' Key code 13 is Enter.
        If e.KeyCode = 13 And Grid.Focused = True Then
            CmdAceptar_Click(sender, e)
        End If

    End Sub

    Private Sub CmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Only the id is cleared here; the RFC and status keep whatever the last highlighted row
        ' set.
        NetVariables.Glb_Id_Empresa = ""
        Grid.Rows.Clear()
        Me.Close()
    End Sub

    Private Sub TxtFiltro_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtFiltro.KeyDown
        If e.KeyCode = 13 Then
            ' Enter with a blank filter does nothing; the Refrescar button still lists everything.
            If Trim(TxtFiltro.Text) = "" Then Exit Sub
            Call RellenaGrid()
        End If
    End Sub

End Class
