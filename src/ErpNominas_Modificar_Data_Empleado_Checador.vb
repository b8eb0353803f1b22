''' <summary>
''' Edits or deletes one employee record on a connected attendance-clock device, and on delete also
''' removes the database row linking the device key to the employee. The Load handler picks the mode
''' from the hidden action text: "ELIMINAR" locks the editable fields, and anything else opens them
''' for editing. CmdAceptar_Click requires the shared connection flag, opens a SQL transaction and
''' commits it only when the device call succeeds, rolling it back otherwise. Results go back
''' through shared globals: the name, type and password after an edit, and the flags telling whether
''' a fingerprint was deleted or a name was modified. Limpiar_valores resets the inputs before the
''' form closes.
''' </summary>
Public Class ErpNominas_Modificar_Data_Empleado_Checador
    ''' <summary>
    ''' Receives the device's last error code when updating the user info fails, and is shown in the
    ''' error message.
    ''' </summary>
    Dim idwErrorCode As Integer
    Dim sdwEnrollNumber As String = ""
    Dim sName As String = ""
    Dim sPassword As String = ""
    Dim iPrivilege As Integer = 0
    Dim idwFingerIndex As Integer = 5
    Dim sTmpData As String = ""
    ''' <summary>
    ''' Never reassigned here, so every user written by the edit path is sent as enabled.
    ''' </summary>
    Dim bEnabled As Boolean = True
    Dim iflag As Integer
    Private Sub ErpNominas_Modificar_Data_Empleado_Checador_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only the exact text "ELIMINAR", after trimming, selects delete mode, which leaves the
        ' fields read-only so the user can only confirm.
        If Trim(TxtAccion.Text) = "ELIMINAR" Then
            TxtNombreEmpleado.Enabled = False
            CmbTipoEmpleadoChecador.Enabled = False
            TxtPassword.Enabled = False
            CmdAceptar.Focus()
        Else
            TxtNombreEmpleado.Enabled = True
            CmbTipoEmpleadoChecador.Enabled = True
            TxtPassword.Enabled = True
            TxtNombreEmpleado.Focus()
        End If
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        ' Checked before the transaction is opened, so leaving here has nothing to roll back.
        If glb_esta_conectado_el_checador = False Then
            MsgBox("Primero debes de conectarte al checador de asistencias" & Chr(13) &
                   "para poder modificar o eliminar la informacion de un" & Chr(13) &
                   "registro de huella en el dispositivo conectado.", vbExclamation, "Verifica que estes conectado al checador de asistencias")
            Exit Sub
        End If
        Dim Transaction As SqlClient.SqlTransaction
        Transaction = Conexiones.Glb_cnnServer.BeginTransaction()
        Try
            If Trim(Me.TxtAccion.Text) = "ELIMINAR" Then
                ' An empty key rolls back, clears the inputs and shared values, and closes the
                ' form without touching the device.
                If Trim(Me.NumClaveEnChecador.Text) = "" Then
                    MsgBox("No seleccionaste de forma correcta el empleado a eliminar.", vbInformation, "La clave del checador a eliminar es incorrecta")
                    Transaction.Rollback()
                    Limpiar_valores()
                    Glb_Nombre_Empleado = ""
                    glb_tipo_empleado = ""
                    glb_password_empleado = ""
                    Me.Close()
                    Exit Sub
                End If
                Dim iEliminador As Integer = MsgBox("!! Atencion !! Estas a punto de eliminar el registro del" & Chr(13) &
                                                    "empleado : " & Trim(Me.TxtNombreEmpleado.Text) & ". " & Chr(13) &
                                                    "Se eliminara por completo el registro del empleado en" & Chr(13) &
                                                    "el checador, por lo cual ya no podra continuar registrando" & Chr(13) &
                                                    "asistencias en este dispositivo, tambien se eliminara" & Chr(13) &
                                                    "si es necesario la relacion de la clave del checador" & Chr(13) &
                                                    "con la clave del empleado, verifica la informacion." & Chr(13) &
                                                    "¿Seguro que deseas eliminar este registro del checador?", vbQuestion + MsgBoxStyle.YesNo, "Debes de confirmar la eliminacion del registro")
                ' Declining keeps the form open with its values cleared, and reports through the
                ' flag that nothing was deleted.
                If iEliminador = vbNo Then
                    Transaction.Rollback()
                    Limpiar_valores()
                    Glb_Nombre_Empleado = ""
                    glb_tipo_empleado = ""
                    glb_password_empleado = ""
                    glb_elimino_huella_empleado = False
                    Exit Sub
                End If
                'siempre intentar eliminar la relacion de las claves del checador con la clave del empleado
                Dim iRES As Integer = VOficina.Elimina_TablaOFI("nominas_checadores_empleados", "checador = '" & Trim(NumChecador.Value) & "' And clave_checador = '" & Trim(NumClaveEnChecador.Value) & "' And glb_usuario_hosting = '" & Replace(Trim(CStr(glb_usuario_hosting)), "'", "''") & "'", Transaction)
                ' Results 0 and 1 both let the delete continue, and only 2 or more counts as a
                ' failure that cancels the transaction.
                If iRES >= 2 Then
                    Transaction.Rollback()
                    MsgBox("Ocurrio un error al aliminar la relacion de la clave" & Chr(13) &
                          "del checador con la clave del empleado, verifica este" & Chr(13) &
                          "error con el administrador del sistema de asistencia," & Chr(13) &
                          "La transaccion ha sido cancelada por completo.", vbCritical,
                           "Ocurrio un error al eliminar la relacion de la clave del checador")
                    Exit Sub
                End If
                Dim sEliminaDatos As String = Trim(Me.NumClaveEnChecador.Value)
                Me.Cursor = Cursors.WaitCursor
                glb_elimino_huella_empleado = False
                ' The device is disabled while its records change, and each later branch,
                ' including the exception handler, enables it again.
                AxCZKEM1.EnableDevice(1, False)
                ' The commit happens only after the device reports success, so the database link
                ' removal and the device deletion stand or fall together.
                If AxCZKEM1.DeleteEnrollData(1, sEliminaDatos, 1, 12) = True Then
                    Transaction.Commit()
                    AxCZKEM1.RefreshData(1)
                    AxCZKEM1.EnableDevice(1, True)
                    MsgBox("¡¡¡ Listo ¡¡¡ el empleado con la clave en el checador :  " & Trim(Me.NumClaveEnChecador.Value) & Chr(13) &
                          "y con el nombre : " & Trim(Me.TxtNombreEmpleado.Text) & Chr(13) &
                          "Fue eliminado del dispositivo de forma correcta.", MsgBoxStyle.Information,
                           "Registro de empleado eliminado correctamente")
                    Limpiar_valores()
                    glb_elimino_huella_empleado = True
                    Glb_Nombre_Empleado = ""
                    glb_tipo_empleado = ""
                    glb_password_empleado = ""
                    Me.Cursor = Cursors.Default
                    Me.Close()
                ElseIf AxCZKEM1.SSR_DeleteEnrollData(1, sEliminaDatos, 0) Or
                    AxCZKEM1.SSR_DeleteEnrollData(1, sEliminaDatos, 1) Or
                    AxCZKEM1.SSR_DeleteEnrollData(1, sEliminaDatos, 2) Or
                    AxCZKEM1.SSR_DeleteEnrollData(1, sEliminaDatos, 3) Or
                    AxCZKEM1.SSR_DeleteEnrollData(1, sEliminaDatos, 4) Or
                    AxCZKEM1.SSR_DeleteEnrollData(1, sEliminaDatos, 5) Or
                    AxCZKEM1.SSR_DeleteEnrollData(1, sEliminaDatos, 6) Or
                    AxCZKEM1.SSR_DeleteEnrollData(1, sEliminaDatos, 7) Or
                    AxCZKEM1.SSR_DeleteEnrollData(1, sEliminaDatos, 8) Or
                    AxCZKEM1.SSR_DeleteEnrollData(1, sEliminaDatos, 9) Then
                    Transaction.Commit()
                    AxCZKEM1.RefreshData(1)
                    AxCZKEM1.EnableDevice(1, True)
                    MsgBox("¡¡¡ Listo ¡¡¡ el empleado con la clave en el checador :  " & Trim(Me.NumClaveEnChecador.Value) & Chr(13) &
                          "y con el nombre : " & Trim(Me.TxtNombreEmpleado.Text) & Chr(13) &
                          "Fue eliminado del dispositivo de forma correcta.", MsgBoxStyle.Information,
                           "Registro de empleado eliminado correctamente")
                    Limpiar_valores()
                    glb_elimino_huella_empleado = True
                    Glb_Nombre_Empleado = ""
                    glb_tipo_empleado = ""
                    glb_password_empleado = ""
                    Me.Cursor = Cursors.Default
                    Me.Close()
                Else
                    ' The form stays open after this failure, so the user can retry with the same
                    ' values.
                    Dim iCodigoError As Integer
                    Transaction.Rollback()
                    AxCZKEM1.GetLastError(iCodigoError)
                    AxCZKEM1.EnableDevice(1, True)
                    glb_elimino_huella_empleado = False
                    Me.Cursor = Cursors.Default
                    MsgBox("Ocurrio un error al eliminar la informacion del usuario." & Chr(13) &
                           "Recuerda que para poder eliminar los datos de un empleado" & Chr(13) &
                           "del dispositivo checador, este empleado debe tener" & Chr(13) &
                           "al menos una o mas huellas dactilares registradas" & Chr(13) &
                           "Verifica los detalles del siguiente codigo de error (" & iCodigoError.ToString & ")",
                           vbExclamation, "Error al eliminar la informacion del usuario")
                End If
            Else
                sdwEnrollNumber = Trim(Me.NumClaveEnChecador.Value)
                ' The name is uppercased and cut to its first 24 characters, so "juan perez" is
                ' sent as "JUAN PEREZ".
                sName = Mid(Trim(UCase(Me.TxtNombreEmpleado.Text)), 1, 24)
                ' Only the first character of the combo text becomes the privilege, converted
                ' implicitly to Integer. If the text starts with "3", the privilege is 3, and if
                ' it starts with a non-digit the conversion throws, which sends control to the
                ' Catch block and rolls the transaction back.
                iPrivilege = Mid(Trim(Me.CmbTipoEmpleadoChecador.Text), 1, 1)
                sPassword = Trim(Me.TxtPassword.Text)
                If AxCZKEM1.SSR_SetUserInfo(1, sdwEnrollNumber, sName, sPassword, iPrivilege, bEnabled) Then
                    ' The trimmed values, not the uppercased and shortened ones sent to the
                    ' device, are stored in the shared variables.
                    Glb_Nombre_Empleado = Trim(Me.TxtNombreEmpleado.Text)
                    glb_tipo_empleado = Trim(Me.CmbTipoEmpleadoChecador.Text)
                    glb_password_empleado = Trim(Me.TxtPassword.Text)
                    glb_modifico_nombre_empleado_checador = True
                    MsgBox("Se actualizo la informacion del usuario de forma correcta." + Chr(13) &
                           "A partir de este momento los datos del empleado que fueron" & Chr(13) &
                           "modificados surtiran efecto inmediato en el dispositivo," & Chr(13) &
                           "Por ejemplo si se le modifico el nombre completo, ya le" & Chr(13) &
                           "aparecera este nombre al momento de registrar asistencia," & Chr(13) &
                           "ademas si se le asigno el tipo de usuario 'Administrador'," & Chr(13) &
                           "ya podra acceder a las opciones restringidas en el checador" & Chr(13) &
                           "y tambien podra usar la contraseña para registrar checada",
                           MsgBoxStyle.Information, "Los datos del usuario fueron modificados correctamente")
                    ' The commit comes after the success message, and Limpiar_valores runs only
                    ' after it.
                    Transaction.Commit()
                    Limpiar_valores()
                    Me.Cursor = Cursors.Default
                    Me.Close()
                Else
                    ' A failed edit empties the shared name, type and password, so nothing stale
                    ' is left for code that reads them afterwards.
                    Transaction.Rollback()
                    AxCZKEM1.GetLastError(idwErrorCode)
                    glb_modifico_nombre_empleado_checador = False
                    Glb_Nombre_Empleado = ""
                    glb_tipo_empleado = ""
                    glb_password_empleado = ""
                    MsgBox(Err.Description + Chr(13) & "Codigo del Error  " & idwErrorCode & ", Verifica la documentacion.", vbCritical, "Error al subir actualizar la informacion de los usuarios")
                    AxCZKEM1.EnableDevice(1, True)
                    Me.Cursor = Cursors.Default
                End If
            End If
        Catch ex As Exception
            ' Any exception in either mode rolls back the open transaction and re-enables the
            ' device, so neither a half-applied delete nor a disabled device is left behind.
            Transaction.Rollback()
            AxCZKEM1.EnableDevice(1, True)
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al actualizar los datos del empleado en el checador")
        End Try
    End Sub
    ''' <summary>
    ''' Setting SelectedIndex to 0 requires the combo to hold at least one item, or it throws.
    ''' </summary>
    Private Sub Limpiar_valores()
        Me.NumChecador.Value = 0
        Me.NumClaveEnChecador.Value = 0
        Me.TxtNombreEmpleado.Text = ""
        Me.TxtPassword.Text = ""
        Me.CmbTipoEmpleadoChecador.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Cancel closes the form without touching the device or the database, and empties the shared
    ''' employee values.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Limpiar_valores()
        Glb_Nombre_Empleado = ""
        glb_tipo_empleado = ""
        glb_password_empleado = ""
        Me.Close()
    End Sub
End Class
