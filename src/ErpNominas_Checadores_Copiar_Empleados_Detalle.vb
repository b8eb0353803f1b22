Public Class ErpNominas_Checadores_Copiar_Empleados_Detalle

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        ' Accept only shows this warning; no copy is made here.
        If glb_esta_conectado_el_checador_origen = False Or glb_esta_conectado_el_checador_destino = False Then
            MsgBox("¡¡ Atencion ¡¡ Aun no te has conectado a los dos checadores" + Chr(13) + _
       "de asistencia, para poder copiar los registros de las" + Chr(13) + _
       "huellas de los empleados de un checador a otro, el sistema" + Chr(13) + _
       "primero necesita estar conectado directamente a los dos" + Chr(13) + _
       "checadores (ORIGEN Y DESTINO) para realizar la copia." + Chr(13) + _
       "Verifica y realiza la conexion a los 2 checadores.", vbExclamation, "Verifica que estes conectado a los dos checadores")
        End If

    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click

    End Sub

    Private Sub ErpNominas_Checadores_Copiar_Empleados_Detalle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Rellenar_lista_empresas(CmbId_EmpresaConsulta, False)
    End Sub

    Private Sub CmbId_EmpresaConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbId_EmpresaConsulta.SelectedIndexChanged
        If CmbId_EmpresaConsulta.Items.Count > 0 Then
            ' This sets the shared Glb_Id_Empresa, not a field of this form.
            Glb_Id_Empresa = CmbId_EmpresaConsulta.Text.Trim
            ' Single quotes in the company id are doubled so the value stays inside the SQL string
            ' literal, e.g. A'B becomes A''B.
            Rellenar_lista_tabla_valor(CmbNumeroChecadorOrigen, "nominas_checadores", "Cast(checador as varchar(3)) + '   -   ' + descripcion", False, "ACTIVO", "id_empresa='" + Replace(Trim(Glb_Id_Empresa), "'", "''") + "'", "asc", 999, "", False, "")
            ' SelectedIndex = 0 on an empty list would throw, so the first clock is selected only
            ' when at least one active clock came back.
            If CmbNumeroChecadorOrigen.Items.Count >= 1 Then
                CmbNumeroChecadorOrigen.SelectedIndex = 0
            End If

        End If
    End Sub
End Class
