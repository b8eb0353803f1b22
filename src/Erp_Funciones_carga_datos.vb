Imports System.Data.SqlClient
Module Erp_Funciones_carga_datos

    Public Sub Rellenar_lista_empresas(ByVal Combo As ComboBox,
                                           ByVal Todas As Boolean)
        ' Any error is shown in a message box and not raised again, so the caller cannot tell a
        ' failed load from an empty list.
        On Error GoTo L0

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Sql = ""
        ' Only active companies that belong to the current user's group are listed.
        Sql = "SELECT ID,ID_EMPRESA FROM Gob_Empresas WHERE " & _
            " id_empresa IN (SELECT Elemento FROM gob_gruposdet " & _
            "WHERE Grupo=@Grupo AND Tipo='EMPRESA') " & _
            " AND ESTATUS='ACTIVO'"

        Sql = Sql & " ORDER BY ID "

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        ' Concatenating "" turns a Nothing group into an empty string, so the parameter always has
        ' a value.
        Cmd.Parameters.AddWithValue("@Grupo", Glb_GrupoUsuario & "")
        Dim da As SqlDataAdapter = New SqlDataAdapter(Cmd)

        Dim ds As DataSet = New DataSet()

        ' The adapter opens Glb_cnnServer itself if it is closed and restores that state
        ' afterwards. This is why this method, unlike the reader-based ones below, does not need
        ' the connection to be open beforehand.
        da.Fill(ds)
        If Todas = True Then
            ds.Tables(0).Rows.Add({0, "TODOS"})
        End If

        Combo.DataSource = ds.Tables(0)
        ' The list shows the second column (ID_EMPRESA) and returns the first (ID) as the value.
        ' An unset Caption falls back to the column name.
        Combo.DisplayMember = ds.Tables(0).Columns(1).Caption.ToString()
        Combo.ValueMember = ds.Tables(0).Columns(0).Caption.ToString.Trim

        Cmd = Nothing
        If Todas = True Then
            ' This must run after DataSource is bound, otherwise there is no row with value 0 to
            ' select.
            Combo.SelectedValue = 0
        End If

        Exit Sub
L0:
        Cmd = Nothing
        ds.Clear()
        MsgBox(Err.Description, vbOKOnly, "Error ( CargaEmpresas )")
    End Sub


    Public Sub Rellenar_lista_divisiones_gastos(ByVal Combo As ComboBox,
                                                ByVal VarId_Empresa As String,
                                                ByVal VarId_Sucursal As String,
                                                ByVal VarTipoPedidos As String,
                                                ByVal Todos As Boolean,
                                                ByVal Seleccionar As Boolean)
        On Error GoTo L4

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader
        Dim Params As New List(Of SqlParameter)

        Sql = " Select Distinct division_gasto "
        Sql = Sql + " From divisiones_gastos  "
        ' This condition is always true for real companies and keeps WHERE fixed, so every
        ' optional filter below can begin with And.
        Sql = Sql + " Where id_empresa <> ''  "
        If Trim(VarId_Empresa) <> "" And Trim(VarId_Empresa) <> "TODOS" And Trim(VarId_Empresa) <> "TODAS" Then
            Sql = Sql + " And id_empresa      = @id_empresa  "
            Params.Add(New SqlParameter("@id_empresa", Trim(VarId_Empresa)))
        End If
        If Trim(VarId_Sucursal) <> "" And Trim(VarId_Sucursal) <> "TODOS" And Trim(VarId_Sucursal) <> "TODAS" Then
            Sql = Sql + " And id_sucursal     = @id_sucursal "
            Params.Add(New SqlParameter("@id_sucursal", Trim(VarId_Sucursal)))
        End If
        Sql = Sql + " And estatus = 'ACTIVO'  "

        If Trim(VarTipoPedidos) <> "" Then
            ' Matching ignores case. Any order type other than these four adds no condition and
            ' lists divisions of every type.
            Select Case Trim(UCase(VarTipoPedidos))
                Case "RESURTIDO"
                    Sql = Sql + " And resurtido   = 'SI' "
                Case "REQUISICION"
                    Sql = Sql + " And requisicion = 'SI' "
                Case "GASTOS"
                    Sql = Sql + " And gastos      = 'SI' "
                Case "CONTROL"
                    Sql = Sql + " And control     = 'SI' "
            End Select
        End If

        Sql = Sql + " And glb_usuario_hosting = @glb_usuario_hosting  "
        ' The hosting-account filter is always applied, even when every other filter is skipped.
        Params.Add(New SqlParameter("@glb_usuario_hosting", Trim(glb_usuario_hosting)))
        Sql = Sql + " Order by division_gasto "

        Combo.Items.Clear()
        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If

        ' ExecuteReader needs Glb_cnnServer to be open already. Unlike the adapter above, it does
        ' not open the connection on its own.
        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddRange(Params.ToArray())
        ' A reader left open blocks other commands on the shared connection unless it allows
        ' multiple active result sets, so Dr is closed before leaving.
        Dr = Cmd.ExecuteReader

        If Dr.HasRows = True Then
            Do While Dr.Read

                ' Trim converts the value to String. A NULL division_gasto cannot be converted, so
                ' control jumps to L4 and the list is left holding only the rows read so far.
                Combo.Items.Add(Trim(Dr.Item("division_gasto")))
            Loop
        End If

        If Seleccionar = True Then
            If Combo.Items.Count >= 1 Then
                Combo.SelectedIndex = 0
            End If
        End If

        Dr.Close()
        Cmd.Dispose()

        Exit Sub
