' Lets the user search the employees of the current company and pick one, leaving its id, name,
' employee ledger account and expense account in the global selection variables. On load the grid
' is formatted, the status and type combos get their defaults and RellenaGrid runs the first
' search. RellenaGrid builds its SQL from the filter controls and fills the grid row by row.
' Clicking or entering a cell copies that row into the globals. Accept, a double-click or Enter
' then closes the form keeping them, while Cancel clears them first.
Imports System.Data.SqlClient
Public Class frmSelEmpleado_ctatctb

    '##################################################################################################################################################################################
    '# Objetivo: Buscar y seleccionar:
    '#           Empleados
    '##################################################################################################################################################################################
    '===========================================================================================================================================================================
    '|| A R R A N Q U E   D E   F O R M A
    '===========================================================================================================================================================================

    Private Sub frmSelProveedor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        txtFiltro.Text = ""
        CboEstatusConsulta.Text = "TODOS"
        Grid.Rows.Clear()
    End Sub


    Private Sub frmSelProveedor_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        FormateaGrid()
        CboEstatusConsulta.SelectedIndex = 2 'Default Todos
        CboTipoConsulta.SelectedIndex = 0 'Default Todos
        RellenaGrid()
    End Sub

    Private Sub frmSelProveedor_SizeChanged(sender As System.Object, e As System.EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
        ' The grid takes the height left under the options frame, minus a 40-pixel margin. Any
        ' error from the assignment is ignored by the line above.
        Grid.Height = Me.Height - FrameOpciones.Height - 40
    End Sub


    '===========================================================================================================================================================================
    '|| R U T I N A S
    '===========================================================================================================================================================================
    Private Sub FormateaGrid()
        ' Columns 0 and 4 receive Id_Empleado and Ctactb_Empleado, following the order of the row
        ' array in RellenaGrid.
        Grid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Runs the employee query against Glb_cnnServer and rebuilds the grid from scratch, updating
    ''' the progress bar and the window title with the row count.
    ''' </summary>
    Private Sub RellenaGrid()
        Dim iRenglon As Integer

        On Error GoTo L0

        Dim Qry As String
        Qry = ""

        Qry = Qry + " SELECT ne.Id_Empleado, r.Id_Empresa,ne.Nombre, "
        Qry = Qry + " G.Descripcion ,ne.ctactb_empleado, "
        ' CtaGastos joins the department's expense account, the literal '.__.' and the employee's
        ' s_Empleado; for example 'A' and 'B' give 'A.__.B'.
        Qry = Qry + " G.ctactbGastos +'.__.' + ne.s_Empleado as CtaGastos,"
        Qry = Qry + " ne.Estatus "
        Qry = Qry + " FROM Nom_Empleados ne "
        Qry = Qry + " Inner Join Nom_Rel_Emp_Emp r On   ne.id_empleado=r.id_empleado  "
        Qry = Qry + " and  r.id_empresa = @IdEmpresa and r.Estatus=1"
        Qry = Qry + " inner join Nom_DeptoGastos G on ne.Cve_DeptoGasto= G.Cve_Depto "
        ' Every optional filter begins with And, so this base Where lets them be added in any
        ' combination.
        Qry = Qry + " Where ne.Id_Empleado <> -1 "

        ''====================== Filtros Adicionales
        If Trim(txtFiltro.Text) <> "" Then Qry = Qry + " And ne.Nombre Like '%' + @Filtro + '%'          "
        If Trim(CboEstatusConsulta.Text) <> "TODOS" Then Qry = Qry + " And ne.Estatus = @Estatus   "
        If Trim(CboTipoConsulta.Text) <> "TODOS" Then Qry = Qry + " And ne.Tipo = @Tipo           "
        If Len(Trim(txtDepto.Text)) > 0 Then Qry = Qry + " And G.Descripcion= @Depto "
        Qry = Qry + " Order By ne.Id_Empleado Asc                                           "

        Grid.Rows.Clear()
        Dim iNumReg As Integer
        Dim cmd As SqlCommand = New SqlCommand(Qry, Glb_cnnServer)
        ' All five parameters are always bound as trimmed strings. Those whose filter was not
        ' added are simply not referenced by the query text.
        cmd.Parameters.AddWithValue("@IdEmpresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        cmd.Parameters.AddWithValue("@Tipo", Trim(CboTipoConsulta.Text))
        cmd.Parameters.AddWithValue("@Depto", Trim(txtDepto.Text))
        Dim dr As SqlDataReader

        Me.Cursor = Cursors.WaitCursor 'Cursor en modo de Espera
        Grid.Rows.Clear()
        Barra.Maximum = 100 'Siempre en 100 para calcular el Avance de la barra
        Barra.Value = 0 'reinicia barra
        ' iNumReg has not been assigned yet, so the title shows 0 until the read finishes.
        Me.Text = My.Application.Info.ProductName + " ( " + CStr(iNumReg) + " Empleados Encontradas )"

        dr = cmd.ExecuteReader
        If dr.HasRows = True Then
            Me.Cursor = Cursors.WaitCursor 'Cursor en modo de Espera
            Barra.Value = 50
            While dr.Read = True
                ' The value order must match the grid's column order: id, department, name,
                ' status, ledger account, expense account.
                Grid.Rows.Add(New Object() {dr.Item("Id_Empleado"),
                Trim(dr.Item("Descripcion")),
                Trim(dr.Item("Nombre")),
                Trim(dr.Item("Estatus")),
                Trim(dr.Item("Ctactb_Empleado")),
                Trim(dr.Item("CtaGastos"))
})
                ' iRenglon is the index of the row just added, which holds because the grid was
                ' cleared and rows are appended from index 0. Any status other than ACTIVO turns
                ' the row pink.
                If Trim(dr.Item("Estatus")) <> "ACTIVO" Then
                    Grid.Rows(iRenglon).DefaultCellStyle.BackColor = Color.LightPink
                End If
                Barra.Value = 80

                iRenglon = iRenglon + 1
            End While
        End If

        Barra.Value = Barra.Maximum 'Termina Barra de Proceso
        iNumReg = iRenglon
        Me.Text = My.Application.Info.ProductName + " ( " + CStr(iNumReg) + " Empleados Encontradas )"
        Me.Cursor = Cursors.Default 'Cursor Normal

        ' Closing the reader frees the shared connection for the next command.
        dr.Close()
        dr = Nothing
        Grid.Focus()
        Exit Sub
L0:
        ' On any error the handler closes the reader and restores the cursor. The bar and title
        ' keep their last values.
        If dr IsNot Nothing Then dr.Close()
        Me.Cursor = Cursors.Default 'Cursor Normal
        dr = Nothing
        MsgBox(Err.Description, 16, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        ' On an empty grid the selection is cleared instead of read.
        If Grid.Rows.Count >= 1 Then
            ' Values are taken by column name from the row of the current cell. The title then
            ' shows "id - name".
            Glb_Id_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Id_Empleado").Value.ToString())
            Glb_Ctactb_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_ctactb_Empleado").Value.ToString())
            Glb_Ctactb_Gastos = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCtbCtaGastos").Value.ToString())
            Glb_Nombre_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Nombre").Value.ToString())
            Me.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Id_Empleado").Value.ToString()) + " - " + Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Nombre").Value.ToString())
        Else
            ResetVar()
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        ' When no row was ever selected, the id is set to 0 and the strings are blanked before
        ' closing.
        If Len(Glb_Id_Empleado) = 0 Then
            Glb_Id_Empleado = 0
            Glb_Ctactb_Empleado = ""
            Glb_Nombre_Empleado = ""
        End If

        Me.Close()
    End Sub

    Private Sub Grid_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        ' A double-click accepts exactly like the Accept button.
        cmdAceptar_Click(sender, e)
    End Sub

    Private Sub Grid_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Mono entra a la primera celda de un renglon que Rows.Add aun no llena: se espera a que tenga valores
        If Grid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then Exit Sub
        ' Entering a cell, including by keyboard, updates the selection just as a click does.
        Grid_CellContentClick(sender, e)
    End Sub

    Private Sub Grid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        ' Enter accepts only while the grid has focus.
        If e.KeyCode = Keys.Enter And Grid.Focused = True Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        ' Cancel leaves the caller with id 0 and empty strings.
        ResetVar()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Public, so it can also be called from outside the form to clear all four selection globals.
    ''' </summary>
    Public Sub ResetVar()
        Glb_Id_Empleado = 0
        Glb_Ctactb_Empleado = ""
        Glb_Nombre_Empleado = ""
        Glb_Ctactb_Gastos = ""

    End Sub

    Private Sub txtFiltro_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFiltro.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the filter box reruns the search. Changes to the other filter controls
            ' apply on Refresh.
            RellenaGrid()
        End If
    End Sub

End Class
