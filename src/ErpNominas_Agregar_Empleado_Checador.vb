''' <summary>
''' Relates an employee to a checador number and a key within that checador for the current company,
''' saving one row in nominas_checadores_empleados. The accept handler checks the input, builds an
''' update when a matching row is found or an insert otherwise, runs it with parameters on the
''' shared server connection, and then clears the fields. Employee details come from leaving the
''' employee box or from the search dialog, and both read module-level glb_ values right after
''' calling Traer_datos_nominas_empleado. glb_accion_checadores_empleados decides at load whether
''' the employee can be changed, and on accept whether the form closes.
''' </summary>
Public Class ErpNominas_Agregar_Empleado_Checador
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        Dim Sql As String
        On Error GoTo e0
        ' A zero checador is rejected by closing the whole form without saving, while a blank
        ' employee only returns focus so the user can fix it.
        If Trim(NumChecador.Value) = 0 Then
            MsgBox("El numero de checador no puede ser 0 en ningun caso", MsgBoxStyle.Critical, "Indica el numero del checador")
            Me.Close()
            Exit Sub
        End If
        If Trim(TxtEmpleado.Text) = "" Then
            MsgBox("Debes indicar el numero del empleado que deseas relacionar", MsgBoxStyle.Critical, "Falta el numero del empleado")
            TxtEmpleado.Focus()
            Exit Sub
        End If

        ' The existence filter is built by string concatenation, so quotes in the employee id are
        ' doubled (A'1 becomes 'A''1'); the write itself uses parameters instead. A count of one
        ' or more chooses the update path.
        If ExisteValorTabla("nominas_checadores_empleados", "checador = '" & Trim(NumChecador.Value) & "' And id_empleado = '" & Replace(Trim(TxtEmpleado.Text), "'", "''") & "' And id_empresa = '" & Trim(NetVariables.Glb_Id_Empresa) & "'", Nothing) >= 1 Then
            Sql = ""
            Sql = Sql & " Update "
            Sql = Sql & " nominas_checadores_empleados  "
            Sql = Sql & " Set "
            Sql = Sql & " clave_checador = @clave_checador,"
            Sql = Sql & " glb_nombre_equipo_pc = @glb_nombre_equipo_pc, "
            ' The update stamps fum with the server clock, while the insert passes @fum formatted
            ' on the client as yyyy/MM/dd HH:mm, so inserted rows lose seconds (14:05:37 is stored
            ' as 14:05).
            Sql = Sql & " fum =getdate(), "
            Sql = Sql & " id_usuario = @id_usuario"
            Sql = Sql & " Where id_empresa = @id_empresa "
            Sql = Sql & " and checador = @checador"
            Sql = Sql & " and id_empleado = @id_empleado"
        Else
            Sql = ""
            Sql = Sql & " Insert into    "
            Sql = Sql & " nominas_checadores_empleados ( "
            Sql = Sql & " checador,      "
            Sql = Sql & " clave_checador,"
            Sql = Sql & " id_empleado,      "
            Sql = Sql & " glb_nombre_equipo_pc,  "
            Sql = Sql & " Id_Empresa,   "
            Sql = Sql & " fum,           "
            Sql = Sql & " id_usuario )   "
            Sql = Sql & " Values     (   "
            Sql = Sql & " @checador,    "
            Sql = Sql & " @clave_checador,          "
            Sql = Sql & " @id_empleado,     "
            Sql = Sql & " @glb_nombre_equipo_pc, "
            Sql = Sql & " @id_empresa,  "
            Sql = Sql & " @fum,    "
            Sql = Sql & " @id_usuario)       "
        End If
        ' These globals are set before the command runs, so they change even if the write fails
        ' and control jumps to e0.
        glb_empleado = Trim(TxtEmpleado.Text)
        NetVariables.Glb_Nombre_Empleado = Trim(TxtNombreEmpleado.Text)
        glb_estatus_empleado = Trim(TxtEstatusEmpleado.Text)
        Dim com As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer)
        ' Trim returns a String, so AddWithValue sends the numeric control values as text
        ' parameters.
        com.Parameters.AddWithValue("@checador", Trim(NumChecador.Value))
        com.Parameters.AddWithValue("@clave_checador", Trim(NumClaveEnChecador.Value))
        com.Parameters.AddWithValue("@id_empleado", Trim(TxtEmpleado.Text))
        com.Parameters.AddWithValue("@glb_nombre_equipo_pc", Trim(Erp_funciones_variables_globales.glb_nombre_equipo_pc))
        com.Parameters.AddWithValue("@id_empresa", Trim(NetVariables.Glb_Id_Empresa))
        com.Parameters.AddWithValue("@fum", Format(Date.Now, "yyyy/MM/dd HH:mm"))
        com.Parameters.AddWithValue("@id_usuario", Trim(NetVariables.Glb_Usuario))
        ' Any failure here, including a closed connection, is caught by e0 and shown as one
        ' generic message.
        com.ExecuteNonQuery()

        Limpiar_valores()
        NumClaveEnChecador.Focus()
        ' When neither close condition holds, the form stays open with the employee fields cleared
        ' and the checador kept, ready for the next relation.
        If Trim(TxtOrigenRelacion.Text) = "CHECADOR" Or glb_accion_checadores_empleados = 2 Then
            TxtOrigenRelacion.Text = "NORMAL"
            Me.Close()
        End If
        Exit Sub
e0:
        MsgBox("Ocurrio un error al relacionar el empleado al checador", MsgBoxStyle.Critical, "Error al relacionar empleado en el checador")
    End Sub

    ''' <summary>
    ''' NumChecador is deliberately not reset, so repeated entries stay on the same checador; only
    ''' the key returns to 0.
    ''' </summary>
    Private Sub Limpiar_valores()
        NumClaveEnChecador.Value = 0
        TxtEmpleado.Text = ""
        TxtNombreEmpleado.Text = ""
        TxtId_EmpresaEmpleado.Text = ""
        TxtId_SucursalEmpleado.Text = ""
        TxtDepartamento.Text = ""
        TxtNombreDepartamento.Text = ""
        TxtTipoEmpleado.Text = ""
        TxtPuesto.Text = ""
        TxtEstatusEmpleado.Text = ""
    End Sub

    Private Sub TxtEmpleado_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmpleado.LostFocus
        If Trim(TxtEmpleado.Text) = "" Then
            TxtEmpleado.Text = ""
            TxtNombreEmpleado.Text = ""
            TxtId_EmpresaEmpleado.Text = ""
            TxtId_SucursalEmpleado.Text = ""
            TxtDepartamento.Text = ""
            TxtNombreDepartamento.Text = ""
            TxtTipoEmpleado.Text = ""
            TxtPuesto.Text = ""
            TxtEstatusEmpleado.Text = ""
        Else
            ' The lookup returns the name, and the remaining fields are read from globals right
            ' after the call.
            TxtNombreEmpleado.Text = Traer_datos_nominas_empleado(Trim(TxtEmpleado.Text), False)
            TxtTipoEmpleado.Text = Trim(glb_tipo_empleado)
            TxtEstatusEmpleado.Text = Trim(glb_estatus_empleado)
            TxtId_EmpresaEmpleado.Text = Trim(glb_id_empresa_empleado)
            TxtId_SucursalEmpleado.Text = Trim(glb_id_sucursal_empleado)
            TxtDepartamento.Text = Trim(glb_departamento_empleado)
            TxtNombreDepartamento.Text = Trim(glb_nombre_departamento_empleado)
            TxtPuesto.Text = Trim(glb_puesto_empleado)
            CmdAceptar.Focus()
        End If
    End Sub

    Private Sub BtnBuscaEmpleado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaEmpleado.Click
        On Error GoTo e0
        ' The search dialog opens filtered by the current text. Afterwards the selection is read
        ' from glb_empleado, so closing the dialog without choosing leaves whatever value that
        ' global already held.
        Erp_Sel_Empleado.TxtFiltro.Text = Trim(TxtEmpleado.Text)
        Erp_Sel_Empleado.ShowDialog()
        TxtEmpleado.Text = Trim(glb_empleado)
        TxtNombreEmpleado.Text = Traer_datos_nominas_empleado(Trim(TxtEmpleado.Text), False)
        TxtTipoEmpleado.Text = Trim(glb_tipo_empleado)
        TxtEstatusEmpleado.Text = Trim(glb_estatus_empleado)
        TxtId_EmpresaEmpleado.Text = Trim(glb_id_empresa_empleado)
        TxtId_SucursalEmpleado.Text = Trim(glb_id_sucursal_empleado)
        TxtDepartamento.Text = Trim(glb_departamento_empleado)
        TxtNombreDepartamento.Text = glb_nombre_departamento_empleado
        TxtPuesto.Text = Trim(glb_puesto_empleado)
        CmdAceptar.Focus()
        Exit Sub
e0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar los datos del empleado")

    End Sub
    ''' <summary>
    ''' Selecting the whole text on entry lets typing replace the key instead of appending to it.
    ''' </summary>
    Private Sub Numero_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumClaveEnChecador.Enter
        NombreNumero = sender
        NombreNumero.Select(0, Len(NombreNumero.Text))
    End Sub

    ''' <summary>
    ''' Cancel also clears the shared employee globals and resets the origin, so the caller does not
    ''' see a half-chosen employee.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click
        Limpiar_valores()
        TxtOrigenRelacion.Text = "NORMAL"
        glb_empleado = ""

        Glb_Nombre_Empleado = ""
        glb_estatus_empleado = ""
        Me.Close()
    End Sub

    Private Sub ErpNominas_Agregar_Empleado_Checador_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A form opened with an employee already filled in loads that employee's details through
        ' the LostFocus handler, and only action 1 allows changing the employee.
        If NumClaveEnChecador.Value <> 0 Then
            TxtEmpleado.Focus()
        End If
        If Len(Trim(TxtEmpleado.Text)) > 0 Then
            TxtEmpleado_LostFocus(sender, e)
        End If
        If glb_accion_checadores_empleados = 1 Then
            TxtEmpleado.Enabled = True
            BtnBuscaEmpleado.Enabled = True
        Else
            TxtEmpleado.Enabled = False
            BtnBuscaEmpleado.Enabled = False
        End If
    End Sub

    Private Sub TxtEmpleado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEmpleado.TextChanged

    End Sub

End Class