L4:
        If Dr IsNot Nothing Then Dr.Close()
        Cmd.Dispose()
        MsgBox(Err.Description, vbCritical, "Error ( pubRellenarDivisiones_Gastos )")
    End Sub


    Public Sub Rellenar_lista_departamentos_gastos(ByVal Combo As ComboBox,
                                                   ByVal Varid_empresa As String,
                                                   ByVal Varid_sucursal As String,
                                                   ByVal Vardivision_gasto As String,
                                                   ByVal Vardepartamento_gasto As String,
                                                   ByVal Vartipo_pedidos_limite As String,
                                                   ByVal Todos As Boolean)
        On Error GoTo L0

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader
        Dim Params As New List(Of SqlParameter)

        ' DISTINCT keeps each department name once even when several rows match. This can happen
        ' when the branch or division filters are skipped.
        Sql = " Select  distinct dg. departamento_gasto "
        Sql = Sql + " From   departamentos_gastos dg         "
        Sql = Sql + " Where  dg.id_empresa <> ''             "
        If Trim(Varid_empresa) <> "" And Trim(Varid_empresa) <> "TODOS" And Trim(Varid_empresa) <> "TODAS" Then
            Sql = Sql + " And dg.id_empresa        = @id_empresa       "
            Params.Add(New SqlParameter("@id_empresa", Trim(Varid_empresa)))
        End If
        If Trim(Varid_sucursal) <> "" And Trim(Varid_sucursal) <> "TODOS" And Trim(Varid_sucursal) <> "TODAS" Then
            Sql = Sql + " And dg.id_sucursal       = @id_sucursal      "
            Params.Add(New SqlParameter("@id_sucursal", Trim(Varid_sucursal)))
        End If
        ' This compares against the division name as text, the same form that
        ' Rellenar_lista_divisiones_gastos puts into its list.
        If Trim(Vardivision_gasto) <> "" And Trim(Vardivision_gasto) <> "TODOS" And Trim(Vardivision_gasto) <> "TODAS" Then
            Sql = Sql + " And dg.division_gasto    = @division_gasto    "
            Params.Add(New SqlParameter("@division_gasto", Trim(Vardivision_gasto)))
        End If
        If Trim(Vartipo_pedidos_limite) <> "" And Trim(Vartipo_pedidos_limite) <> "TODOS" And Trim(Vartipo_pedidos_limite) <> "TODAS" Then
            ' The order type becomes a column name. It is trimmed, lower-cased and has "]" doubled
            ' so it stays inside the brackets. For example " Gastos " gives [gastos]. The value
            ' must name a flag column of departamentos_gastos.
            Sql = Sql + " And dg.[" & Replace(LCase(Trim(Vartipo_pedidos_limite)), "]", "]]") & "] = 'SI'        "
        End If
        Sql = Sql + " And   dg.estatus = 'ACTIVO'        "
        Sql = Sql + " And   dg.glb_usuario_hosting = @glb_usuario_hosting "
        Params.Add(New SqlParameter("@glb_usuario_hosting", Trim(glb_usuario_hosting)))
        Sql = Sql + " Order By dg.departamento_gasto     "

        Combo.Items.Clear()
        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddRange(Params.ToArray())
        Dr = Cmd.ExecuteReader

        If Dr.HasRows = True Then
            Do While Dr.Read

                Combo.Items.Add(Trim(Dr.Item("departamento_gasto")))
            Loop
        End If

        Dr.Close()
        Cmd.Dispose()

        If Trim(Vardepartamento_gasto) <> "" Then
            ' A default that is not in the list still shows as typed text.
            Combo.Text = Trim(Vardepartamento_gasto)
        Else
            ' Clearing Text here is what lets the next step pick the first item.
            Combo.Text = ""
        End If

        ' And evaluates both sides. With no items, nothing is selected. With a non-blank default,
        ' the typed text is kept even when it matches no item.
        If Combo.Items.Count >= 1 And Trim(Combo.Text) = "" Then
            Combo.SelectedIndex = 0
        End If

        Exit Sub
