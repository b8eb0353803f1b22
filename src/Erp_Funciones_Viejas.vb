''' <summary>
''' Two lookups run parameterized queries over the shared connection Glb_cnnServer, which must
''' already be open with no other reader active, because each call opens its own reader on it. One
''' builds a one-line description of a unit scoped to the hosting user; the other fills a ComboBox
''' with names or ids of users of one profile type.
''' </summary>
Module Erp_Funciones_Viejas


    Function DameDescripcionUnidad(ByVal VarUnidad As String) As String

        On Error GoTo L0

        Dim Salida As String

        Dim Sql As String = ""

        Sql = Sql & " Select u.tipo_unidad + "
        Sql = Sql & " '-' + u.marca + '-'  + "
        Sql = Sql & " u.modelo + '-'       + "
        Sql = Sql & " u.ubicacion_fija       "
        Sql = Sql & " As detalles_unidad,    "
        Sql = Sql & " u.estatus              "
        Sql = Sql & " From  unidades u       "

        Sql = Sql & " Where u.unidad = @unidad"
        Sql = Sql & " And   u.glb_usuario_hosting = @usuario_hosting"

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@unidad", Trim(VarUnidad))
        cmd.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))

        Dim dr As SqlClient.SqlDataReader = Nothing

        dr = cmd.ExecuteReader()

        Salida = ""

        ' Only the first matching row is read. With columns "A", "B", "C", "D" and estatus
        ' "Activo", the result is "A-B-C-D-(A)". No match returns an empty string.
        If dr.HasRows Then

            dr.Read()

            Salida = Trim(dr.Item("detalles_unidad")) & "-(" & _
                Mid(dr.Item("estatus"), 1, 1) & ")"

            dr.Close()

            cmd.Dispose()

            Return Salida

        End If

        dr.Close()

        cmd.Dispose()

        Return ""

L0:
        ' On any error the reader and command are released before the message box, so the shared
        ' connection can serve later queries. The caller then gets "".
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        If cmd IsNot Nothing Then cmd.Dispose()

        Salida = ""

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DameDescripcionUnidad )")

        Return Salida

    End Function

    Sub CargaVendedores_o_Compradores_o_Supervisores(ByVal Combo As ComboBox, _
                                                     ByVal VarTipo As String, _
                                                     ByVal VarCampo As String, _
                                                     ByVal Todos As Boolean)

        Dim Sql As String = ""

        Sql = Sql & " Select id_usuario, nombre  "
        Sql = Sql & " From  usuarios_nombres     "

        Sql = Sql & " Where tipo_perfil = @tipo_perfil"

        Sql = Sql & " Order By orden asc, id_usuario Asc "

        Combo.Items.Clear()

        If Todos Then

            Combo.Items.Add("TODOS")

        End If

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@tipo_perfil", Trim(VarTipo))
        Dim dr As SqlClient.SqlDataReader

        dr = cmd.ExecuteReader()

        Try

        If dr.HasRows Then

            While dr.Read()

                ' Only a trimmed value of exactly "NOMBRE" adds names. Any other VarCampo adds
                ' id_usuario values.
                If Trim(VarCampo) = "NOMBRE" Then

                    Combo.Items.Add(Trim(dr.Item("nombre")))

                Else

                    Combo.Items.Add(Trim(dr.Item("id_usuario")))

                End If

            End While

        End If

        Finally

        ' Finally releases the reader even if adding an item throws, freeing the connection.
        dr.Close()

        cmd.Dispose()

        End Try

    End Sub

End Module
