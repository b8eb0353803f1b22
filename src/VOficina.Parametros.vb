' Reads and maintains rows of the Parametros_Control table through the shared connection
' Glb_cnnServer, which must already be open. PubParametroAuto looks up a parameter by its
' uppercased id and an optional key, and creates the row with its initial value on first use.
' PubParametroActualiza overwrites the stored value. Both functions build the key the same way,
' write the affected row count to the module-level RecAfe, and report failures with a message box
' instead of throwing.
Partial Module VOficina

    Public Function PubParametroAuto(Parametro As String, Optional ByVal Id_Empresa As String = "", Optional ByVal Id_Sucursal As String = "", Optional ByVal Id_Usuario As String = "", Optional ByVal Sistema As String = "", Optional ByVal Descripcion As String = "", Optional ByVal Valor_Inicial As String = "") As String

        On Error GoTo handler
        Dim rst As SqlClient.SqlDataReader
        Dim qrystr As String
        Dim Valor As String = ""
        Dim VParametro As String = UCase(Parametro)
        Dim VLlave As String = ""

        ' The key is the trimmed, non-blank parts joined with no separator, so company " 01 ",
        ' empty branch and user "JP" give "01JP". If all three are blank, the key stays empty.
        If Len(Trim(Id_Empresa)) > 0 Then VLlave = VLlave & Trim(Id_Empresa)
        If Len(Trim(Id_Sucursal)) > 0 Then VLlave = VLlave & Trim(Id_Sucursal)
        If Len(Trim(Id_Usuario)) > 0 Then VLlave = VLlave & Trim(Id_Usuario)

        'BUSCA EL PARAMETRO
        qrystr = ""
        qrystr += " Select * From Parametros_Control "
        qrystr += " Where id_parametro = @Parametro "
        ' With an empty key there is no key filter, so the query matches every row for the
        ' parameter, whatever its key.
        If Len(Trim(VLlave)) > 0 Then qrystr += " And Llave = @Llave "

        Dim cmd As New SqlClient.SqlCommand(qrystr, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Parametro", VParametro)
        cmd.Parameters.AddWithValue("@Llave", VLlave)
        rst = cmd.ExecuteReader

        ' Only the first matching row is read, and its value is returned without inserting
        ' anything.
        If rst.HasRows = True Then
            rst.Read()
            Valor = rst("valor")
            rst.Close()
            rst = Nothing
            Return Valor

        End If
        rst.Close()
        rst = Nothing

        'INSERTA EL PARAMETRO
        qrystr = ""
        qrystr += " Insert Into           "
        qrystr += " Parametros_control    "
        ' No column list is given, so the table's columns must be, in order, exactly these ten
        ' values.
        qrystr += " Values (              "
        qrystr += "@Parametro, "
        qrystr += "@Llave,     "    'llave 
        qrystr += "@Sistema,   "
        qrystr += "@Id_Empresa,    "
        qrystr += "@Id_Sucursal,   "
        qrystr += "@Id_Usuario,    "
        qrystr += "@Descripcion,   "
        qrystr += "@Valor_Inicial, "
        qrystr += "@Fecha, "
        qrystr += "@Usuario "
        qrystr += ")"

        Dim cmd2 As New SqlClient.SqlCommand(qrystr, Glb_cnnServer)
        cmd2.Parameters.AddWithValue("@Parametro", Trim(VParametro))
        cmd2.Parameters.AddWithValue("@Llave", Trim(VLlave))
        cmd2.Parameters.AddWithValue("@Sistema", Trim(Sistema))
        cmd2.Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
        cmd2.Parameters.AddWithValue("@Id_Sucursal", Trim(Id_Sucursal))
        cmd2.Parameters.AddWithValue("@Id_Usuario", Trim(Id_Usuario))
        cmd2.Parameters.AddWithValue("@Descripcion", Trim(Descripcion))
        cmd2.Parameters.AddWithValue("@Valor_Inicial", Trim(Valor_Inicial))
        ' The creation date is stored as text in yyyy/MM/dd form, not as a date value.
        cmd2.Parameters.AddWithValue("@Fecha", Format(CDate(Date.Now), "yyyy/MM/dd"))
        cmd2.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
        RecAfe = cmd2.ExecuteNonQuery()

        'si pudo insertar el parametro 
        If RecAfe > 0 Then
            ' A new row returns the caller's initial value untrimmed, while the stored value was
            ' trimmed.
            Return Valor_Inicial
        Else
            MsgBox("No se pudo insertar el parámetro de Control.", MsgBoxStyle.Critical, "Parametros de Control")
            Return ""
        End If

' Any runtime error jumps here, and the function then returns an empty string, the same result as
' a failed insert.
handler:
        If rst IsNot Nothing AndAlso Not rst.IsClosed Then rst.Close()
        PubParametroAuto = ""
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Manejar Parametros")
    End Function

    Public Function PubParametroActualiza(Parametro As String, Optional ByVal Id_Empresa As String = "", Optional ByVal Id_Sucursal As String = "", Optional ByVal Id_Usuario As String = "", Optional ByVal Valor As String = "") As Boolean

        On Error GoTo handler
        Dim qrystr As String
        Dim VParametro As String = UCase(Parametro)
        Dim VLlave As String = ""

        If Len(Trim(Id_Empresa)) > 0 Then VLlave = VLlave & Trim(Id_Empresa)
        If Len(Trim(Id_Sucursal)) > 0 Then VLlave = VLlave & Trim(Id_Sucursal)
        If Len(Trim(Id_Usuario)) > 0 Then VLlave = VLlave & Trim(Id_Usuario)

        'ACTUALIZA EL VALOR DEL PARAMETRO
        qrystr = ""
        qrystr += " Update Parametros_Control "
        qrystr += " Set Valor = @Valor "
        qrystr += " Where Id_Parametro = @Parametro "
        ' As in the lookup, an empty key updates the value of every row with this parameter id.
        If Len(Trim(VLlave)) > 0 Then qrystr += " And Llave = @Llave "

        Dim cmd2 As New SqlClient.SqlCommand(qrystr, Glb_cnnServer)
        cmd2.Parameters.AddWithValue("@Valor", Valor)
        cmd2.Parameters.AddWithValue("@Parametro", VParametro)
        cmd2.Parameters.AddWithValue("@Llave", VLlave)
        RecAfe = cmd2.ExecuteNonQuery()

        'si pudo actualizar el parametro 
        If RecAfe > 0 Then
            Return True
        Else
            MsgBox("No se pudo insertar el parámetro de Control.", MsgBoxStyle.Critical, "Parametros de Control")
            Return False
        End If

handler:
        MsgBox(Err.Description, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Error al Actualizar Parametros")
        ' The function's return variable was never assigned before an error, so this returns
        ' False.
        Return PubParametroActualiza
    End Function

End Module