L0:
        If Dr IsNot Nothing Then Dr.Close()
        Cmd.Dispose()
        MsgBox(Err.Description, vbCritical, "Error ( PubRellenarCmbDepartamentos_Gastos )")
    End Sub


    ''' <summary>
    ''' Follows the department pattern, adding the department name as a filter. There is no
    ''' DISTINCT, so a family name found in several matching rows, such as one per branch when no
    ''' branch is given, appears once for each row.
    ''' </summary>
    Public Sub Rellenar_lista_familias_gastos(ByVal Combo As ComboBox,
                                              ByVal VarId_Empresa As String,
                                              ByVal VarId_Sucursal As String,
                                              ByVal VarDivision_Gasto As String,
                                              ByVal VarDepartamento_Gasto As String,
                                              ByVal VarFamilia_Gasto As String,
                                              ByVal VarTipoPedidos As String,
                                              ByVal Todos As Boolean)
        On Error GoTo L0

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader
        Dim Params As New List(Of SqlParameter)

        Sql = " Select familia_gasto       "
        Sql = Sql + " From  familias_gastos fg  "
        Sql = Sql + " Where fg.id_empresa <> '' "
        If Trim(VarId_Empresa) <> "" And Trim(VarId_Empresa) <> "TODOS" And Trim(VarId_Empresa) <> "TODAS" Then
            Sql = Sql + " And fg.id_empresa     = @id_empresa     "
            Params.Add(New SqlParameter("@id_empresa", Trim(VarId_Empresa)))
        End If
        If Trim(VarId_Sucursal) <> "" And Trim(VarId_Sucursal) <> "TODOS" And Trim(VarId_Sucursal) <> "TODAS" Then
            Sql = Sql + " And fg.id_sucursal    = @id_sucursal    "
            Params.Add(New SqlParameter("@id_sucursal", Trim(VarId_Sucursal)))
        End If
        ' With the department filter below, this narrows families to the division and department
        ' chosen in the two lists loaded above.
        If Trim(VarDivision_Gasto) <> "" And Trim(VarDivision_Gasto) <> "TODOS" And Trim(VarDivision_Gasto) <> "TODAS" Then
            Sql = Sql + " And fg.division_gasto = @division_gasto  "
            Params.Add(New SqlParameter("@division_gasto", Trim(VarDivision_Gasto)))
        End If
        If Trim(VarDepartamento_Gasto) <> "" And Trim(VarDepartamento_Gasto) <> "TODOS" And Trim(VarDepartamento_Gasto) <> "TODAS" Then
            Sql = Sql + " And fg.departamento_gasto = @departamento_gasto "
            Params.Add(New SqlParameter("@departamento_gasto", Trim(VarDepartamento_Gasto)))
        End If
        If Trim(VarTipoPedidos) <> "" And Trim(VarTipoPedidos) <> "TODOS" And Trim(VarTipoPedidos) <> "TODAS" Then
            ' Unlike departments, the column name is neither lower-cased nor qualified with fg.
            Sql = Sql + " And [" & Replace(Trim(VarTipoPedidos), "]", "]]") & "] = 'SI'"
        End If
        Sql = Sql + " And      fg.estatus = 'ACTIVO'     "
        Sql = Sql + " And      fg.glb_usuario_hosting = @glb_usuario_hosting"
        Params.Add(New SqlParameter("@glb_usuario_hosting", Trim(glb_usuario_hosting)))
        Sql = Sql + " Order By fg.familia_gasto          "

        Combo.Items.Clear()
        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddRange(Params.ToArray())
        Dr = Cmd.ExecuteReader

        If Dr.HasRows = True Then
            Do While Dr.Read

                Combo.Items.Add(Trim(Dr.Item("familia_gasto")))
            Loop
        End If

        Dr.Close()
        Cmd.Dispose()

        ' Applies the same default-and-select rule as the departments: a given family name is
        ' shown as text, and a blank one lets index 0 be selected.
        If Trim(VarFamilia_Gasto) <> "" Then
            Combo.Text = Trim(VarFamilia_Gasto)
        Else
            Combo.Text = ""
        End If

        If Combo.Items.Count >= 1 And Trim(Combo.Text) = "" Then
            Combo.SelectedIndex = 0
        End If

        Exit Sub
L0:
        If Dr IsNot Nothing Then Dr.Close()
        Cmd.Dispose()
        MsgBox(Err.Description, vbCritical, "Error ( PubRellenarCmbFamilias_Gastos )")
    End Sub


    ''' <summary>
    ''' Lists one column of active rows from usuarios_nombres, chosen by Campo_Id_a_Regresar. Unlike
    ''' the other lists, there is no hosting-account or company filter.
    ''' </summary>
    Public Sub Rellenar_lista_usuarios_nombres(ByVal Combo As ComboBox,
                                               ByVal Todos As Boolean,
                                               Optional ByVal Campo_Id_a_Regresar As String = "")
        On Error GoTo L0

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader

        Sql = ""

        ' A blank or all-space column name falls back to id_usuario.
        If Campo_Id_a_Regresar.Trim.Length <= 0 Then
            Campo_Id_a_Regresar = "id_usuario"
        End If


        ' The column name is bracketed with "]" doubled because it cannot be passed as a
        ' parameter. Dr.Item below reads it by the trimmed name without brackets.
        Sql = Sql + " Select [" & Replace(Trim(Campo_Id_a_Regresar), "]", "]]") & "]   "
        Sql = Sql + " From   usuarios_nombres   "
        Sql = Sql + " Where  estatus = 'ACTIVO' "
        ' The rows are sorted by the same column they list, so the order follows that column's
        ' type. For example, numbers sort numerically, not as text.
        Sql = Sql + " Order  by [" & Replace(Trim(Campo_Id_a_Regresar), "]", "]]") & "]"

        Combo.Items.Clear()

        ' The query takes no parameters. The only caller input is the column name, which is
        ' already spliced in above.
        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)

        Dr = Cmd.ExecuteReader

        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If

        If Dr.HasRows = True Then
            Do While Dr.Read
                ' Values are added untrimmed and keep their database type, unlike the other lists.
                Combo.Items.Add(Dr.Item(Trim(Campo_Id_a_Regresar)))
            Loop
        End If

        Dr.Close()
        Cmd.Dispose()

        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error ( CargaUsuarios )")
    End Sub

    Public Sub Rellenar_lista_centroscosto(ByVal Combo As ComboBox,
                                           ByVal VarId_Empresa As String,
                                           ByVal VarId_SucursalGastos As String,
                                           ByVal VarTipo As String,
                                           ByVal Todos As Boolean,
                                           ByVal CuentasValidas As String,
                                           ByVal VarCentroCostoDefault As String)
        On Error GoTo L0

        Dim Sql As String
        Dim Params As New List(Of SqlParameter)

        ' With "SI", only cost centres whose cuenta1 is an affectable accounting account of the
        ' same company and hosting account are listed.
        If Trim(CuentasValidas) = "SI" Then
            Sql = ""
            Sql = Sql + " Select id_ccosto  "
            ' The comma join with its conditions in WHERE acts as an inner join. A cost centre
            ' whose cuenta1 has no matching account row for the same company and hosting account
            ' is dropped.
            Sql = Sql + " From centroscosto cc, cuentasctb c     "
            Sql = Sql + " Where cc.id_empresa = c.id_empresa     "
            Sql = Sql + " And cc.cuenta1		 = c.id_cuentactb   "
            Sql = Sql + " And cc.glb_usuario_hosting = c.glb_usuario_hosting "
            Sql = Sql + " And cc.id_empresa	 = @id_empresa "
            Params.Add(New SqlParameter("@id_empresa", Trim(VarId_Empresa)))
            If Trim(VarId_SucursalGastos) <> "" And Trim(VarId_SucursalGastos) <> "TODOS" And Trim(VarId_SucursalGastos) <> "TODAS" Then
                Sql = Sql + " And cc.id_sucursal  = @id_sucursal"
                Params.Add(New SqlParameter("@id_sucursal", Trim(VarId_SucursalGastos)))
            End If
            If Trim(VarTipo) <> "" And Trim(VarTipo) <> "TODOS" And Trim(VarTipo) <> "TODAS" Then
                Sql = Sql + " And cc.tipo_costo   = @tipo_costo   "
                Params.Add(New SqlParameter("@tipo_costo", Trim(VarTipo)))
            End If
            ' This condition rests on the join above: afectable is read from the matched
            ' accounting account, not from the cost centre.
            Sql = Sql + " And c.afectable	 = 'SI'         "
            Sql = Sql + " And cc.estatus      = 'ACTIVO'     "
            Sql = Sql + " And cc.glb_usuario_hosting = @glb_usuario_hosting"
            Params.Add(New SqlParameter("@glb_usuario_hosting", Trim(glb_usuario_hosting)))
            Sql = Sql + " Order By cc.id_ccosto              "
        Else
            Sql = ""
            Sql = Sql + " Select id_ccosto           "
            Sql = Sql + " From   centroscosto cc     "
            ' Besides giving every later filter an And to start with, this drops cost centres with
            ' a blank id. Rows with a NULL id also fail the test and are dropped.
            Sql = Sql + " Where  cc.id_ccosto <> ''  "
            Sql = Sql + " And    cc.id_empresa    = @id_empresa"
            Params.Add(New SqlParameter("@id_empresa", Trim(VarId_Empresa)))
            If Trim(VarId_SucursalGastos) <> "" And Trim(VarId_SucursalGastos) <> "TODOS" And Trim(VarId_SucursalGastos) <> "TODAS" Then
                Sql = Sql + " And cc.id_sucursal  = @id_sucursal"
                Params.Add(New SqlParameter("@id_sucursal", Trim(VarId_SucursalGastos)))
            End If
            If Trim(VarTipo) <> "" And Trim(VarTipo) <> "TODOS" And Trim(VarTipo) <> "TODAS" Then
                Sql = Sql + " And cc.tipo_costo   = @tipo_costo   "
                Params.Add(New SqlParameter("@tipo_costo", Trim(VarTipo)))
            End If
            Sql = Sql + " And cc.estatus = 'ACTIVO' "
            Sql = Sql + " And cc.glb_usuario_hosting = @glb_usuario_hosting"
            Params.Add(New SqlParameter("@glb_usuario_hosting", Trim(glb_usuario_hosting)))
            Sql = Sql + " Order By cc.id_ccosto        "
        End If

        ' The command and reader are declared here, inside the error-handled body. The handler at
        ' L0 still sees them because VB scopes them to the whole procedure.
        Dim Cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddRange(Params.ToArray())
        Dim Dr As SqlClient.SqlDataReader = Cmd.ExecuteReader()

        ' The list is cleared only after the reader has opened. A failed query jumps to L0 before
        ' this point and leaves the previous items in place.
        Combo.Items.Clear()
        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If

        If Dr.HasRows = True Then
            Do While Dr.Read
                Combo.Items.Add(Trim(Dr.Item("id_ccosto")))
            Loop
        End If
        ' Text is set even if the default is not in the list. A blank default leaves nothing
        ' selected.
        Combo.Text = Trim(VarCentroCostoDefault)

        Dr.Close()
        Cmd.Dispose()

        Exit Sub
L0:
        If Dr IsNot Nothing Then Dr.Close()
        Cmd.Dispose()
        MsgBox(Err.Description, vbCritical, "Error al carga los centros de costos")
    End Sub


    ''' <summary>
    ''' Combo is late bound: any object with Items.Clear and Items.Add works, and a missing member
    ''' only fails at run time.
    ''' </summary>
    Public Sub Rellenar_lista_responsables(ByVal Combo As Object,
                                           ByVal VarTipo As String)
        On Error GoTo L0

        Dim Sql As String
        Sql = ""
        Sql = Sql + " Select     "
        Sql = Sql + " r.nombre   "
        Sql = Sql + " From responsables r        "
        Sql = Sql + " Where estatus = 'ACTIVO'   "

        ' Any other VarTipo, including blank, lists the persons who can request.
        If Trim(VarTipo) = "AUTORIZA" Then
            Sql = Sql + " And r.autoriza = 'SI'  "
        Else
            Sql = Sql + " And r.solicita = 'SI'  "
        End If
        Sql = Sql + " And glb_usuario_hosting = @glb_usuario_hosting"
        Sql = Sql + " Order By r.nombre          "

        Dim Cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
        Dim Dr As SqlClient.SqlDataReader = Cmd.ExecuteReader()

        ' Cleared only after the query has run, so a failed query keeps the names that were shown
        ' before.
        Combo.Items.Clear()
        If Dr.HasRows = True Then
            Do While Dr.Read
                ' As with the other lists, a NULL nombre cannot be converted by Trim. Control then
                ' jumps to L0 with only part of the names loaded.
                Combo.Items.Add(Trim(Dr.Item("nombre")))
            Loop
        End If

        Dr.Close()
        Cmd.Dispose()

        Exit Sub
L0:
        If Dr IsNot Nothing Then Dr.Close()
        If Cmd IsNot Nothing Then Cmd.Dispose()
        MsgBox(Err.Description, vbCritical, "Error al cargar los departamentos de la nomina")
    End Sub

End Module
