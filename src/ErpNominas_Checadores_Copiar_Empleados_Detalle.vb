''' <summary>
''' Copies one employee's user record and one fingerprint template from an origin time clock to a
''' destination time clock of the chosen company, then links the same clock key to the destination
''' clock in the database. On load the company list is filled, and the company handler fills both
''' clock lists from the nominas_checadores table. The accept button connects to both clocks, reads
''' the user and template from the origin, writes them to the destination, refreshes it and inserts
''' the link row. Each clock number comes from the first three characters of its combo text, which
''' the lists build as the number, "   -   " and the description.
''' </summary>
Public Class ErpNominas_Checadores_Copiar_Empleados_Detalle

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        ' Se conecta a los dos checadores elegidos (origen y destino) de la empresa
        AxCZKEM1_Origen = New zkemkeeper.CZKEM
        AxCZKEM1_Destino = New zkemkeeper.CZKEM
        ' Mid takes the first three characters, so "12   -   Entrada" gives "12 " before Valor_Int
        ' and Trim are applied.
        glb_esta_conectado_el_checador_origen = ConectaChecador(Valor_Int(Mid(Trim(CmbNumeroChecadorOrigen.Text), 1, 3)), AxCZKEM1_Origen)
        glb_esta_conectado_el_checador_destino = ConectaChecador(Valor_Int(Mid(Trim(CmbNumeroChecadorDestino.Text), 1, 3)), AxCZKEM1_Destino)
        ' Both connections are attempted before this check, so the origin is connected even when
        ' the destination connection fails.
        If glb_esta_conectado_el_checador_origen = False Or glb_esta_conectado_el_checador_destino = False Then
            MsgBox("¡¡ Atencion ¡¡ Aun no te has conectado a los dos checadores" + Chr(13) + _
       "de asistencia, para poder copiar los registros de las" + Chr(13) + _
       "huellas de los empleados de un checador a otro, el sistema" + Chr(13) + _
       "primero necesita estar conectado directamente a los dos" + Chr(13) + _
       "checadores (ORIGEN Y DESTINO) para realizar la copia." + Chr(13) + _
       "Verifica y realiza la conexion a los 2 checadores.", vbExclamation, "Verifica que estes conectado a los dos checadores")
            Exit Sub
        End If

        ' Los datos del empleado y su huella en el checador de origen pasan al de destino con la misma clave
        Dim sClave As String = Trim(NumClaveEnChecadorOrigen.Value), sNombre As String = "", sPassword As String = "", sHuella As String = ""
        Dim iPrivilegio As Integer = 0, iLargo As Integer = 0, bHabilitado As Boolean = True
        ' The leading 1 is the machine number passed to every SDK call here; a False result stops
        ' before anything is written to the destination.
        If AxCZKEM1_Origen.SSR_GetUserInfo(1, sClave, sNombre, sPassword, iPrivilegio, bHabilitado) = False Then
            MsgBox("La clave " & sClave & " no existe en el checador de origen.", vbExclamation, "Verifica la clave del empleado en el checador")
            Exit Sub
        End If
        ' The result is ignored; when sHuella comes back empty, the template write below is
        ' skipped and only the user data is copied.
        AxCZKEM1_Origen.SSR_GetUserTmpStr(1, sClave, NumHuellaOrigen.Value, sHuella, iLargo)
        TxtNombreEmpleadoOrigen.Text = sNombre : TxtPasswordOrigen.Text = sPassword : TxtDatosHuellaOrigen.Text = sHuella
        ' Or evaluates both sides, so the template write is still attempted after a failed user
        ' write; AndAlso limits that write to a non-empty template.
        If AxCZKEM1_Destino.SSR_SetUserInfo(1, sClave, sNombre, sPassword, iPrivilegio, bHabilitado) = False Or
           (sHuella <> "" AndAlso AxCZKEM1_Destino.SSR_SetUserTmpStr(1, sClave, NumHuellaOrigen.Value, sHuella) = False) Then
            Dim iCodigoError As Integer
            ' The error code is read from the destination device, which owns whichever write
            ' failed.
            AxCZKEM1_Destino.GetLastError(iCodigoError)
            MsgBox("Ocurrio un error al copiar el empleado al checador de destino, codigo del error (" & iCodigoError & ")", vbCritical, "Error al copiar el empleado")
            Exit Sub
        End If
        ' RefreshData is only reached after both writes succeed.
        AxCZKEM1_Destino.RefreshData(1)
        ' El empleado relacionado con la clave en el origen queda relacionado tambien en el destino
        Dim Cmd As New SqlClient.SqlCommand("INSERT INTO nominas_checadores_empleados (checador, clave_checador, id_empleado, Id_Empresa, fum, id_usuario) " &
                                            "SELECT @Destino, clave_checador, id_empleado, Id_Empresa, GETDATE(), @Usuario FROM nominas_checadores_empleados " &
                                            "WHERE checador = @Origen AND clave_checador = @Clave AND Id_Empresa = @Id_Empresa AND NOT EXISTS " &
                                            "(SELECT 1 FROM nominas_checadores_empleados WHERE checador = @Destino AND clave_checador = @Clave AND Id_Empresa = @Id_Empresa)", Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Origen", Valor_Int(Mid(Trim(CmbNumeroChecadorOrigen.Text), 1, 3)))
        Cmd.Parameters.AddWithValue("@Destino", Valor_Int(Mid(Trim(CmbNumeroChecadorDestino.Text), 1, 3)))
        Cmd.Parameters.AddWithValue("@Clave", sClave)
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
        Cmd.ExecuteNonQuery()
        MsgBox("El empleado " & sNombre & " con la clave " & sClave & " fue copiado al checador de destino.", vbInformation, "Empleado copiado correctamente")

    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click

    End Sub

    Private Sub ErpNominas_Checadores_Copiar_Empleados_Detalle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Rellenar_lista_empresas(CmbId_EmpresaConsulta, False)
        ' Al ligar la lista el cambio de empresa corre antes de DisplayMember (con el texto del renglon): se corre otra vez
        CmbId_EmpresaConsulta_SelectedIndexChanged(CmbId_EmpresaConsulta, EventArgs.Empty)
    End Sub

    Private Sub CmbId_EmpresaConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbId_EmpresaConsulta.SelectedIndexChanged
        If CmbId_EmpresaConsulta.Items.Count > 0 Then
            Glb_Id_Empresa = CmbId_EmpresaConsulta.Text.Trim
            ' Quotes in the company id are doubled because the id is concatenated into a filter
            ' string, not passed as a parameter.
            Rellenar_lista_tabla_valor(CmbNumeroChecadorOrigen, "nominas_checadores", "Cast(checador as varchar(3)) + '   -   ' + descripcion", False, "ACTIVO", "id_empresa='" + Replace(Trim(Glb_Id_Empresa), "'", "''") + "'", "asc", 999, "", False, "")
            Rellenar_lista_tabla_valor(CmbNumeroChecadorDestino, "nominas_checadores", "Cast(checador as varchar(3)) + '   -   ' + descripcion", False, "ACTIVO", "id_empresa='" + Replace(Trim(Glb_Id_Empresa), "'", "''") + "'", "asc", 999, "", False, "")
            ' Only the origin list gets a default selection; the destination is left for the user
            ' to pick.
            If CmbNumeroChecadorOrigen.Items.Count >= 1 Then
                CmbNumeroChecadorOrigen.SelectedIndex = 0
            End If

        End If
    End Sub
End Class
